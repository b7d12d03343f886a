' Runs a menu page for annual report forms: form 3, form 4, annual report B, C(1), C(2), C(3), the
' C attachment and G. Changing an option, the insurer check (複保) or the insurer number re-runs
' Prs_ボタンCtrl, and a new insurer number also reloads its name and the availability and status
' displays. Each form's click handler first calls Prs_処理Ctrl and then acts on whichever of 処理1,
' 処理2, 処理4, 処理5 and 処理6 is checked: aggregation, correction through an edit page, printing, CSV
' output or opening a specification PDF. Aggregation and correction both start with mae.JIS前 and
' then pass the year, prefecture number and insurer number to ten and kou by setting their fields
' before calling their methods. The year is gﾈﾝﾄﾞ, the prefecture number is gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the
' insurer number is gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
Imports System.Data.SqlClient

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        ' Each option handler, and the 複保 and HCD handlers below, ends in Prs_ボタンCtrl, so button
        ' state is recomputed on every postback that changes an option.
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

    ' 複数保険者 
    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        ' The insurer check only affects Mn.複保F through code outside this file, so this handler
        ' only recomputes button state.
        Prs_ボタンCtrl()
    End Sub

    ' 保険者 
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged

        ' A non-numeric or out-of-range entry falls back to the number already held. Page fields last for one
        ' request only, so this is whatever the request loaded before the event ran. IsNumeric
        ' accepts fractions, and CInt then rounds them.
        If Not IsNumeric(HCD.Text) OrElse CDbl(HCD.Text) < Integer.MinValue OrElse CDbl(HCD.Text) > Integer.MaxValue Then HCD.Text = CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        ' For example, "12.5" becomes 12 and "13.5" becomes 14, because CInt rounds halves to the
        ' even number.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        ' The page field and the copy in pm are set from the same text, so both hold the same
        ' number before pm is put back into session state.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        ' Saving pm here keeps the new insurer number in session state for later requests,
        ' including the edit pages that the correction branches redirect to.
        Session("Param") = pm

        ' The zero-padded text is what the lookup on the next line uses. For example, 5 is shown
        ' as "005", while 1234 keeps all four digits.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        ' The filter is built from the padded insurer text and the prefecture number, for example
        ' "HCD = 005 and TCD = 13".
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        ' This order refreshes availability first, then status, then buttons, so the buttons are
        ' set from the refreshed state.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()

    End Sub

    ' 様式３実績報告 
    Protected Sub 様03_Click(sender As Object, e As EventArgs) Handles 様03.Click

        ' Every form handler calls Prs_処理Ctrl before testing the options. Each later If tests its
        ' own option on its own.
        Prs_処理Ctrl()

        ' 修正 
        If 処理2.Checked Then
            ' The preparation and update steps run only when gLock is 0. The redirect to the edit
            ' page happens either way.
            If gLock = 0 Then
                mae.Open()
                Try
                ' Form 3 prepares the key "JISY041" for insurer numbers from StHcd組 to 887. The
                ' annual reports use 1 as the lower bound instead.
                mae.JIS前("JISY041", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                ' Closing in Finally releases mae even if JIS前 throws, and the exception then
                ' leaves the handler before kou is touched.
                mae.Close()
                End Try

                kou.Open()
                Try
                ' kou takes year, prefecture and insurer as fields rather than arguments, so they
                ' must be set before J03更 is called.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Correction always passes 0 here, while the aggregation branches of the annual
                ' reports pass Mn.複保F to their update methods.
                kou.J03更(0)
                Finally
                kou.Close()
                End Try

            End If
            ' Response.Redirect ends the current response, so when correction is chosen no later
            ' branch of this handler runs.
            Response.Redirect("J03画.aspx")
        End If

        ' 印刷 
        If 処理4.Checked Then
            ' Each form passes its own number to PriSelSet: 1 for form 3, then 2 through 8 for
            ' form 4, B, C(1), C(2), C(3), the C attachment and G.
            PriSelSet(1)
            Window_Open("JPRINT.aspx?P=J", "様式３印刷")
            ' JS印 gets the same insurer range as JIS前 above, here StHcd組 to 887.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式３", "")
            ' Status is refreshed after printing. Availability is refreshed only after
            ' aggregation.
            Prs_状況Set()
        End If

        ' ＣＳＶ出力  
        If 処理5.Checked Then
            ' The first argument is Mn.複保F as text. The others are the output key, the form title
            ' and the download file name.
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY03", "様式３", "実様3.csv")
        End If

        ' 仕様表示
        If 処理6.Checked Then
            ' The file name ends in the four-digit year of gﾈﾝﾄﾞ, so each year needs its own PDF
            ' under the PDF folder.
            Window_Open("PDF/J030000_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ' 様式４実績報告 
    Protected Sub 様04_Click(sender As Object, e As EventArgs) Handles 様04.Click

        ' Form 4 follows form 3 step for step. Only the JIS前 key, the kou method, the print
        ' number, the CSV names and the PDF name differ.
        Prs_処理Ctrl()

        ' 修正 
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Form 4 prepares "JISY05" over the same StHcd組 to 887 range as form 3.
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


        ' 印刷 
        If 処理4.Checked Then
            ' Print selection 2 identifies form 4.
            PriSelSet(2)
            Window_Open("JPRINT.aspx?P=J", "様式４印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式４", "")
            Prs_状況Set()
        End If

        ' ＣＳＶ出力 
        If 処理5.Checked Then
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JY04", "様式４", "実様4.csv")
        End If

        ' 仕様表示
        If 処理6.Checked Then
            Window_Open("PDF/J040000_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ' 年報Ｂ 
    Protected Sub 年B_Click(sender As Object, e As EventArgs) Handles 年B.Click

        ' Report B and reports C(1) to C(3) are the only forms here with an aggregation branch
        ' under 処理1.
        Prs_処理Ctrl()

        ' データ集計 
        If 処理1.Checked Then
            mae.Open()                      '前期高齢者関連テーブルのopen 
            Try
            ' Aggregation and correction call JIS前 with the same key and the same range from 1 to
            ' 887, so both start from the same prepared data.
            mae.JIS前("JISNB", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            Finally
            mae.Close()
            End Try

            ten.Open()
            ' ten, like kou, gets its key values from fields, so they are set before the transfer
            ' steps.
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' The seven transfer steps run in numbered order, each with Mn.複保F, before kou.JNB0更
            ' works on their result.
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
            ' Aggregation passes Mn.複保F, whereas the correction branch below calls the same method
            ' with 0.
            kou.JNB0更(Mn.複保F)
            Finally
            kou.Close()
            End Try

            ' JS画 runs only after the transfer and update steps have finished. It uses the same 0
            ' and 1 to 887 range arguments as JIS前.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "データ集計処理　年報Ｂ", "")
            ' Availability and status are refreshed before the message box, so the page shows the
            ' new data along with the completion notice.
            Prs_有無Set()
            Prs_状況Set()
            JMsgBox("実績年報Ｂ表", "データ集計処理が終了しました。")
        End If

        ' 修正 
        If 処理2.Checked Then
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
            ' The edit page depends on the insurer range: numbers from 1 to EdHcd市 go to JNB0画1
            ' and numbers from StHcd組 to 887 go to JNB0画2. A number in neither range is not
            ' redirected, and the print, CSV and PDF checks below still run.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then Response.Redirect("JNB0画1.aspx")
            ' If a number falls in both ranges, the first redirect has already ended the response,
            ' so this line is never reached.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then Response.Redirect("JNB0画2.aspx")
        End If

        ' 印刷 
        If 処理4.Checked Then
            PriSelSet(3)
            Window_Open("JPRINT.aspx?P=J", "年報Ｂ印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　年報Ｂ", "")
            Prs_状況Set()
        End If

        ' ＣＳＶ出力  
        If 処理5.Checked Then
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JN0B1", "年報Ｂ", "実年B.csv")
        End If


        If 処理6.Checked Then
            ' The same two ranges choose between the S and K specification PDFs. Unlike the
            ' redirects above, both Window_Open calls run when a number lies in both ranges.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then Window_Open("PDF/J0B0001S_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then Window_Open("PDF/J0B0001K_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If


    End Sub

    ' 年報Ｃ（１）
    Protected Sub 年C1_Click(sender As Object, e As EventArgs) Handles 年C1.Click

        Prs_処理Ctrl()

        ' データ集計  
        If 処理1.Checked Then
            mae.Open()
            Try
            ' Report C(1) prepares two keys in order, JISNC11 and then JISNC11A, before its
            ' transfers. The correction branch prepares the same two keys.
            mae.JIS前("JISNC11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            mae.JIS前("JISNC11A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            Finally
            mae.Close()
            End Try

            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Report C(1) uses five transfer steps in numbered order, followed by TALRORA11更 on
            ' the same flag.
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
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "データ集計処理　年報Ｃ（１）", "")
            Prs_有無Set()
            Prs_状況Set()
            JMsgBox("実績年報Ｃ表（１）", "データ集計処理が終了しました。")
        End If

        ' 修正 
        If 処理2.Checked Then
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
            ' Report C(1) has a single edit page, with no insurer-range split as in report B.
            Response.Redirect("TALRORA11画.aspx")
        End If

        ' 印刷 
        If 処理4.Checked Then
            PriSelSet(4)
            Window_Open("JPRINT.aspx?P=J", "年報Ｃ（１）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　年報Ｃ（１）", "")
            Prs_状況Set()
        End If

        ' ＣＳＶ出力  
        If 処理5.Checked Then
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JN0C1", "年報Ｃ（１）", "実年C(1).csv")
        End If

        ' 仕様表示
        If 処理6.Checked Then
            Window_Open("PDF/J0C0001_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ' 年報Ｃ（２）
    Protected Sub 年C2_Click(sender As Object, e As EventArgs) Handles 年C2.Click

        Prs_処理Ctrl()

        ' データ集計   
        If 処理1.Checked Then
            mae.Open()
            Try
            ' Report C(2) prepares only the key JISNC12, unlike C(1), which prepares two keys.
            mae.JIS前("JISNC12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            Finally
            mae.Close()
            End Try

            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Five transfer steps run in order before kou.TALRORA12更 uses their output.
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

            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "データ集計処理　年報Ｃ（２）", "")
            Prs_有無Set()
            Prs_状況Set()
            JMsgBox("実績年報Ｃ表（２）", "データ集計処理が終了しました。")
        End If


        ' 修正 
        If 処理2.Checked Then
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

        ' 印刷 
        If 処理4.Checked Then
            PriSelSet(5)
            Window_Open("JPRINT.aspx?P=J", "年報Ｃ（２）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　年報Ｃ（２）", "")
            Prs_状況Set()
        End If

        ' ＣＳＶ出力  
        If 処理5.Checked Then
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JN0C2", "年報Ｃ（２）", "実年C(2).csv")
        End If

        ' 仕様表示
        If 処理6.Checked Then
            Window_Open("PDF/J0C0002_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If


    End Sub

    ' 年報Ｃ（３）
    Protected Sub 年C3_Click(sender As Object, e As EventArgs) Handles 年C3.Click

        Prs_処理Ctrl()

        ' データ集計
        If 処理1.Checked Then
            mae.Open()
            Try
            ' Report C(3) repeats the C(2) flow with the key JISNC13 and the TALRORA13 methods.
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
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "データ集計処理　年報Ｃ（３）", "")
            Prs_有無Set()
            Prs_状況Set()
            JMsgBox("実績年報Ｃ表（３）", "データ集計処理が終了しました。")
        End If

        ' 修正 
        If 処理2.Checked Then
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

        ' 印刷 
        If 処理4.Checked Then
            PriSelSet(6)
            Window_Open("JPRINT.aspx?P=J", "年報Ｃ（３）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　年報Ｃ（３）", "")
            Prs_状況Set()
        End If

        ' ＣＳＶ出力  
        If 処理5.Checked Then
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JN0C3", "年報Ｃ（３）", "実年C(3).csv")
        End If

        ' 仕様表示
        If 処理6.Checked Then
            Window_Open("PDF/J0C0003_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If


    End Sub

    ' 年報Ｃ別紙 
    Protected Sub 年CB_Click(sender As Object, e As EventArgs) Handles 年CB.Click

        ' The C attachment has no aggregation branch. Only correction, print, CSV output and the
        ' specification PDF are handled.
        Prs_処理Ctrl()

        ' 修正 
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The attachment prepares the key JISNC2 and edits through TALRORA2画.aspx.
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

        ' 印刷 
        If 処理4.Checked Then
            PriSelSet(7)
            Window_Open("JPRINT.aspx?P=J", "年報Ｃ別紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　年報Ｃ別紙", "")
            Prs_状況Set()
        End If

        ' ＣＳＶ出力 
        If 処理5.Checked Then
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JN0CB", "年報Ｃ別紙", "実年C別.csv")
        End If

        ' 仕様表示
        If 処理6.Checked Then
            Window_Open("PDF/J0C0000B_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ' 年報Ｇ 
    Protected Sub 年G_Click(sender As Object, e As EventArgs) Handles 年G.Click

        Prs_処理Ctrl()

        ' 修正 
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Report G narrows the range to 1 through EdHcd市 in both JIS前 and JS印, where the
                ' other annual reports run to 887.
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

        ' 印刷 
        If 処理4.Checked Then
            PriSelSet(8)
            Window_Open("JPRINT.aspx?P=J", "年報Ｇ印刷")
            ' This uses the same narrowed upper bound, EdHcd市, as the preparation step in the
            ' correction branch.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　年報Ｇ", "")
            Prs_状況Set()
        End If

        ' ＣＳＶ出力 
        If 処理5.Checked Then
            CSVFILE_NAME_SET(CStr(Mn.複保F), "JN0G", "年報Ｇ", "実年G.csv")
        End If

        ' 仕様表示
        If 処理6.Checked Then
            ' Report G has a single specification PDF for all insurer numbers, whose name ends in
            ' the year of gﾈﾝﾄﾞ.
            Window_Open("PDF/J0G0000_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

End Class
