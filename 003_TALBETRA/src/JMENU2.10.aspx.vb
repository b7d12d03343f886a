' Handles the per-form buttons of the JMENU2 page for 様式７－１ and ７－２, each acting on the option
' checks 処理1 to 処理6 and the 複保 flag kept in Mn. With 処理2, and only when gLock is 0, a handler runs
' the mae pre-processing calls and then the kou update calls, opening and closing each object
' around its own work, and then redirects to that form's edit screen. With 処理4 or 処理5, the
' handlers whose names end in F or FZ first run the pt steps S1 to S8 on the shared year,
' prefecture and insurer values. 処理4 then calls Window_Open on JPRINT.aspx, runs JS印, logs and
' updates status; 処理5 sets up a CSV download; 処理6 opens the year's formula PDF. The two K handlers
' save the chosen option and 複保 flag into Session and redirect to a sub-menu page.
Imports System.Web.UI

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070150F_Click(sender As Object, e As EventArgs) Handles 様070150F.Click
        ' Loop counter for the JIS前 keys; it is passed as the fifth argument, and the closing call
        ' passes 0 in its place.
        Dim wMI As Integer = 0

        Call Prs_処理Ctrl()          '処理状況の設定

        ' The 処理2 branch ends in Response.Redirect, and Redirect with a single argument ends the
        ' response, so the 処理4, 処理5 and 処理6 branches below run only when 処理2 is unchecked.
        If 処理2.Checked = True Then
            ' When gLock is nonzero, no data is rebuilt, but the redirect to the edit screen still
            ' happens.
            If gLock = 0 Then
                '前処理
                mae.Open()
                ' Finally closes mae even if a JIS前 call throws; that exception leaves the
                ' handler, so kou is never run and no redirect happens.
                Try
                ' Keys 1 to 60 each get a call with the per-key code, then one call with key 0 and
                ' the second code, 61 calls in all.
                For wMI = 1 To 60
                    mae.JIS前("JISY08F11A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, wMI, Mn.複保F, 1, EdHcd市)
                Next

                '2019.11　計1824　ﾕｰｻﾞは一旦固定
                mae.JIS前("JISY08F12A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' kou reads the year, prefecture and insurer from its own fields, so these must be
                ' set before 更1 and 更2, which run in that order.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07015F更1(0)
                kou.J07015F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07015F画.aspx")
        End If

        ' The pt preparation runs once when either print or CSV is chosen, and it finishes before
        ' either output starts.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' Open and the field assignments sit outside the Try, so a failure there leaves the
            ' handler with no message and no Close.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Steps run strictly S1 to S8; only the first four receive the 複保 flag.
                pt.J07015FS1(Mn.複保F)
                pt.J07015FS2(Mn.複保F)
                pt.J07015FS3(Mn.複保F)
                pt.J07015FS4(Mn.複保F)
                pt.J07015FS5()
                pt.J07015FS6()
                pt.J07015FS7()
                pt.J07015FS8()
            Catch ex As Exception
                ' A failure in any S step is shown to the user and the remaining S steps are
                ' skipped. The print or CSV branch below is skipped too.
                Call JMsgBox("準備処理　様式７－１（５）附表", ex.Message)
                Exit Sub
            Finally
                ' Runs on success and also after the Exit Sub in the Catch, so pt is closed on
                ' both paths.
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Each handler passes its own selector number here before JPRINT.aspx is opened; this
            ' one uses 31.
            Call PriSelSet(31)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（５）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' The year is passed twice, and the screen text HNM.Text is logged with the form's
            ' print caption.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（５）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' Arguments are the 複保 flag, the form code, the title and the download file name.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07015F1", "様式７－１（５）附表", "実様7-1(5)附.csv")
        End If

        If 処理6.Checked = True Then
            ' gﾈﾝﾄﾞ is formatted with "yyyy", so a year value in 2020 opens PDF/J070105F_2020.pdf.
            Call Window_Open("PDF/J070105F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070150_Click(sender As Object, e As EventArgs) Handles 様070150.Click
        ' Unlike the F handlers, this form has no pt preparation, so 処理5 builds the CSV without
        ' running any S steps.
        Call Prs_処理Ctrl()          '処理状況の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                ' Only one JIS前 call, with key 0; there is no per-key loop for this form.
                Try
                '2019.11　計1824　ﾕｰｻﾞは一旦固定
                mae.JIS前("JISY082", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update method replaces the 更1 and 更2 pair used by the F handler.
                kou.J07015更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the request here, as in the other 処理2 branches.
            Response.Redirect("J07015画.aspx")
        End If

        ' Printing starts directly, with no preparation steps beforehand.
        If 処理4.Checked = True Then
            Call PriSelSet(32)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（５）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（５）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07015", "様式７－１（５）", "実様7-1(5).csv")
        End If

        If 処理6.Checked = True Then
            ' The PDF name follows the same pattern without the F suffix.
            Call Window_Open("PDF/J070105_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070160F_Click(sender As Object, e As EventArgs) Handles 様070160F.Click
        ' Same flow as 様070150F_Click, with the B variants of the JIS前 codes and the J07016F
        ' methods.
        Dim wMI As Integer = 0

        Call Prs_処理Ctrl()          '処理状況の設定

        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                For wMI = 1 To 60
                    ' 60 keyed calls plus one with key 0, 61 calls in all.
                    mae.JIS前("JISY08F11B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, wMI, Mn.複保F, 1, EdHcd市)
                Next

                '2019.11　計1824　ﾕｰｻﾞは一旦固定
                mae.JIS前("JISY08F12B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07016F更1(0)
                kou.J07016F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07016F画.aspx")
        End If

        ' The shared print and CSV preparation, using the J07016F step set.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07016FS1(Mn.複保F)
                pt.J07016FS2(Mn.複保F)
                pt.J07016FS3(Mn.複保F)
                pt.J07016FS4(Mn.複保F)
                pt.J07016FS5()
                pt.J07016FS6()
                pt.J07016FS7()
                pt.J07016FS8()
            Catch ex As Exception
                ' On failure the message is shown, and neither printing nor CSV setup runs,
                ' because Exit Sub leaves before those branches.
                Call JMsgBox("準備処理　様式７－１（６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Selector number 33 for this form's print.
            Call PriSelSet(33)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（６）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（６）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07016F1", "様式７－１（６）附表", "実様7-1(6)附.csv")
        End If

        If 処理6.Checked = True Then
            ' For example, a year value in 2021 opens PDF/J070106F_2021.pdf.
            Call Window_Open("PDF/J070106F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070160_Click(sender As Object, e As EventArgs) Handles 様070160.Click
        ' Counterpart of 様070150_Click for the J07016 form.
        Call Prs_処理Ctrl()          '処理状況の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                '2019.11　計1824　ﾕｰｻﾞは一旦固定
                mae.JIS前("JISY083", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07016更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the request before any later branch can run.
            Response.Redirect("J07016画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(34)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（６）印刷")

            ' Same JS印 arguments as the other 7-1 handlers, including EdHcd市.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（６）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07016", "様式７－１（６）", "実様7-1(6).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070106_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070210F_Click(sender As Object, e As EventArgs) Handles 様070210F.Click
        ' The 7-2 handlers pass the fixed value 887 to JIS前 and JS印 where the 7-1 handlers pass
        ' EdHcd市.
        Dim wMI As Integer = 0

        Call Prs_処理Ctrl()          '処理状況の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                For wMI = 1 To 60
                    ' Keys 1 to 60 use the code ending 221, then one key-0 call uses the code
                    ' ending 222.
                    mae.JIS前("JISY08F221", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, wMI, Mn.複保F, 1, 887)
                Next

                '2019.11　計1824　ﾕｰｻﾞは一旦固定
                mae.JIS前("JISY08F222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07021F更1(0)
                ' Both updates run inside one Try; if 更1 throws, 更2 is skipped and kou is still
                ' closed.
                kou.J07021F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Target screen for the J07021F data rebuilt above.
            Response.Redirect("J07021F画.aspx")
        End If

        ' Preparation with the J07021F step set, under the same S1 to S8 order rule.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07021FS1(Mn.複保F)
                pt.J07021FS2(Mn.複保F)
                pt.J07021FS3(Mn.複保F)
                pt.J07021FS4(Mn.複保F)
                pt.J07021FS5()
                pt.J07021FS6()
                pt.J07021FS7()
                pt.J07021FS8()
            Catch ex As Exception
                ' Message title names this form, so the user can tell which preparation failed.
                Call JMsgBox("準備処理　様式７－２（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(35)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１）附表印刷")

            ' Fixed 887 again, matching the JIS前 calls above.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' CSV setup for the J07021F form.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07021F1", "様式７－２（１）附表", "実様7-2(1)附.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070201F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070210FZ_Click(sender As Object, e As EventArgs) Handles 様070210FZ.Click
        ' Same flow as 様070210F_Click, using the FZ method set and its own codes, screen and file
        ' names.
        Dim wMI As Integer = 0

        Call Prs_処理Ctrl()          '処理状況の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                For wMI = 1 To 60
                    ' 61 calls again, keys 1 to 60 then key 0.
                    mae.JIS前("JISY08F21F", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, wMI, Mn.複保F, 1, 887)
                Next

                '2019.11　計1824　ﾕｰｻﾞは一旦固定
                mae.JIS前("JISY08F22F", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Update pair for the FZ data; 更1 runs before 更2.
                kou.J07021FZ更1(0)
                kou.J07021FZ更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07021FZ画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07021FZS1(Mn.複保F)
                pt.J07021FZS2(Mn.複保F)
                pt.J07021FZS3(Mn.複保F)
                pt.J07021FZS4(Mn.複保F)
                pt.J07021FZS5()
                pt.J07021FZS6()
                pt.J07021FZS7()
                pt.J07021FZS8()
            Catch ex As Exception
                ' A failure in any FZ step stops here, and no print or CSV branch runs.
                Call JMsgBox("準備処理　様式７－２（１）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(36)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１）附表続紙印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１）附表続紙", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The CSV file name for this form ends in 附続.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07021FZ1", "様式７－２（１）附表続紙", "実様7-2(1)附続.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070201FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070210_Click(sender As Object, e As EventArgs) Handles 様070210.Click
        ' The J07021 form without the F steps, following the same single-call pattern as the other
        ' plain handlers.
        Call Prs_処理Ctrl()          '処理状況の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                '2019.11　計1824　ﾕｰｻﾞは一旦固定
                mae.JIS前("JISY0812", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)

                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update call with argument 0.
                kou.J07021更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07021画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(37)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            ' Logged only after JS印 returns; if it throws, no log entry is written.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07021", "様式７－２（１）", "実様7-2(1).csv")
        End If

        If 処理6.Checked = True Then
            ' Formula PDF for the J07021 form for the selected year.
            Call Window_Open("PDF/J070201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    Protected Sub 様07021K_Click(sender As Object, e As EventArgs) Handles 様07021K.Click
        ' Runs no processing itself; it records the choices and hands control to JMENU2_K721.aspx.
        Call Prs_処理Ctrl()          '処理状況の設定

        ' 再設F is set to 1 on every visit through this handler.
        Mn.再設F = 1
        ' The checks are tested in order 1 to 6, so when more than one is checked the highest
        ' number wins; if none is checked, 処理F keeps its earlier value.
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

        ' The checkbox maps to 1 or 0 and overwrites any earlier 複保 value.
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        ' Mn is written to Session before the redirect, so the sub-menu page can read the choices.
        Session("JMENU2") = Mn

        ' gmenu names the page being opened, and gmenu1 names the menu to return to.
        pm.gmenu = "JMENU2_K721.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        ' Clearing these keeps values left by an earlier navigation from carrying over.
        pm.gmenu2 = ""
        pm.gmenu3 = ""

        Session("Param") = pm

        ' The single-argument Redirect ends this request.
        Response.Redirect("JMENU2_K721.aspx")
    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070220F_Click(sender As Object, e As EventArgs) Handles 様070220F.Click
        ' This form loops over 36 keys rather than 60.
        Dim wMI As Integer = 0

        Call Prs_処理Ctrl()          '処理状況の設定

        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' 36 keyed calls, then one key-0 call, 37 calls in all.
                For wMI = 1 To 36
                    mae.JIS前("JISY08F21C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, wMI, Mn.複保F, 1, 887)
                Next

                mae.JIS前("JISY08F22C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07022F更1(0)
                kou.J07022F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07022F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Step set for J07022F, run in order S1 to S8.
                pt.J07022FS1(Mn.複保F)
                pt.J07022FS2(Mn.複保F)
                pt.J07022FS3(Mn.複保F)
                pt.J07022FS4(Mn.複保F)
                pt.J07022FS5()
                pt.J07022FS6()
                pt.J07022FS7()
                pt.J07022FS8()
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Selector number 56 for this form's print.
            Call PriSelSet(56)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07022F1", "様式７－２（２）附表", "実様7-2(2)附.csv")
        End If

        If 処理6.Checked = True Then
            ' For example, a year value in 2022 opens PDF/J070202F_2022.pdf.
            Call Window_Open("PDF/J070202F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    '2019.11 R2対応
    Protected Sub 様070220_Click(sender As Object, e As EventArgs) Handles 様070220.Click
        ' Counterpart of 様070210_Click for the J07022 form, with the code ending 12A.
        Call Prs_処理Ctrl()          '処理状況の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                mae.JIS前("JISY0812A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07022更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the request; the branches below run only without 処理2.
            Response.Redirect("J07022画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(57)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            ' Log caption for the plain 7-2(2) print.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07022", "様式７－２（２）", "実様7-2(2).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '*****************************************************************
    '【機能】  OKﾎﾞﾀﾝ処理
    '*****************************************************************

    Protected Sub 様07022K_Click(sender As Object, e As EventArgs) Handles 様07022K.Click
        ' Same as 様07021K_Click, but it points to JMENU2_K722.aspx.
        Call Prs_処理Ctrl()          '処理状況の設定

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
        Session("JMENU2") = Mn

        ' Target page for this sub-menu, with JMENU2.aspx as the return page in gmenu1.
        pm.gmenu = "JMENU2_K722.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""

        Session("Param") = pm

        ' Control passes to the K722 menu, which reads Session("Param") and Session("JMENU2").
        Response.Redirect("JMENU2_K722.aspx")
    End Sub

End Class
