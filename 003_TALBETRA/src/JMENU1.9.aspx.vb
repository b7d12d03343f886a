' Menu page: the option controls 処理1–処理6 and 複保 choose an action, and the form buttons run it on
' the current year, prefecture and insurer number. Any option change, and any insurer-number
' change, refreshes the buttons through Prs_ボタンCtrl. Each form button first calls Prs_処理Ctrl and
' then tests the options in a fixed order: aggregate (処理1, only on 年B and 年C1–年C3), edit (処理2),
' print (処理4), CSV (処理5), formula PDF (処理6). Aggregation and edit run mae.JIS前, with mae opened
' and closed around it, before kou's 更 method. kou takes the year, prefecture and insurer only
' through its fields. Edit ends by redirecting to that form's screen.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page


    'コード

    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        ' Each of the seven option-change handlers only calls Prs_ボタンCtrl, so checking or
        ' unchecking any option re-evaluates the buttons.
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理6_CheckedChanged(sender As Object, e As EventArgs) Handles 処理6.CheckedChanged
        Prs_ボタンCtrl()
    End Sub


    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Prs_ボタンCtrl()
    End Sub


    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged
        ' A non-numeric entry, or a number beyond the Integer range, is replaced by the previous
        ' insurer number, so the value stored below is always a valid number. The field only holds
        ' what was loaded for the current request.
        If IsNumeric(HCD.Text) = False OrElse Math.Round(CDbl(HCD.Text)) > Integer.MaxValue OrElse Math.Round(CDbl(HCD.Text)) < Integer.MinValue Then
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        End If
        ' The value has passed the check above, so the assignment always gets a number. It is then
        ' copied to pm and written back to Session("Param") so that other requests see the new
        ' insurer.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = HCD.Text
        Session("Param") = pm
        ' Writing the stored number back pads it to at least three digits: an entry of 7 shows as
        ' 007, while 1234 stays 1234.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        ' The filter is built from the padded text and the prefecture number. It matches HCD
        ' numerically, so 007 still finds insurer 7.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' The existence flags and status are refreshed before the buttons, because Prs_ボタンCtrl
        ' runs last and can then use the new insurer's state.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()
    End Sub

    Protected Sub 様03_Click(sender As Object, e As EventArgs) Handles 様03.Click
        ' Prs_処理Ctrl runs on every click, before any option is tested.
        Prs_処理Ctrl()
        '修正
        If 処理2.Checked = True Then
            ' When gLock is not 0, the preparation and update calls are skipped, but the edit
            ' screen below still opens.
            If gLock = 0 Then
                ' Finally closes mae even if JIS前 throws, so the following kou block never runs
                ' after a failed preparation that left mae open.
                mae.Open()
                Try
                ' The last two arguments are an insurer-number range. Style 3 and style 4 start it
                ' at StHcd組, annual form 年G uses 1 to EdHcd市, and the other annual forms use 1 to
                ' 887.
                mae.JIS前("JISY041", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ' kou's year, prefecture and insurer fields must be set before J03更, because the
                ' call itself only passes 0, where aggregation passes Mn.複保F.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J03更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Redirect with its default behaviour ends the request, so when 処理2 is checked the
            ' print, CSV and formula branches below are not reached.
            Response.Redirect("J03画.aspx")
        End If
        '印刷
        If 処理4.Checked = True Then
            ' The number passed to PriSelSet differs per form, 1 here and rising to 8 for 年G. The
            ' print window is opened before jan.JS印 runs, and the status is refreshed after the
            ' log entry.
            PriSelSet(1)
            Window_Open("JPRINT.aspx?P=J", "様式３印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式３")
            Prs_状況Set()
        End If
        'CSV
        If 処理5.Checked = True Then
            ' The CSV call takes the 複保 flag, a form code, a display title and the download file
            ' name. Each button passes its own set of these.
            CSVFILE_NAME_SET(Mn.複保F, "JY03", "様式３", "実様3.csv")
        End If
        '計算式
        If 処理6.Checked = True Then
            ' The PDF name ends with the four-digit year of gﾈﾝﾄﾞ, so each year needs its own file
            ' under PDF/.
            Window_Open("PDF/J030000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様04_Click(sender As Object, e As EventArgs) Handles 様04.Click
        Prs_処理Ctrl()
        '修正
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY05", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J04更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J04画.aspx")
        End If
        '印刷
        If 処理4.Checked = True Then
            PriSelSet(2)
            Window_Open("JPRINT.aspx?P=J", "様式４印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式４")
            Prs_状況Set()
        End If
        'CSV
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY04", "様式４", "実様4.csv")
        End If
        '計算式
        If 処理6.Checked = True Then
            Window_Open("PDF/J040000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '年報Ｂ
    Protected Sub 年B_Click(sender As Object, e As EventArgs) Handles 年B.Click
        Prs_処理Ctrl()
        '集計処理
        If 処理1.Checked = True Then
            mae.Open()
            Try
            mae.JIS前("JISNB", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            Finally
            mae.Close()
            End Try
            ' The ten fields are set before the numbered steps. 転1 to 転7 all receive the same 複保
            ' flag and run in numeric order.
            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ten.JNB0転1(Mn.複保F)
            ten.JNB0転2(Mn.複保F)
            ten.JNB0転3(Mn.複保F)
            ten.JNB0転4(Mn.複保F)
            ten.JNB0転5(Mn.複保F)
            ten.JNB0転6(Mn.複保F)
            ten.JNB0転7(Mn.複保F)
            ten.Close()
            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kou.JNB0更(Mn.複保F)
            Finally
            kou.Close()
            End Try
            ' jan.JS画 gets 0 and the 1–887 range, the same arguments as the preceding JIS前 call.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　年報Ｂ")
            ' The existence flags and status are refreshed before the message, so the page
            ' reflects the new aggregate.
            Prs_有無Set()
            Prs_状況Set()
            Call JMsgBox("実績年報Ｂ表", "データ集計処理が終了しました。")
        End If
        '修正
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISNB", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JNB0更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The target screen depends on the insurer range. Numbers from 1 to EdHcd市 go to
            ' JNB0画1, and numbers from StHcd組 to 887 go to JNB0画2.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                Response.Redirect("JNB0画1.aspx")
            End If
            ' If both ranges contain the number, the first redirect wins because it ends the
            ' request. A number in neither range, such as 0, causes no redirect, and the later
            ' option branches are then tested.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Response.Redirect("JNB0画2.aspx")
            End If
        End If
        '印刷
        If 処理4.Checked = True Then
            PriSelSet(3)
            Window_Open("JPRINT.aspx?P=J", "年報Ｂ印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　年報Ｂ")
            Prs_状況Set()
        End If
        'CSV
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JN0B1", "年報Ｂ", "実年B.csv")
        End If
        '計算式
        If 処理6.Checked = True Then
            ' The same two ranges pick the S or K formula PDF. An insurer in neither range opens
            ' no PDF, and one in both opens both.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                Window_Open("PDF/J0B0001S_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Window_Open("PDF/J0B0001K_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            End If
        End If
    End Sub

    '年報Ｃ（１）
    Protected Sub 年C1_Click(sender As Object, e As EventArgs) Handles 年C1.Click
        ' Same flow as 年B, except that the edit screen is a single page and there is no range
        ' test.
        Prs_処理Ctrl()
        '集計処理
        If 処理1.Checked = True Then
            mae.Open()
            Try
            ' Two preparations run in one mae session, JISNC11 and then JISNC11A. Edit repeats
            ' both in the same order.
            mae.JIS前("JISNC11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            mae.JIS前("JISNC11A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            Finally
            mae.Close()
            End Try
            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Five transfer steps here, against seven for 年B. They still run outside a Try block,
            ' in numeric order.
            ten.TALRORA11転1(Mn.複保F)
            ten.TALRORA11転2(Mn.複保F)
            ten.TALRORA11転3(Mn.複保F)
            ten.TALRORA11転4(Mn.複保F)
            ten.TALRORA11転5(Mn.複保F)
            ten.Close()
            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kou.TALRORA11更(Mn.複保F)
            Finally
            kou.Close()
            End Try
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　年報Ｃ（１）")
            Prs_有無Set()
            Prs_状況Set()
            Call JMsgBox("実績年報Ｃ表（１）", "データ集計処理が終了しました。")
        End If
        '修正
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISNC11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                mae.JIS前("JISNC11A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.TALRORA11更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect runs whether or not gLock allowed the update above.
            Response.Redirect("TALRORA11画.aspx")
        End If
        '印刷
        If 処理4.Checked = True Then
            PriSelSet(4)
            Window_Open("JPRINT.aspx?P=J", "年報Ｃ（１）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　年報Ｃ（１）")
            Prs_状況Set()
        End If
        'CSV
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JN0C1", "年報Ｃ（１）", "実年C(1).csv")
        End If
        '計算式
        If 処理6.Checked = True Then
            Window_Open("PDF/J0C0001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '年報Ｃ（２）
    Protected Sub 年C2_Click(sender As Object, e As EventArgs) Handles 年C2.Click
        ' Same sequence as 年C1, with a single JISNC12 preparation and TALRORA12 transfers.
        Prs_処理Ctrl()
        '集計処理
        If 処理1.Checked = True Then
            mae.Open()
            Try
            mae.JIS前("JISNC12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            Finally
            mae.Close()
            End Try
            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ten.TALRORA12転1(Mn.複保F)
            ten.TALRORA12転2(Mn.複保F)
            ten.TALRORA12転3(Mn.複保F)
            ten.TALRORA12転4(Mn.複保F)
            ten.TALRORA12転5(Mn.複保F)
            ten.Close()
            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kou.TALRORA12更(Mn.複保F)
            Finally
            kou.Close()
            End Try
            ' The screen state, log, refresh and message follow the kou update, as in the other
            ' aggregation branches.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　年報Ｃ（２）")
            Prs_有無Set()
            Prs_状況Set()
            Call JMsgBox("実績年報Ｃ表（２）", "データ集計処理が終了しました。")
        End If
        '修正
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISNC12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.TALRORA12更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("TALRORA12画.aspx")
        End If
        '印刷
        If 処理4.Checked = True Then
            PriSelSet(5)
            Window_Open("JPRINT.aspx?P=J", "年報Ｃ（２）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　年報Ｃ（２）")
            Prs_状況Set()
        End If
        'CSV
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JN0C2", "年報Ｃ（２）", "実年C(2).csv")
        End If
        '計算式
        If 処理6.Checked = True Then
            Window_Open("PDF/J0C0002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '年報Ｃ（３）
    Protected Sub 年C3_Click(sender As Object, e As EventArgs) Handles 年C3.Click
        ' Same sequence as 年C2, with JISNC13 and the TALRORA13 steps.
        Prs_処理Ctrl()
        '集計処理
        If 処理1.Checked = True Then
            mae.Open()
            Try
            mae.JIS前("JISNC13", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            Finally
            mae.Close()
            End Try
            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ten.TALRORA13転1(Mn.複保F)
            ten.TALRORA13転2(Mn.複保F)
            ten.TALRORA13転3(Mn.複保F)
            ten.TALRORA13転4(Mn.複保F)
            ten.TALRORA13転5(Mn.複保F)
            ten.Close()
            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kou.TALRORA13更(Mn.複保F)
            Finally
            kou.Close()
            End Try
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　年報Ｃ（３）")
            Prs_有無Set()
            Prs_状況Set()
            Call JMsgBox("実績年報Ｃ表（３）", "データ集計処理が終了しました。")
        End If
        '修正
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISNC13", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.TALRORA13更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("TALRORA13画.aspx")
        End If
        '印刷
        If 処理4.Checked = True Then
            ' Print selection 6 belongs to this form; the log text and window title name the form
            ' explicitly.
            PriSelSet(6)
            Window_Open("JPRINT.aspx?P=J", "年報Ｃ（３）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　年報Ｃ（３）")
            Prs_状況Set()
        End If
        'CSV
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JN0C3", "年報Ｃ（３）", "実年C(3).csv")
        End If
        '計算式
        If 処理6.Checked = True Then
            Window_Open("PDF/J0C0003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '年報Ｃ別紙
    Protected Sub 年CB_Click(sender As Object, e As EventArgs) Handles 年CB.Click
        ' There is no 処理1 branch, so choosing aggregation on this form does nothing beyond
        ' Prs_処理Ctrl.
        Prs_処理Ctrl()
        '修正
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Preparation uses JISNC2 with the 1–887 range, and the update is TALRORA2更 with
                ' 0.
                mae.JIS前("JISNC2", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.TALRORA2更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("TALRORA2画.aspx")
        End If
        '印刷
        If 処理4.Checked = True Then
            ' The print call passes the same 1–887 range as the edit preparation above.
            PriSelSet(7)
            Window_Open("JPRINT.aspx?P=J", "年報Ｃ別紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　年報Ｃ別紙")
            Prs_状況Set()
        End If
        'CSV
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JN0CB", "年報Ｃ別紙", "実年C別.csv")
        End If
        '計算式
        If 処理6.Checked = True Then
            Window_Open("PDF/J0C0000B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '年報Ｇ
    Protected Sub 年G_Click(sender As Object, e As EventArgs) Handles 年G.Click
        ' Like 年CB, this form has only edit, print, CSV and formula branches.
        Prs_処理Ctrl()
        '修正
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' This form narrows the range to 1–EdHcd市, in both preparation and printing.
                mae.JIS前("JISNG", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JNG0更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("JNG0画.aspx")
        End If
        '印刷
        If 処理4.Checked = True Then
            PriSelSet(8)
            Window_Open("JPRINT.aspx?P=J", "年報Ｇ印刷")
            ' The print range matches the edit range above, so both cover the same insurer
            ' numbers.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　年報Ｇ")
            Prs_状況Set()
        End If
        'CSV
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JN0G", "年報Ｇ", "実年G.csv")
        End If
        '計算式
        If 処理6.Checked = True Then
            ' The formula PDF follows the same year-suffixed naming as the other forms.
            Window_Open("PDF/J0G0000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
