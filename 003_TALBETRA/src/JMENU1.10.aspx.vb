' Click handlers of the JMENU1 menu page each run one report form, and the 処理 controls checked on
' the page decide the work. An update reads source data through mae.JIS前 and recalculates through
' kou, then redirects to that form's edit page. Printing, CSV output and the calculation-sheet PDF
' stay on this page instead. The 附表 handlers add a sort and preparation pass through pt, which
' must finish before printing or CSV output. Every handler calls Prs_処理Ctrl first, and the keys it
' passes on, such as gﾈﾝﾄﾞ, the prefecture and insurer numbers and Mn.複保F, come from state not
' declared in these handlers.
Option Explicit On
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles form 5. Each 処理 control is tested by its own If, so every checked one runs its
    ''' branch in turn, except the update branch, whose redirect ends the request.
    ''' </summary>
    Protected Sub 様0500_Click(sender As Object, e As EventArgs) Handles 様0500.Click
        ' Prs_処理Ctrl runs before any 処理 control is read, in every handler of the page.
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                ' mae is open only around the read. The Finally closes it even when JIS前 throws,
                ' but nothing catches the exception here, so kou is never opened and no redirect
                ' happens.
                mae.Open()
                Try
                ' The fifth argument is 0 here, while the 補助 handler passes 1 with the same source
                ' and range.
                mae.JIS前("JISY06", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                ' kou opens only after mae has been closed, so the read and the update never hold
                ' both open at once.
                kou.Open()
                Try
                ' The update call takes only a flag, so year, prefecture and insurer are set on
                ' kou before it on every use.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Every kou update call on this page passes 0 as its flag.
                kou.J05更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with one argument ends the response. When 処理2 is checked, the
            ' print, CSV and PDF branches below never run in the same request. The redirect also
            ' happens when gLock is not 0, and the edit screen then opens on the data as last
            ' stored.
            Response.Redirect("J05画.aspx")
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(9)
            ' Every print opens the same JPRINT.aspx?P=J window; only the PriSelSet number set
            ' just before it (9 here) and the window title differ between forms.
            Window_Open("JPRINT.aspx?P=J", "様式５印刷")
            ' JS印 gets the same 複保 flag and range as this form's JIS前 call, here 1 to EdHcd市.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' The log entry is written only after JS印 returns; an exception there leaves no entry.
            ' The year fills both date positions.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５", "")
            ' Prs_状況Set runs after the log entry and only in print branches.
            Prs_状況Set()
        End If
        ' The CSV branch calls nothing from mae, kou or pt first; CSVFILE_NAME_SET gets the 複保
        ' flag, a report key, a title and the output file name.
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY0500", "様式５", "実様5.csv")
        End If
        ' The path is a fixed prefix plus gﾈﾝﾄﾞ formatted with the "yyyy" pattern; when gﾈﾝﾄﾞ
        ' holds a date this yields PDF/J050000_ followed by the four-digit year and .pdf.
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J050000_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles the 補助 variant of form 5. It uses the J05H更 update, PriSelSet 10, and report names
    ''' and keys ending in H or 補; the rest follows 様0500_Click.
    ''' </summary>
    Protected Sub 様0500H_Click(sender As Object, e As EventArgs) Handles 様0500H.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY06", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J05H更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect goes to the H edit page, matching the J05H更 update above.
            Response.Redirect("J05H画.aspx")
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(10)
            Window_Open("JPRINT.aspx?P=J", "様式５（補助）印刷")
            ' The range 1 to EdHcd市 matches this handler's JIS前 call.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５（補助）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY0500H", "様式５（補助）", "実様5補.csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J050000H_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles form 5-1. Update, print, CSV and PDF follow the form 5 pattern but use the JISY061
    ''' source and the range StHcd組 to 887.
    ''' </summary>
    Protected Sub 様0501_Click(sender As Object, e As EventArgs) Handles 様0501.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                ' Forms 5-1 and 5-2 read the range StHcd組 to 887, whereas form 5 reads 1 to
                ' EdHcd市.
                mae.JIS前("JISY061", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' J0501更 is the kou update that follows the JISY061 read above.
                kou.J0501更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0501画.aspx")
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(11)
            Window_Open("JPRINT.aspx?P=J", "様式５－１印刷")
            ' The print reads the same range as the update above, StHcd組 to 887.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５－１", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY0501", "様式５－１", "実様5-1.csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J050100_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles the 補助 variant of form 5-1: fifth JIS前 argument 1, the J0501H更 update, PriSelSet 12
    ''' and the H or 補 report names.
    ''' </summary>
    Protected Sub 様0501H_Click(sender As Object, e As EventArgs) Handles 様0501H.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                ' The source and range are the same as in 様0501_Click; only the fifth argument
                ' changes, from 0 to 1.
                mae.JIS前("JISY061", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0501H更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0501H画.aspx")
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(12)
            Window_Open("JPRINT.aspx?P=J", "様式５－１（補助）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５－１（補助）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY0501H", "様式５－１（補助）", "実様5-1補.csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J050100H_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles form 5-2 with the JISY062 source over StHcd組 to 887. PriSelSet 13 goes to this form
    ''' and 14 to its 補助 variant.
    ''' </summary>
    Protected Sub 様0502_Click(sender As Object, e As EventArgs) Handles 様0502.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY062", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0502更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0502画.aspx")
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(13)
            Window_Open("JPRINT.aspx?P=J", "様式５－２印刷")
            ' The range StHcd組 to 887 matches the JISY062 read in the update branch.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５－２", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY0502", "様式５－２", "実様5-2.csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J050200_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles the 補助 variant of form 5-2: fifth JIS前 argument 1, the J0502H更 update, PriSelSet 14
    ''' and the H or 補 report names.
    ''' </summary>
    Protected Sub 様0502H_Click(sender As Object, e As EventArgs) Handles 様0502H.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY062", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0502H更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0502H画.aspx")
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(14)
            Window_Open("JPRINT.aspx?P=J", "様式５－２（補助）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式５－２（補助）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY0502H", "様式５－２（補助）", "実様5-2補.csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J050200H_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles the 附表 of form 7-1 (1). Its update reads two sources over 1 to 887 and runs two kou
    ''' updates; print and CSV both depend on the pt preparation succeeding first.
    ''' </summary>
    Protected Sub 様070110F_Click(sender As Object, e As EventArgs) Handles 様070110F.Click
        ' s is only the counter for the numbered passes; it holds 61 once the loop ends and is not
        ' read again.
        Dim s As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                ' The source is read 60 times, with s from 1 to 60 as the fifth argument, before
                ' the single JISY08F122 pass with 0.
                For s = 1 To 60
                    ' The passes differ only in s; the source, keys, 複保 flag and range 1 to 887
                    ' stay the same.
                    mae.JIS前("JISY08F121", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, 887)
                Next
                ' This pass runs once, after all 60 numbered passes, with 0 as the fifth argument.
                mae.JIS前("JISY08F122", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both update calls run, the first before the second, with the same flag.
                kou.J07011F更1(0)
                kou.J07011F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07011F画.aspx")
        End If
        ' Or evaluates both Checked properties, and the preparation runs once even when print and
        ' CSV are both checked.
        If 処理4.Checked Or 処理5.Checked Then
            '報告資料印刷の準備
            pt.Open()
            ' Besides the keys kou gets, pt also takes the month date and gdiv.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '   現計　ソート及び前処理
                pt.J07011FS1(Mn.複保F)
                ' S1 to S4 take the 複保 flag and S5 to S8 take none. They run strictly in order,
                ' and a failure in any step skips all later ones.
                pt.J07011FS2(Mn.複保F)
                pt.J07011FS3(Mn.複保F)
                pt.J07011FS4(Mn.複保F)
                pt.J07011FS5()
                pt.J07011FS6()
                pt.J07011FS7()
                pt.J07011FS8()
            Catch ex As Exception
                ' After the message, Exit Sub leaves the handler, so the print, CSV and PDF
                ' branches below are all skipped; the Finally still closes pt first.
                JMsgBox("準備処理　様式７－１（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(15)
            ' PriSelSet 15 selects this 附表 print.
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１）附表印刷")
            ' The range 1 to 887 matches the JISY08F121 and JISY08F122 reads.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１）附表", "")
            Prs_状況Set()
        End If
        ' CSV output here follows the same pt preparation as printing, because the condition above
        ' includes 処理5.
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07011F1", "様式７－１（１）附表", "実様7-1(1)附.csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J070101F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles the 続紙 of the form 7-1 (1) 附表, the Z counterpart of 様070110F: Z sources and steps,
    ''' the range 1 to EdHcd市 and PriSelSet 192.
    ''' </summary>
    Protected Sub 様070110FZ_Click(sender As Object, e As EventArgs) Handles 様070110FZ.Click
        Dim s As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 60
                    ' The same 60 passes as 様070110F, with a different source and the range 1 to
                    ' EdHcd市.
                    mae.JIS前("JISY08F121Z", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next
                ' The single pass with 0 runs after all 60 numbered passes, as in 様070110F.
                mae.JIS前("JISY08F122Z", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07011FZ更1(0)
                ' J07011FZ更1 runs before J07011FZ更2, mirroring the two updates of 様070110F.
                kou.J07011FZ更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07011FZ画.aspx")
        End If
        ' The condition and the key setup on pt match 様070110F, so the Z steps get the same year,
        ' month date, gdiv and keys.
        If 処理4.Checked Or 処理5.Checked Then
            '報告資料印刷の準備
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '   現計　ソート及び前処理
                pt.J07011FZS1(Mn.複保F)
                ' These steps mirror those of 様070110F step for step, with the Z variants in the
                ' same order.
                pt.J07011FZS2(Mn.複保F)
                pt.J07011FZS3(Mn.複保F)
                pt.J07011FZS4(Mn.複保F)
                pt.J07011FZS5()
                pt.J07011FZS6()
                pt.J07011FZS7()
                pt.J07011FZS8()
            Catch ex As Exception
                ' The message names the 続紙, so it can be told apart from the 附表 failure in
                ' 様070110F.
                JMsgBox("準備処理　様式７－１（１）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(192)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１）附表続紙印刷")
            ' The range 1 to EdHcd市 matches the Z reads in the update branch.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１）附表続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07011FZ1", "様式７－１（１）附表続紙", "実様7-1(1)附続.csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J070101FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles form 7-1 (1) itself: one JISY081 read over 1 to 887 and a single kou update, with no
    ''' pt preparation before print or CSV.
    ''' </summary>
    Protected Sub 様070110_Click(sender As Object, e As EventArgs) Handles 様070110.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY081", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07011更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07011画.aspx")
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(16)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１）印刷")
            ' The range 1 to 887 matches the JISY081 read.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07011", "様式７－１（１）", "実様7-1(1).csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J070101_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    Protected Sub 様07011K_Click(sender As Object, e As EventArgs) Handles 様07011K.Click
        Prs_処理Ctrl()
        ' Nothing is updated or printed here; the menu state is only handed on to
        ' JMENU1_K711.aspx.
        Mn.再設F = 1
        ' If no button is checked, 処理F keeps the value Mn already held.
        If 処理1.Checked Then Mn.処理F = 1
        ' Later checks overwrite earlier ones, so if more than one is checked, the
        ' highest-numbered one wins.
        If 処理2.Checked Then Mn.処理F = 2
        If 処理3.Checked Then Mn.処理F = 3
        If 処理4.Checked Then Mn.処理F = 4
        If 処理5.Checked Then Mn.処理F = 5
        If 処理6.Checked Then Mn.処理F = 6
        ' The flag is stored as 1 or 0, the same value the other handlers pass on as Mn.複保F.
        If 複保.Checked Then Mn.複保F = 1 Else Mn.複保F = 0
        ' Mn must be in the session before the redirect, because Response.Redirect ends this
        ' response.
        Session("JMENU1") = Mn
        pm.gmenu = "JMENU1_K711.aspx"
        ' gmenu1 names this page so that the submenu has a page to return to.
        pm.gmenu1 = "JMENU1.aspx"
        ' gmenu2 and gmenu3 are set to empty, so values left in pm by an earlier menu step are not
        ' passed on.
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("JMENU1_K711.aspx")
    End Sub
    ''' <summary>
    ''' Handles the 附表 of form 7-1 (3). Its structure matches 様070110F, but it uses the JISY08F11C
    ''' and JISY08F12C sources over 1 to EdHcd市 and the J07013F steps.
    ''' </summary>
    Protected Sub 様070130F_Click(sender As Object, e As EventArgs) Handles 様070130F.Click
        Dim s As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 60
                    ' Sixty numbered passes, then one pass with 0, as for the other 附表 forms.
                    mae.JIS前("JISY08F11C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F12C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07013F更1(0)
                ' J07013F更1 runs before J07013F更2, with the same flag.
                kou.J07013F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07013F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            '報告資料印刷の準備
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '   現計　ソート及び前処理
                pt.J07013FS1(Mn.複保F)
                pt.J07013FS2(Mn.複保F)
                pt.J07013FS3(Mn.複保F)
                pt.J07013FS4(Mn.複保F)
                pt.J07013FS5()
                pt.J07013FS6()
                pt.J07013FS7()
                pt.J07013FS8()
            Catch ex As Exception
                ' The message names this 附表, so a failure can be traced to its preparation.
                JMsgBox("準備処理　様式７－１（３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(29)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（３）附表印刷")
            ' The range 1 to EdHcd市 matches the JISY08F11C and JISY08F12C reads.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（３）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07013F1", "様式７－１（３）附表", "実様7-1(3)附.csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J070103F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Handles form 7-1 (3) itself: one read, the J07013更 update and PriSelSet 30, with no pt
    ''' preparation before print or CSV.
    ''' </summary>
    Protected Sub 様070130_Click(sender As Object, e As EventArgs) Handles 様070130.Click
        Prs_処理Ctrl()
        If 処理2.Checked Then
            '更新処理
            If gLock = 0 Then
                mae.Open()
                Try
                ' The update reads the JISY092 source over 1 to EdHcd市.
                mae.JIS前("JISY092", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07013更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07013画.aspx")
        End If
        If 処理4.Checked Then
            '様式印刷選択設定
            PriSelSet(30)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（３）印刷")
            ' The print uses the same range as the JISY092 read, 1 to EdHcd市.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（３）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            '帳票データ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07013", "様式７－１（３）", "実様7-1(3).csv")
        End If
        If 処理6.Checked Then
            '計算書作成
            Window_Open("PDF/J070103_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
End Class
