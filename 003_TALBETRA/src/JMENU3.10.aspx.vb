' Menu click handlers for the results-report forms: each one reads which of the 処理2 to 処理5 options
' is checked and runs aggregation, a confirmation screen, a print window or a reference PDF for
' that form. Each handler calls Prs_処理Ctrl before acting and calls Prs_状況Set after any print or
' aggregation. Values for the next page pass through Session("Param"), after pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
' set, and through the query string of JSUMM.aspx or JPRINT.aspx. Aggregation is gated by the g状況f
' flags and leaves through Response.Redirect. That redirect ends the request, so no later branch
' of the same handler runs on that click.
Partial Public Class JMENU3
    Inherits System.Web.UI.Page

#Region " 実績報告"
    '***************************************
    '* 別紙5(10)                            *
    '***************************************
    Protected Sub 別0510_Click(sender As Object, e As EventArgs) Handles 別0510.Click
        'メニュー押下時個別処理コントロール
        Prs_処理Ctrl()
        ' The print branch sets pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ before storing pm in Session("Param"), so the
        ' session holds this handler's value and not one left from an earlier click. 別紙5(10) to
        ' (13) and 別紙8 use 0 here, the 別紙6 市 handlers, 年G and the 様式 handlers use 999, and the 組
        ' handlers use 888.
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            ' Each handler in this region passes its own PriSelSet number, and they run from 44 up
            ' to 67 in the order the handlers appear; 別紙5(10) takes the first one.
            PriSelSet(44)
            ' The query string is P=JH for every 別紙5, 別紙8, 年G and 様式 print, so only the PriSelSet
            ' number and the window title differ between those handlers.
            Window_Open("JPRINT.aspx?P=JH", "別紙５（１０）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            ' Log_Put gets the user id, gﾈﾝﾄﾞ twice, a scope label, the report group and an action
            ' text that names the form, so each printed form leaves a log entry that can be told
            ' apart from the others.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（１０）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        ' 処理5 is tested in its own If and not with ElseIf, so if 処理4 and 処理5 were both checked on
        ' one click, the print branch and the PDF branch would both run.
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' ToString("yyyy") keeps only the year, so every gﾈﾝﾄﾞ in the same year opens the same
            ' file: a year YYYY gives PDF/JB50010_YYYY.pdf. Each PDF window in this region shares
            ' the title 計算式表示.
            Window_Open("PDF/JB50010_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 別紙5(11)                            *
    '***************************************
    Protected Sub 別0511_Click(sender As Object, e As EventArgs) Handles 別0511.Click
        'メニュー押下時個別処理コントロール
        Prs_処理Ctrl()
        ' 別紙5(11) has only print and PDF branches; checking 処理2 or 処理3 does nothing in this
        ' handler beyond the Prs_処理Ctrl call.
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            ' 45, one above 別紙5(10), keeps the per-form numbering in step with the handler order.
            PriSelSet(45)
            Window_Open("JPRINT.aspx?P=JH", "別紙５（１１）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（１１）")
            'メニュー状況セット
            Prs_状況Set()
        End If

        If 処理5.Checked Then           ' 書類下PDFファイル
            ' Same naming rule as 別紙5(10), with the form code JB50011 before the underscore and
            ' year.
            Window_Open("PDF/JB50011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 別紙5(12)                            *
    '***************************************
    Protected Sub 別0512_Click(sender As Object, e As EventArgs) Handles 別0512.Click
        'メニュー押下時個別処理コントロール
        Prs_処理Ctrl()
        ' Like 別紙5(11), this handler has no aggregation or confirmation branch.
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            ' 46 here; the next handler, 別紙5(13), uses 47.
            PriSelSet(46)
            Window_Open("JPRINT.aspx?P=JH", "別紙５（１２）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（１２）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' JB50012 followed by the four-digit year of gﾈﾝﾄﾞ.
            Window_Open("PDF/JB50012_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 別紙5(13)                            *
    '***************************************
    Protected Sub 別0513_Click(sender As Object, e As EventArgs) Handles 別0513.Click
        ' メニューガード
        If 処理2.Checked = True Then
            ' The guard runs before Prs_処理Ctrl and only when 処理2 is checked. A zero in g状況f(2)
            ' ends the click with a message before anything else runs, so a print or PDF choice on
            ' its own is not blocked by these flags.
            If g状況f(2) = 0 Then
                JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            End If
            ' g状況f(3) is checked second, so when both flags are zero the user sees only the 保険者
            ' message. The 別紙6 市 handlers check g状況f(2) alone.
            If g状況f(3) = 0 Then
                JMsgBox("確認", "様式第１のチェック処理が完了していません。")
                Exit Sub
            End If
        End If
        '***********************************************************************
        '*  集計処理　（詳細画面無し）
        '***********************************************************************
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        ' Reached only if the guard passed, because a failed guard has already left through Exit
        ' Sub.
        If 処理2.Checked = True Then
            Try
                Dim strPara As String = ""
                strPara = strPara & "JSUMM.aspx?P=JH"
                ' The target becomes JSUMM.aspx?P=JH,10: the comma and number belong to the value
                ' of P and are not a separate query parameter. The numbers in this region are 10
                ' for 別紙5(13), 11 and 12 for 別紙6(1) and (2) (with JJ), 13 for 別紙8 and 14 for 年G.
                strPara = strPara & ",10"
                'ログ書込み
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　別紙５（１３）")
                ' The log write and Prs_状況Set must come before the redirect. Response.Redirect
                ' ends the request, so anything placed after it in this Try would not run.
                Prs_状況Set()               'メニュー状況セット
                Response.Redirect(strPara)
            Catch ex As System.Threading.ThreadAbortException
                ' Response.Redirect ends the request by raising ThreadAbortException. Rethrowing
                ' it here keeps the general handler below from treating a normal redirect as a
                ' failure and showing it through JMsgBox.
                Throw
            Catch ex As Exception
                ' Any other failure while building the URL, logging or setting the status is shown
                ' in a message box. The handler then goes on to the print and PDF checks below
                ' instead of stopping.
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If
        ' This branch is reached on a click that also chose aggregation only if the redirect above
        ' did not happen. It prints with 0 and PriSelSet 47.
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            PriSelSet(47)
            Window_Open("JPRINT.aspx?P=JH", "別紙５（１３）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙５（１３）")
            'メニュー状況セット
            Prs_状況Set()
        End If

        If 処理5.Checked Then           ' 書類下PDFファイル
            ' JB50013 plus the year, following the same rule as the other 別紙5 PDFs.
            Window_Open("PDF/JB50013_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 別紙6(１)市町村                      *
    '***************************************

    Protected Sub 別0601市_Click(sender As Object, e As EventArgs) Handles 別0601市.Click
        ' メニューガード
        If 処理2.Checked = True Then
            ' 別紙6(1) aggregation requires only g状況f(2); the 様式第１ check flag g状況f(3) is not read
            ' here, unlike 別紙5(13), 別紙8 and 年G.
            If g状況f(2) = 0 Then
                JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            End If
        End If
        '***********************************************************************
        '*  集計処理　（詳細画面無し）
        '***********************************************************************
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理2.Checked = True Then
            Try
                Dim strPara As String = ""
                ' The 別紙6 handlers use P=JJ for both aggregation and print, while every other
                ' handler in this region uses P=JH. Here the result is JSUMM.aspx?P=JJ,11.
                strPara = strPara & "JSUMM.aspx?P=JJ"
                strPara = strPara & ",11"
                'ログ書込み
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　別紙６（１）")
                Prs_状況Set()               'メニュー状況セット
                ' The log entry and the status refresh are already done when this runs, because
                ' nothing after the redirect executes.
                Response.Redirect(strPara)
            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If
        ' Confirmation stores 999 and goes to JB61画.aspx. 別0601組 redirects to the same page with
        ' 888, so from this code the stored number is the only thing that separates the two paths.
        If 処理3.Checked = True Then        '確認の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' This redirect also ends the request, so on a click with 処理3 checked the print and
            ' PDF blocks below are not reached.
            Response.Redirect("JB61画.aspx")
        End If
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            PriSelSet(48)
            ' The title is the same as in 別0601組. The two prints differ only in 999 against 888
            ' and in PriSelSet 48 against 49.
            Window_Open("JPRINT.aspx?P=JJ", "別紙６（１）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            ' The scope label follows the stored number: 都道府県計 for the 0 prints, 市町村計 for the 999
            ' prints and 組合計 for the 888 prints.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　別紙６（１）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' The form code is JB60001; 別0601組 has no PDF branch, so this file opens only from the
            ' 市 button.
            Window_Open("PDF/JB60001_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 別紙6(１)組合                        *
    '***************************************
    Protected Sub 別0601組_Click(sender As Object, e As EventArgs) Handles 別0601組.Click
        ' This handler has no guard, no aggregation and no PDF branch, so Prs_処理Ctrl is its first
        ' step and only 処理3 and 処理4 have any effect.
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理3.Checked = True Then        '確認の時
            ' 888 is set again in the print branch below, because the confirmation branch
            ' redirects away before the print branch could use it.
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm
            Response.Redirect("JB61画.aspx")
        End If
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm
            ' 49, between 別0601市's 48 and 別0602市's 50.
            PriSelSet(49)
            Window_Open("JPRINT.aspx?P=JJ", "別紙６（１）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            ' This handler and 別0602組 are the only ones that log with the 組合計 label.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "組合計", "実績報告", "印刷処理　別紙６（１）")
            'メニュー状況セット
            Prs_状況Set()
        End If
    End Sub
    '***************************************
    '* 別紙6(2)市町村                       *
    '***************************************
    Protected Sub 別0602市_Click(sender As Object, e As EventArgs) Handles 別0602市.Click
        ' メニューガード
        If 処理2.Checked = True Then
            ' Same single-flag guard as 別紙6(1) 市: a zero in g状況f(2) stops aggregation before
            ' Prs_処理Ctrl runs.
            If g状況f(2) = 0 Then
                JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            End If
        End If
        '***********************************************************************
        '*  集計処理　（詳細画面無し）
        '***********************************************************************
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理2.Checked = True Then
            Try
                Dim strPara As String = ""
                strPara = strPara & "JSUMM.aspx?P=JJ"
                ' This gives JSUMM.aspx?P=JJ,12, the 別紙6(2) counterpart of 11 used for 別紙6(1).
                strPara = strPara & ",12"
                'ログ書込み
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　別紙６（２）")
                Prs_状況Set()               'メニュー状況セット
                ' The redirect raises ThreadAbortException, which the next catch rethrows so it is
                ' not reported as an error.
                Response.Redirect(strPara)
            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If
        ' Confirmation for 別紙6(2) goes to JB62画.aspx and not to JB61画.aspx, with 999 as in the
        ' other 市 handlers.
        If 処理3.Checked = True Then        '確認の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            Response.Redirect("JB62画.aspx")
        End If
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 50 here, and 51 for the matching 組 print.
            PriSelSet(50)
            Window_Open("JPRINT.aspx?P=JJ", "別紙６（２）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　別紙６（２）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' JB60002 plus the year of gﾈﾝﾄﾞ.
            Window_Open("PDF/JB60002_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 別紙6(2)組合                         *
    '***************************************
    Protected Sub 別0602組_Click(sender As Object, e As EventArgs) Handles 別0602組.Click
        ' This handler mirrors 別0601組: no guard, and only confirmation and print.
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理3.Checked = True Then        '確認の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm
            ' The stored 888 is the only difference from 別0602市's confirmation path, which goes to
            ' the same page.
            Response.Redirect("JB62画.aspx")
        End If
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm
            ' 51 ends the 別紙6 numbers, and the 別紙8 handlers continue from 52.
            PriSelSet(51)
            Window_Open("JPRINT.aspx?P=JJ", "別紙６（２）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            ' Logged with 組合計, like the other 888 print.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "組合計", "実績報告", "印刷処理　別紙６（２）")
            'メニュー状況セット
            Prs_状況Set()
        End If
    End Sub
    '***************************************
    '*  別紙8(1・2）　　　　　　　　　　　　*
    '*  　寡婦                              *
    '***************************************
    Protected Sub 別0801_Click(sender As Object, e As EventArgs) Handles 別0801.Click
        ' メニューガード
        If 処理2.Checked = True Then
            ' 別紙8 aggregation uses the two-flag guard, checking g状況f(2) first and then g状況f(3).
            If g状況f(2) = 0 Then
                JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            End If
            ' A zero in g状況f(3) stops the click even when g状況f(2) is set.
            If g状況f(3) = 0 Then
                JMsgBox("確認", "様式第１のチェック処理が完了していません。")
                Exit Sub
            End If
        End If
        '***********************************************************************
        '*  集計処理　（詳細画面無し）
        '***********************************************************************
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理2.Checked = True Then
            Try
                Dim strPara As String = ""
                strPara = strPara & "JSUMM.aspx?P=JH"
                ' The result is JSUMM.aspx?P=JH,13, and one aggregation entry serves both 別紙8
                ' buttons, because 別0802 has no aggregation branch.
                strPara = strPara & ",13"
                'ログ書込み
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　別紙８（１・２）")
                Prs_状況Set()               'メニュー状況セット
                Response.Redirect(strPara)
            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If
        ' Prints 別紙８（１） with 0 and PriSelSet 52; 別0802 prints 別紙８（２） with 53.
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            PriSelSet(52)
            Window_Open("JPRINT.aspx?P=JH", "別紙８（１）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙８（１）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' JB80001 for this button and JB80002 for 別0802.
            Window_Open("PDF/JB80001_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '*  別紙8(1・2）　　　　　　　　　　　　*
    '*  　障害者                            *
    '***************************************
    Protected Sub 別0802_Click(sender As Object, e As EventArgs) Handles 別0802.Click
        ' 別0802 has print and PDF branches only, so its print does not depend on the g状況f flags.
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm
            PriSelSet(53)
            Window_Open("JPRINT.aspx?P=JH", "別紙８（２）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            ' The action text names 別紙８（２）, so the two 別紙8 prints stay apart in the log even
            ' though both use 都道府県計.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙８（２）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            Window_Open("PDF/JB80002_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式所定                             *
    '* 　　　　別紙規定　　　　　　　　     *
    '***************************************
    Protected Sub 年G_Click(sender As Object, e As EventArgs) Handles 年G.Click
        ' メニューガード
        If 処理2.Checked = True Then
            ' 年G aggregation is gated on both flags, the same way as 別紙5(13) and 別紙8.
            If g状況f(2) = 0 Then
                JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            End If
            If g状況f(3) = 0 Then
                JMsgBox("確認", "様式第１のチェック処理が完了していません。")
                Exit Sub
            End If
        End If
        '***********************************************************************
        '*  集計処理　（詳細画面無し）
        '***********************************************************************
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理2.Checked = True Then
            Try
                Dim strPara As String = ""
                strPara = strPara & "JSUMM.aspx?P=JH"
                ' The result is JSUMM.aspx?P=JH,14, the highest aggregation number in this region.
                strPara = strPara & ",14"
                'ログ書込み
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　市町村計")
                Prs_状況Set()               'メニュー状況セット
                ' Both the log write and the status refresh come before this line, for the same
                ' reason as in the other aggregation branches.
                Response.Redirect(strPara)
            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If
        ' Confirmation goes to JBG公画.aspx with 999, and the redirect ends the request, so print
        ' and PDF are skipped on that click.
        If 処理3.Checked = True Then        '確認の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            Response.Redirect("JBG公画.aspx")
        End If
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 54 is paired with P=JH even though the stored value is 999, the same pairing that
            ' every 様式 print below uses.
            PriSelSet(54)
            Window_Open("JPRINT.aspx?P=JH", "年報Ｇ")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　年報Ｇ")
            'メニュー状況セット
            Prs_状況Set()
        End If

        If 処理5.Checked Then           ' 書類下PDFファイル
            ' 年G's file prefix is J0G0000T, which ends in T before the underscore and year, unlike
            ' the JB prefixes used for the 別紙 forms.
            Window_Open("PDF/J0G0000T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式集計表　(様式５)                 *
    '***************************************
    Protected Sub 様05_Click(sender As Object, e As EventArgs) Handles 様05.Click
        ' Every 様式 handler from here on has only print and PDF branches, and stores 999 before
        ' printing.
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 55 for 様式５ and 56 for 様式５（補助）.
            PriSelSet(55)
            Window_Open("JPRINT.aspx?P=JH", "様式５")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式５")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J050000T, with the same T before the underscore as 年G.
            Window_Open("PDF/J050000T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式集計表　(様式５・補助)           *
    '***************************************
    Protected Sub 様05H_Click(sender As Object, e As EventArgs) Handles 様05H.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 56 continues the count after 様式５.
            PriSelSet(56)
            Window_Open("JPRINT.aspx?P=JH", "様式５（補助）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式５（補助）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' The 補助 file adds H before the T, so it becomes J050000HT plus the year.
            Window_Open("PDF/J050000HT_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（1）（１）　(様式７－１(1))   *
    '***************************************
    Protected Sub 様07011_Click(sender As Object, e As EventArgs) Handles 様07011.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 57 starts the 様式７ run, which goes up to 67 for 様式７－３（１）.
            PriSelSet(57)
            Window_Open("JPRINT.aspx?P=JH", "様式７－１（１）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－１（１）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' 様式７ file names are built as J07, two digits for the part, two for the item, then T.
            ' For example, 様式７－１（１） gives J070101T and 様式７－２（５） gives J070205T.
            Window_Open("PDF/J070101T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（1）（３）　(様式７－１(3))   *
    '***************************************
    Protected Sub 様07013_Click(sender As Object, e As EventArgs) Handles 様07013.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 58 is used for 様式７－１（３）; the buttons skip item (2), so the numbers follow the
            ' buttons and not the item numbers.
            PriSelSet(58)
            Window_Open("JPRINT.aspx?P=JH", "様式７－１（３）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－１（３）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070103T, part 01, item 03.
            Window_Open("PDF/J070103T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（1）（５）　(様式７－１(5))   *
    '***************************************
    Protected Sub 様07015_Click(sender As Object, e As EventArgs) Handles 様07015.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 59 for 様式７－１（５）; item (4) also has no button here.
            PriSelSet(59)
            Window_Open("JPRINT.aspx?P=JH", "様式７－１（５）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－１（５）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070105T, part 01, item 05.
            Window_Open("PDF/J070105T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（1）（６）　(様式７－１(6))   *
    '***************************************
    Protected Sub 様07016_Click(sender As Object, e As EventArgs) Handles 様07016.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 60 for 様式７－１（６）, the last item in part 1.
            PriSelSet(60)
            Window_Open("JPRINT.aspx?P=JH", "様式７－１（６）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－１（６）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070106T, part 01, item 06.
            Window_Open("PDF/J070106T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（２）（１）　(様式７－２(1))   *
    '***************************************
    Protected Sub 様07021_Click(sender As Object, e As EventArgs) Handles 様07021.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 61 starts part 2, which runs over items (1) to (6) with no gaps.
            PriSelSet(61)
            Window_Open("JPRINT.aspx?P=JH", "様式７－２（１）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－２（１）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070201T, part 02, item 01.
            Window_Open("PDF/J070201T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（２）（２）　(様式７－２(2))   *
    '***************************************
    Protected Sub 様07022_Click(sender As Object, e As EventArgs) Handles 様07022.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 62 for 様式７－２（２）.
            PriSelSet(62)
            Window_Open("JPRINT.aspx?P=JH", "様式７－２（２）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－２（２）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070202T, part 02, item 02.
            Window_Open("PDF/J070202T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（２）（３）　(様式７－２(3))   *
    '***************************************
    Protected Sub 様07023_Click(sender As Object, e As EventArgs) Handles 様07023.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 63 for 様式７－２（３）.
            PriSelSet(63)
            Window_Open("JPRINT.aspx?P=JH", "様式７－２（３）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－２（３）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070203T, part 02, item 03.
            Window_Open("PDF/J070203T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（２）（４）　(様式７－２(4))   *
    '***************************************
    Protected Sub 様07024_Click(sender As Object, e As EventArgs) Handles 様07024.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 64 for 様式７－２（４）.
            PriSelSet(64)
            Window_Open("JPRINT.aspx?P=JH", "様式７－２（４）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－２（４）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070204T, part 02, item 04.
            Window_Open("PDF/J070204T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（２）（５）　(様式７－２(5))   *
    '***************************************
    Protected Sub 様07025_Click(sender As Object, e As EventArgs) Handles 様07025.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 65 for 様式７－２（５）.
            PriSelSet(65)
            Window_Open("JPRINT.aspx?P=JH", "様式７－２（５）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－２（５）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070205T, part 02, item 05.
            Window_Open("PDF/J070205T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（２）（６）　(様式７－２(6)) *
    '***************************************
    Protected Sub 様07026_Click(sender As Object, e As EventArgs) Handles 様07026.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 66 for 様式７－２（６）, the last item in part 2.
            PriSelSet(66)
            Window_Open("JPRINT.aspx?P=JH", "様式７－２（６）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－２（６）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070206T, part 02, item 06.
            Window_Open("PDF/J070206T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    '***************************************
    '* 様式７（３）（１）　(様式７－３(1)) *
    '***************************************
    Protected Sub 様07031_Click(sender As Object, e As EventArgs) Handles 様07031.Click
        Prs_処理Ctrl()  'メニュー押下時個別処理コントロール
        If 処理4.Checked = True Then        '印刷の時
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm
            ' 67 is the highest PriSelSet number used in this region.
            PriSelSet(67)
            Window_Open("JPRINT.aspx?P=JH", "様式７－３（１）")
            'ログ書込み
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－３（１）")
            'メニュー状況セット
            Prs_状況Set()
        End If
        If 処理5.Checked Then           ' 書類下PDFファイル
            ' J070301T, part 03, item 01, following the same rule as the other 様式７ files.
            Window_Open("PDF/J070301T_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
#End Region
End Class
