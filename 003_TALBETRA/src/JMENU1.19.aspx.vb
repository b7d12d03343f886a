' Web Forms page whose form buttons (様式 and 交付 forms) act on the form for the current gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, according to which 処理 options are checked. Every form handler
' calls Prs_処理Ctrl first and then tests the options in a fixed order. For 処理2 it runs mae.JIS前 and
' then a kou update, each between Open and Close and only when gLock is 0, and redirects to that
' form's own page. For 処理4 it opens JPRINT.aspx, calls jan.JS印, logs through cm.Log_Put and calls
' Prs_状況Set. For 処理5 it calls CSVFILE_NAME_SET, and for 処理6 it opens a PDF named by year; only
' 様0100 also handles 処理1, which chains mae, ten, kou and jan.JS画. The remaining handlers open help
' or progress windows, show a fixed message, or store pm (and Mn) in session before moving to
' another page.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '処理指示：合計取り入れのみ
    Protected Sub 様10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 様10.Click
        ' Prs_処理Ctrl runs before any 処理 option is read, as in every handler here that acts on
        ' those options or leaves the page.
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            ' When gLock is nonzero the mae and kou steps are skipped, but the redirect below
            ' still runs, so the form page opens without this refresh.
            If gLock = 0 Then
                mae.Open()
                Try
                ' The string argument differs per form ("JISY11" here), and this form passes the
                ' range 1 to EdHcd市, where most other forms pass StHcd組 to 887.
                mae.JIS前("JISY11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                ' Close sits in Finally, so mae is closed even when JIS前 throws, and the exception
                ' then stops the handler before kou is opened.
                mae.Close()
                End Try
                kou.Open()
                Try
                ' J10更 is passed only 0, so gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are set on kou
                ' by these assignments, which come before the call.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J10更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect(url) ends the response, so when 処理2 is checked none of the later
            ' option blocks in this handler run.
            Response.Redirect("J10画.aspx")
        End If
        If 処理4.Checked = True Then
            ' Each form passes its own number to PriSelSet before the print window opens: 183
            ' here, 184 for 様1101, 237 for 様1102, up to 191 for 交0405B.
            Call PriSelSet(183)
            Window_Open("JPRINT.aspx?P=J", "様式１０")
            ' JS印 gets the same range as the JIS前 call above (1 to EdHcd市), so printing and
            ' refresh cover the same gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ span.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' gﾈﾝﾄﾞ is passed twice, and the text names the form, so each form's print leaves its
            ' own log entry.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１０", "")
            ' Prs_状況Set is called after the print call, so the status it sets reflects this print.
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The second argument is the form code and the last is the CSV file name for this
            ' form; Mn.複保F is passed along unchanged.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY10", "様式１０", "実様10.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF name joins the form code with the four-digit year of gﾈﾝﾄﾞ, so each year
            ' needs its own file in the PDF folder.
            Window_Open("PDF/J100000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '処理指示：合計取り入れのみ
    Protected Sub 様1101_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 様1101.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same flow as 様10, but "JISY12" is passed with the range StHcd組 to 887 instead of
                ' 1 to EdHcd市.
                mae.JIS前("JISY12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J11更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J11画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(184)
            Window_Open("JPRINT.aspx?P=J", "様式１１（１）")
            ' The print range matches the refresh range above (StHcd組 to 887).
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１１（１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY1101", "様式１１（１）", "実様11(1).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J110000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '処理指示：合計取り入れのみ
    Protected Sub 様1102_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 様1102.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Differs from 様1101 only in the fifth argument, 1 here where 様1101 passes 0 with
                ' the same "JISY12" string; the update and target page are J112更 and J112画.aspx.
                mae.JIS前("JISY12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J112更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J112画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(237)
            Window_Open("JPRINT.aspx?P=J", "様式１１（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１１（２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY1102", "様式１１（２）", "実様11(2).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J112000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '処理指示：合計取り入れのみ
    Protected Sub 様21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 様21.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same pattern with "JISY21", J21更 and J21画.aspx.
                mae.JIS前("JISY21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J21更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J21画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(185)
            Window_Open("JPRINT.aspx?P=J", "様式２１")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式２１", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY21", "様式２１", "実様21.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J210000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '処理指示：データ抽出
    Protected Sub 様0100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 様0100.Click
        Call Prs_処理Ctrl()
        ' 処理1 is handled only in this handler: it chains mae.JIS前, ten.J01転2, kou.J01更2 and
        ' jan.JS画, then calls Prs_有無Set and Prs_状況Set before the completion message.
        If 処理1.Checked = True Then
            mae.Open()
            Try
            mae.JIS前("JISY01", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
            Finally
            mae.Close()
            End Try
            ' ten receives the same three key values as kou before its call, and its call takes
            ' Mn.複保F rather than a fixed 0.
            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ten.J01転2(Mn.複保F)
            ten.Close()
            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Here J01更2 receives Mn.複保F, whereas the 処理2 path passes 0 and picks J01更1 or J01更2
            ' by range.
            kou.J01更2(Mn.複保F)
            Finally
            kou.Close()
            End Try
            ' JS画 receives the same arguments as the JIS前 call above, apart from the leading
            ' string.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　様式１", "")
            Call Prs_有無Set()
            Call Prs_状況Set()
            ' The message is reached only if every earlier step returned; an exception from any of
            ' them ends the handler first.
            Call JMsgBox("様式第１", "データ集計処理が終了しました。")
        End If

        '処理指示：合計取り入れのみ
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Unlike the 処理1 path, this call passes the range 1 to 887, spanning both ranges
                ' tested below.
                mae.JIS前("JISY01", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two range tests choose the update: with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 887 the second test
                ' passes whenever StHcd組 is at most 887, so J01更2 runs; a number inside both
                ' ranges runs both updates.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    kou.J01更1(0)
                End If
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    kou.J01更2(0)
                End If
                Finally
                kou.Close()
                End Try
            End If
            ' The same tests pick the page; the first matching Redirect ends the response, so a
            ' number in both ranges goes to J01画1.aspx, and a number in neither range gets no
            ' redirect and continues to the 処理4 check.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                Response.Redirect("J01画1.aspx")
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Response.Redirect("J01画2.aspx")
            End If
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(186)
            Window_Open("JPRINT.aspx?P=J", "様式１")
            ' Printing form 1 passes 1 and 887, covering both ranges in one call.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY01", "様式１", "実様1.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF suffix follows the range: S for 1 to EdHcd市, K for StHcd組 to 887; a number
            ' in both ranges opens both windows.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                Window_Open("PDF/J010000S_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Window_Open("PDF/J010000K_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
            End If
        End If
    End Sub

    '処理指示：合計取り入れのみ
    Protected Sub 様0102_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 様0102.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same pattern as 様1101 with "JISY012", J0102更 and J0102画.aspx.
                mae.JIS前("JISY012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0102更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0102画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(187)
            Window_Open("JPRINT.aspx?P=J", "様式１－２")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１－２", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY0102", "様式１－２", "実様1-2.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J010200_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '処理指示：合計取り入れのみ
    Protected Sub 交0404_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交0404.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same pattern with "JISK04", JK44更 and JK44画.aspx; from here on every call uses
                ' the range StHcd組 to 887.
                mae.JIS前("JISK04", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JK44更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("JK44画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(188)
            Window_Open("JPRINT.aspx?P=J", "交付４－４")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　交付４－４", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JK0404", "交付４－４", "実交4-4.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/JK40400_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '処理指示：合計取り入れのみ
    Protected Sub 交0404B_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交0404B.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same pattern with "JISK04B", JK44B更 and JK44B画.aspx.
                mae.JIS前("JISK04B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JK44B更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("JK44B画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(189)
            Window_Open("JPRINT.aspx?P=J", "交付４－４別紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　交付４－４別紙", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JK0404B", "交付４別紙", "実交4-4別.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/JK40400B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '処理指示：合計取り入れのみ
    Protected Sub 交0405_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交0405.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The string "JISK042" goes with JK45更 and JK45画.aspx, so the string does not
                ' follow the handler's 0405 number.
                mae.JIS前("JISK042", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JK45更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("JK45画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(190)
            Window_Open("JPRINT.aspx?P=J", "交付４－５")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　交付４－５", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JK0405", "交付４－５", "実交4-5.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/JK40500_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '処理指示：合計取り入れのみ
    Protected Sub 交0405B_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 交0405B.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same pattern with "JISK042B", JK45B更 and JK45B画.aspx.
                mae.JIS前("JISK042B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JK45B更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("JK45B画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(191)
            Window_Open("JPRINT.aspx?P=J", "交付４－５別紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　交付４－５別紙", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JK0405B", "交付４－５別紙", "実交4-5別.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/JK40500B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub ヘルプ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ヘルプ.Click
        ' Opens the help PDF for the year of gﾈﾝﾄﾞ and, unlike the form handlers, does not call
        ' Prs_処理Ctrl first.
        Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub

    Protected Sub データ入出力_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles データ入出力.Click
        Call Prs_処理Ctrl()

        ' pm.gmenu is set to this page's name and gmenu1 to gmenu3 are cleared before pm is put in
        ' Session("Param"); the session write must come before Response.Redirect, since nothing
        ' after the redirect runs.
        pm.gmenu = "JMENU1.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("JFDMENU1.aspx")
    End Sub
    Protected Sub 転記元確認_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 転記元確認.Click
        Call JMsgBox("転記元確認", "まだ動作しません。")
    End Sub
    Protected Sub 集計チェック_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 集計チェック.Click
        Call JMsgBox("集計チェック", "まだ動作しません。")
    End Sub
    Protected Sub 進行状況確認_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 進行状況確認.Click
        ' Opens 進行状況J.aspx in a window titled "印刷画面" without calling Prs_処理Ctrl.
        Call Window_Open("進行状況J.aspx", "印刷画面")
    End Sub
    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        Call Prs_処理Ctrl()

        ' Same pm setup as データ入出力_Click, with 附表設定J.aspx as the target.
        pm.gmenu = "JMENU1.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")
    End Sub

    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Call Prs_処理Ctrl()

        pm.gmenu = "JMENU1.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' Mn.再設F is set to 1 before Mn is stored in Session("JMENU1"), and both session writes
        ' come before the redirect, which ends the response.
        Mn.再設F = 1
        Session("JMENU1") = Mn
        Response.Redirect("複数選択.aspx")

    End Sub
End Class
