' Click handlers for a menu page, one per report form, each reading the checkbox states 処理2, 処理4,
' 処理5 and 処理6 after Prs_処理Ctrl runs. When 処理2 is checked and gLock is 0, a handler runs
' preprocessing through mae, then update steps through kou, and it redirects to that form's screen
' page whether or not gLock allowed the updates. Otherwise, the handlers whose names end in F
' first run eight preparation steps through pt when printing or CSV is checked. Printing, CSV and
' PDF steps follow in that order. Page fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are copied
' onto kou or pt before their calls, and mae is always closed before kou is opened.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Flow for the 8-3(1) attached table: preprocessing and update when 処理2 is checked, otherwise
    ''' pt preparation, then print, CSV and PDF as checked.
    ''' </summary>
    Protected Sub 様080310F_Click(sender As Object, e As EventArgs) Handles 様080310F.Click
        ' Loop counter passed as the fifth argument of JIS前 in the four loops below.
        Dim s As Integer = 0

        ' Runs before any checkbox state is read, so every branch below sees the state it leaves.
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            ' With gLock not 0 both mae and kou are skipped, but the redirect below still runs.
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' The four loops pass s = 1–7, 10–16, 19–25 and 28–34, so JISY09F31 runs 28 times
                ' and the values 8, 9, 17, 18, 26, 27 and 0 are never passed.
                For s = 1 To 7
                    mae.JIS前("JISY09F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 10 To 16
                    mae.JIS前("JISY09F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 19 To 25
                    mae.JIS前("JISY09F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 28 To 34
                    mae.JIS前("JISY09F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                ' Runs once with 0, after all 28 JISY09F31 calls.
                mae.JIS前("JISY09F32", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                ' Closes mae even when a JIS前 call throws; the exception then leaves the handler
                ' before kou is opened.
                mae.Close()
                End Try

                'データ更新
                kou.Open()
                Try
                ' The key fields are set on kou before its update methods run, because those
                ' methods take only a 0 argument.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08031F更1(0)          '第8-3(1)号附表(1)-1過年度事業税所得変更分の更新
                kou.J08031F更2(0)          '第8-3(1)号附表(1)-2過年度事業税所得変更分以外の更新
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with one argument ends the response, so the print, CSV and PDF
            ' blocks below never run when 処理2 is checked.
            Response.Redirect("J08031F画.aspx")
        End If

        ' Preparation runs for printing or CSV, so both outputs use the same pt steps.
        If 処理4.Checked = True Or 処理5.Checked = True Then

            '印刷処理
            pt.Open()
            ' Copies the page fields onto pt before any J08031FS step is called, including gﾈﾝｹﾞﾂ,
            ' which kou never receives.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv          '端数処理区分
            ' A failure in any step skips the steps after it and shows the message, and Finally
            ' still closes pt. The print and CSV steps below are skipped after a failure.
            Try
                pt.J08031FS1(Mn.複保F)
                pt.J08031FS2(Mn.複保F)
                pt.J08031FS3(Mn.複保F)
                pt.J08031FS4(Mn.複保F)
                ' Steps 5 to 8 take no argument, while steps 1 to 4 take Mn.複保F.
                pt.J08031FS5()
                pt.J08031FS6()
                pt.J08031FS7()
                pt.J08031FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式８－３（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If
        ' A Select Case on one Boolean with a single True case; it acts like an If, and it only
        ' runs after the preparation above has succeeded.
        Select Case 処理4.Checked
            Case Is = True

                ' Each handler passes its own number here, 141 to 149 across this class.
                PriSelSet(141)
                Window_Open("JPRINT.aspx?P=J", "様式８－３（１）附表")
                ' Uses the same eight-argument pattern as the JIS前 calls, with StHcd組 and 887.
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
                ' gﾈﾝﾄﾞ is passed twice, once for each of the two year arguments.
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－３（１）附表", "")
                Prs_状況Set()

        End Select

        ' In this handler CSV output only runs after the pt preparation succeeded, because a
        ' failure exits the sub.
        If 処理5.Checked = True Then  'CSV出力
            CSVFILE_NAME_SET(Mn.複保F, "JY08031F1", "様式８－３（１）附表", "実様8-3(1)附.csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            ' The file name is the form prefix plus gﾈﾝﾄﾞ formatted with the pattern yyyy, so each
            ' year gets its own PDF.
            Window_Open("PDF/J080301F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain 8-3(1) form: one preprocessing call and one update step, with no pt preparation before
    ''' print or CSV.
    ''' </summary>
    Protected Sub 様080310_Click(sender As Object, e As EventArgs) Handles 様080310.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            '前処理
            If gLock = 0 Then

                mae.Open()
                Try
                ' Runs JISY0913 once with 0 instead of the looped calls of the attached-table
                ' handler.
                mae.JIS前("JISY0913", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                'データ更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08031更(0)            '事業所得に関する事項　様式８－３の更新
                Finally
                kou.Close()
                End Try
            End If
            ' Reached whether or not gLock allowed the update; the output blocks below are not
            ' reached when this branch runs.
            Response.Redirect("J08031画.aspx")

        End If
        Select Case 処理4.Checked
            Case Is = True

                PriSelSet(142)
                Window_Open("JPRINT.aspx?P=J", "様式８－３（１）")
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－３（１）", "")
                Prs_状況Set()

        End Select

        If 処理5.Checked = True Then  'CSV出力
            CSVFILE_NAME_SET(Mn.複保F, "JY08031", "様式８－３（１）", "実様8-3(1).csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            Window_Open("PDF/J080301_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub


    ''' <summary>
    ''' Same flow as the 8-3(1) attached table, using JISY08F211 for the looped calls and JISY08F212
    ''' for the final call.
    ''' </summary>
    Protected Sub 様080320F_Click(sender As Object, e As EventArgs) Handles 様080320F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            '前処理
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same 28 values of s as the other looped handlers, skipping 8, 9, 17, 18, 26 and
                ' 27.
                For s = 1 To 7
                    mae.JIS前("JISY08F211", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 10 To 16
                    mae.JIS前("JISY08F211", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 19 To 25
                    mae.JIS前("JISY08F211", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 28 To 34
                    mae.JIS前("JISY08F211", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                mae.JIS前("JISY08F212", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                'データ更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08032F更1(0)        '第8-3(2)号附表(1)-1過年度事業税所得変更分の更新
                kou.J08032F更2(0)        '第8-3(2)号附表(1)-2過年度事業税所得変更分以外の更新
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J08032F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            '印刷処理
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv          '端数処理区分
            ' If a step throws, the later steps, printing, CSV and PDF are all skipped after the
            ' message is shown.
            Try
                pt.J08032FS1(Mn.複保F)
                pt.J08032FS2(Mn.複保F)
                pt.J08032FS3(Mn.複保F)
                pt.J08032FS4(Mn.複保F)
                pt.J08032FS5()
                pt.J08032FS6()
                pt.J08032FS7()
                pt.J08032FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式８－３（２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        Select Case 処理4.Checked
            Case Is = True

                PriSelSet(143)
                Window_Open("JPRINT.aspx?P=J", "様式８－３（２）附表")
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－３（２）附表", "")
                Prs_状況Set()

        End Select

        If 処理5.Checked = True Then  'CSV出力
            CSVFILE_NAME_SET(Mn.複保F, "JY08032F1", "様式８－３（２）附表", "実様8-3(2)附.csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            Window_Open("PDF/J080302F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain 8-3(2) form; only JISY08B is run before the single update step.
    ''' </summary>
    Protected Sub 様080320_Click(sender As Object, e As EventArgs) Handles 様080320.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            '前処理
            If gLock = 0 Then

                mae.Open()
                Try
                mae.JIS前("JISY08B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                'データ更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08032更(0)          '第8-3(2)号附表　事業所得に関する事項　更新
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the response here, so the print, CSV and PDF steps are not run in the same
            ' click.
            Response.Redirect("J08032画.aspx")
        End If
        Select Case 処理4.Checked
            Case Is = True

                PriSelSet(144)
                Window_Open("JPRINT.aspx?P=J", "様式８－３（２）")
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－３（２）", "")
                Prs_状況Set()

        End Select
        If 処理5.Checked = True Then  'CSV出力
            CSVFILE_NAME_SET(Mn.複保F, "JY08032", "様式８－３（２）", "実様8-3(2).csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            Window_Open("PDF/J080302_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' 8-4 attached table, with the same loop pattern over JISY09F41 and a final JISY09F42 call
    ''' with 0.
    ''' </summary>
    Protected Sub 様080400F_Click(sender As Object, e As EventArgs) Handles 様080400F.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            '前処理
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 7
                    mae.JIS前("JISY09F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 10 To 16
                    mae.JIS前("JISY09F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 19 To 25
                    mae.JIS前("JISY09F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                For s = 28 To 34
                    mae.JIS前("JISY09F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next s
                mae.JIS前("JISY09F42", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                'データ更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two update steps run in this order, matching the 更1 then 更2 pairs of the
                ' other attached tables.
                kou.J0804F更1(0)
                kou.J0804F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect also runs when gLock is not 0.
            Response.Redirect("J0804F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            '印刷処理
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv          '端数処理区分
            ' Any failing J0804FS step shows the message with its text and exits; pt is still
            ' closed.
            Try
                pt.J0804FS1(Mn.複保F)
                pt.J0804FS2(Mn.複保F)
                pt.J0804FS3(Mn.複保F)
                pt.J0804FS4(Mn.複保F)
                pt.J0804FS5()
                pt.J0804FS6()
                pt.J0804FS7()
                pt.J0804FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式８－４附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        Select Case 処理4.Checked
            Case Is = True
                PriSelSet(145)
                Window_Open("JPRINT.aspx?P=J", "様式８－４附表")
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－４附表", "")
                Prs_状況Set()
        End Select

        If 処理5.Checked = True Then  'CSV出力
            CSVFILE_NAME_SET(Mn.複保F, "JY0804F1", "様式８－４附表", "実様8-4附.csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            Window_Open("PDF/J080400F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub


    ''' <summary>
    ''' Plain 8-4 form, with one preprocessing call to JISY0914 and one update step.
    ''' </summary>
    Protected Sub 様080400_Click(sender As Object, e As EventArgs) Handles 様080400.Click

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            '前処理
            If gLock = 0 Then

                mae.Open()
                Try
                mae.JIS前("JISY0914", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                'データ更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0804更(0)             '第8-4号附表　事業所得に関する事項　更新
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the response, so the output checkboxes are ignored when 処理2 is checked.
            Response.Redirect("J0804画.aspx")
        End If


        Select Case 処理4.Checked
            Case Is = True
                PriSelSet(146)
                Window_Open("JPRINT.aspx?P=J", "様式８－４")
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－４", "")
                Prs_状況Set()

        End Select


        If 処理5.Checked = True Then  'CSV出力
            CSVFILE_NAME_SET(Mn.複保F, "JY0804", "様式８－４", "実様8-4.csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            Window_Open("PDF/J080400_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Form 6(1) flow; unlike the form 8 handlers, it passes 1 and EdHcd市 instead of StHcd組 and 887
    ''' to JIS前 and JS印.
    ''' </summary>
    Protected Sub 様060010_Click(sender As Object, e As EventArgs) Handles 様060010.Click

        Prs_処理Ctrl()

        If 処理2.Checked = True Then   '集計

            '前処理
            If gLock = 0 Then
                mae.Open()
                Try
                ' The fifth argument selects the mode: 0 here for both JISY07001 and JISY07002.
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)   '分割有、市の処理 県も一緒に行う
                mae.JIS前("JISY07002", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)   '分割有、市の処理 県も一緒に行う
                ' A second JISY07001 call with mode 4, the same call 様060010Z_Click makes alone,
                ' so this handler also prepares the continuation sheet.
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 4, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                ' kou is only opened after mae has closed.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two CL steps run first, before any numbered update step.
                kou.J06001更CL1(0)     '県　最初の１件で前年・前々年のレコード作成
                kou.J06001更CL2(0)     '市　最初の１件で前年・前々年のレコード作成
                ' Group 1 runs 11 and Z11, then J06001更ST, then 12 and 13. The ST step is repeated
                ' before the second and third steps of groups 2, 3 and 4.
                kou.J06001更11(0)
                kou.J06001Z更11(0)
                kou.J06001更ST()
                kou.J06001更12(0)
                kou.J06001更13(0)

                ' The Z steps for group 1 finish with Z更51.
                kou.J06001Z更CL1(0)
                kou.J06001Z更12(0)
                kou.J06001Z更13(0)
                ' Z更51 runs here and again after the group 2 Z steps, so it runs twice in this
                ' handler.
                kou.J06001Z更51(0)    '税務署記載用

                kou.J06001更21(0)
                kou.J06001Z更21(0)
                kou.J06001更ST()
                kou.J06001更22(0)
                kou.J06001更23(0)

                kou.J06001Z更22(0)
                kou.J06001Z更23(0)
                kou.J06001Z更51(0)  '税務署記載用

                ' Groups 3 and 4 have no Z steps, and 51 and 52 close the sequence.
                kou.J06001更31(0)
                kou.J06001更ST()
                kou.J06001更32(0)
                kou.J06001更33(0)
                kou.J06001更41(0)
                kou.J06001更ST()
                kou.J06001更42(0)
                kou.J06001更43(0)
                kou.J06001更51(0)
                kou.J06001更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects even when gLock blocked the work, which ends the response before the
            ' output blocks.
            Response.Redirect("J06001画.aspx")

        End If

        Select Case 処理4.Checked
            Case Is = True
                PriSelSet(147)
                Window_Open("JPRINT.aspx?P=J", "様式６（１）")
                ' Passes 1 and EdHcd市, the same pair used in the preprocessing calls of this
                ' handler.
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（１）", "")
                Prs_状況Set()

        End Select

        If 処理5.Checked = True Then  'CSV出力
            CSVFILE_NAME_SET(Mn.複保F, "JY06001", "様式６（１）", "実様6(1).csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            Window_Open("PDF/J060001_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Continuation sheet of form 6(1): it runs only the mode 4 preprocessing and Z更51, both of
    ''' which 様060010_Click also runs.
    ''' </summary>
    Protected Sub 様060010Z_Click(sender As Object, e As EventArgs) Handles 様060010Z.Click

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            '前処理
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 4, Mn.複保F, 1, EdHcd市)   '分割有。続紙判定用の一時退避
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The only update step for the continuation sheet.
                kou.J06001Z更51(0)    '税務署記載用
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the response before the print, CSV and PDF steps.
            Response.Redirect("J06001Z画.aspx")

        End If

        Select Case 処理4.Checked
            Case Is = True
                PriSelSet(148)
                Window_Open("JPRINT.aspx?P=J", "様式６（１）続紙")
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（１）続紙", "")
                Prs_状況Set()

        End Select

        If 処理5.Checked = True Then  'CSV出力
            CSVFILE_NAME_SET(Mn.複保F, "JY06001Z", "様式６（１）続紙", "実様6(1)続.csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            Window_Open("PDF/J060001Z_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub
    ''' <summary>
    ''' Form 6(2) flow; the preprocessing uses mode 1 for both JISY07001 and JISY07002 instead of
    ''' mode 0.
    ''' </summary>
    Protected Sub 様060020_Click(sender As Object, e As EventArgs) Handles 様060020.Click

        Prs_処理Ctrl()

        If 処理2.Checked = True Then   '集計
            '前処理
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, 1, EdHcd市)   '分割無、市の処理 初期化
                mae.JIS前("JISY07002", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, 1, EdHcd市)   '分割無、市の処理 初期化
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' CL1 and CL2 come first, as in form 6(1).
                kou.J06002更CL1(0)     '県　最初の１件で前年・前々年のレコード作成
                kou.J06002更CL2(0)     '市　最初の１件で前年・前々年のレコード作成
                ' Only groups 2 and 3 run, each with ST between its first and second steps,
                ' followed by 51 and 52.
                kou.J06002更21(0)
                kou.J06002更ST()
                kou.J06002更22(0)
                kou.J06002更23(0)

                kou.J06002更31(0)
                kou.J06002更ST()
                kou.J06002更32(0)
                kou.J06002更33(0)
                kou.J06002更51(0)
                kou.J06002更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the response, so a click with 処理2 checked produces no print, CSV or PDF.
            Response.Redirect("J06002画.aspx")

        End If

        Select Case 処理4.Checked
            Case Is = True
                PriSelSet(149)
                Window_Open("JPRINT.aspx?P=J", "様式６（２）")
                ' Uses the same 1 and EdHcd市 pair as the preprocessing of this handler.
                jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（２）", "")
                Prs_状況Set()
        End Select


        If 処理5.Checked = True Then  'CSV出力
            ' Form 6(2) has no pt preparation, so CSV output goes straight to CSVFILE_NAME_SET.
            CSVFILE_NAME_SET(Mn.複保F, "JY06002", "様式６（２）", "実様6(2).csv")
        End If
        If 処理6.Checked = True Then  'PDF出力
            ' The PDF path follows the same prefix plus year pattern as the other handlers.
            Window_Open("PDF/J060002_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub


End Class
