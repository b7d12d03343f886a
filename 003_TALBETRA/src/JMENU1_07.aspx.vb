' Runs the actions behind the buttons for forms 7-3(6), 7-4(1), 7-4(3), 7-4(5) and 7-4(6) and
' their 附表 variants, each choosing its work from whichever 処理 options are checked after Prs_処理Ctrl
' runs. The update option runs mae.JIS前 with form-specific keys when gLock is 0, copies the year,
' prefecture and insurer keys into kou and runs its update methods, then redirects to that form's
' screen. The 附表 handlers first call eight preparation methods on pt for print or CSV. Printing
' then goes through PriSelSet, a JPRINT.aspx window, jan.JS印, a log entry and Prs_状況Set, and CSV
' goes to CSVFILE_NAME_SET. 様07041K_Click instead saves the chosen options in session and moves to
' another menu page.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

#Region " コントロール "

#End Region

#Region " 定数 "

#End Region
#Region " プライベート変数宣言 "


#End Region

#Region " 様式７－３（６）附表 "

    ''' <summary>
    ''' The 処理 options are tested one after another with separate Ifs, so every section whose option
    ''' is checked runs in this order: update, preparation, print, CSV, then PDF.
    ''' </summary>
    Protected Sub 様070360F_Click(sender As Object, e As EventArgs) Handles 様070360F.Click

        ' i serves only as the counter for the 36 indexed JIS前 calls below.
        Dim i As Integer = 0

        Call Prs_処理Ctrl()                                           '処理区分チェック
        ' The update path always ends at the redirect below. When gLock is not 0, the mae and kou
        ' work is skipped but the redirect still happens. Response.Redirect(url) ends the
        ' response, so the preparation, print, CSV and PDF sections are not reached in the same
        ' request.
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            If gLock = 0 Then

                ' mae stays open for all 37 JIS前 calls and is closed in Finally even if one
                ' throws. That exception then leaves the handler before kou is opened or the
                ' redirect is reached.
                mae.Open()
                Try
                ' The first key is called once for each index from 1 to 36 with identical other
                ' arguments. The second key then follows once with index 0, for 37 calls in total.
                For i = 1 To 36
                    Call mae.JIS前("JISY08F31B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, EdHcd市)
                Next
                Call mae.JIS前("JISY08F32B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                ' kou is opened only after mae has been closed. Its three key fields are assigned
                ' before the update calls, which themselves receive only the argument 0.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 and 更2 share one Try, so if 更1 throws, 更2 is skipped, kou is still closed,
                ' and the redirect is not reached.
                Call kou.J07036F更1(0)
                Call kou.J07036F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07036F画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' The preparation runs once when print, CSV or both are chosen. Besides the keys used
            ' by the update path, pt also receives gﾈﾝｹﾞﾂ and gdiv before the first step.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ             '2015.10.30
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                '2015.10.30
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ                       '2015.10.30
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' A failure in any step is reported through JMsgBox and the remaining steps are
            ' skipped. The handler then ends before the print and CSV sections below, and Finally
            ' closes pt either way.
            Try
                ' The steps run strictly in order from S1 to S8. Only the first four receive
                ' Mn.複保F.
                pt.J07036FS1(Mn.複保F)
                pt.J07036FS2(Mn.複保F)
                pt.J07036FS3(Mn.複保F)
                pt.J07036FS4(Mn.複保F)
                pt.J07036FS5()
                pt.J07036FS6()
                pt.J07036FS7()
                pt.J07036FS8()
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－３（６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        ' Printing depends on the preparation above having finished, because a failed step exits
        ' the handler before this point. PriSelSet receives 112 here, and each print branch on
        ' this page passes its own number to it.
        If 処理4.Checked = True Then
            Call PriSelSet(112)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（６）附表")
            ' jan.JS印 receives the same year, prefecture, insurer, Mn.複保F, 1 and EdHcd市 that the
            ' update path passed to JIS前.
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（６）附表", "")
            ' Prs_状況Set runs last in the print branch, after the window is opened and the log
            ' entry is written.
            Call Prs_状況Set()                                      '2015.10.30
        End If
        'CSV
        If 処理5.Checked = True Then
            ' CSV also needs the preparation above. If preparation failed, the handler already
            ' exited and this call is never made.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07036F1", "様式７－３（６）附表", "実様7-3(6)附.csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            ' The PDF path is built from gﾈﾝﾄﾞ formatted with ToString("yyyy"). It reads
            ' PDF/J070306F_, then that four-digit year, then .pdf, so each year opens its own
            ' file.
            Call Window_Open("PDF/J070306F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' The non-附表 7-3(6) handler has the same update, print, CSV and PDF flow. It makes a single
    ''' JIS前 call with index 0 and a single kou update, and no pt preparation precedes print or CSV.
    ''' </summary>
    Protected Sub 様070360_Click(sender As Object, e As EventArgs) Handles 様070360.Click

        Call Prs_処理Ctrl()                                           '処理区分チェック
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            ' gLock is checked only for the update path. Print, CSV and PDF do not consult it.
            If gLock = 0 Then

                mae.Open()
                Try
                Call mae.JIS前("JISY0833", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The only update here is 更(0), unlike the 附表 handler's 更1 followed by 更2.
                Call kou.J07036更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' This redirect also runs when gLock is not 0, so the screen opens without any update
            ' having been made.
            Response.Redirect("J07036画.aspx")
        End If

        If 処理4.Checked = True Then
            ' This handler uses 113 and its own window title. Both differ from the 附表 handler so
            ' that the two forms print separately.
            Call PriSelSet(113)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（６）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（６）", "")
            Call Prs_状況Set()                                      '2015.10.30
        End If
        'CSV
        If 処理5.Checked = True Then
            ' The CSV id and file name drop the F1 and 附 used by the 附表 handler.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07036", "様式７－３（６）", "実様7-3(6).csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            ' This PDF name lacks the F of the 附表 handler, so the two handlers open different
            ' files for the same year.
            Call Window_Open("PDF/J070306_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

#End Region

#Region " 様式７－４（１）附表 "
    ''' <summary>
    ''' Where the other handlers on this page pass EdHcd市 as the last argument to JIS前 and jan.JS印,
    ''' this handler passes the fixed value 887. Its keys JISY08F41 and JISY08F42 carry no letter
    ''' suffix.
    ''' </summary>
    Protected Sub 様070410F_Click(sender As Object, e As EventArgs) Handles 様070410F.Click
        Dim i As Integer = 0                                          '共通対応
        Call Prs_処理Ctrl()                                           '処理区分チェック
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            If gLock = 0 Then

                mae.Open()
                Try
                ' Same pattern as 7-3(6)附表: indexes 1 through 36 on the first key, then the second
                ' key once with index 0.
                For i = 1 To 36                                      '共通対応 修正17
                    Call mae.JIS前("JISY08F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, 887)
                Next                                                 '共通対応 修正17
                Call mae.JIS前("JISY08F42", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Call kou.J07041F更1(0)              '共通対応 修正17
                Call kou.J07041F更2(0)              '共通対応 修正17
                Finally
                kou.Close()
                End Try
            End If
            ' As in every update path, the redirect ends the request, so none of the sections
            ' below run after an update.
            Response.Redirect("J07041F画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' The preparation for 7-4(1)附表 copies the same five values into pt as the 7-3(6)附表
            ' handler before calling the J07041F steps.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ             '共通対応 修正17
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                     '共通対応 修正17
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ                         '共通対応 修正17
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07041FS1(Mn.複保F)              '共通対応 修正17
                pt.J07041FS2(Mn.複保F)              '共通対応 修正17
                pt.J07041FS3(Mn.複保F)              '共通対応 修正17
                pt.J07041FS4(Mn.複保F)              '共通対応 修正17
                pt.J07041FS5()              '共通対応 修正17
                pt.J07041FS6()              '共通対応 修正17
                pt.J07041FS7()              '共通対応 修正17
                pt.J07041FS8()              '共通対応 修正17
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－４（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' 114 and the matching window title distinguish this printout from the non-附表 7-4(1)
            ' form, which uses 115.
            Call PriSelSet(114)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－４（１）附表")
            ' 887 is passed here too, matching the JIS前 calls in the update path.
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)                  '共通対応 修正19
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１）附表", "")
            Call Prs_状況Set()                                      '2015.10.30
        End If
        'CSV
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07041F1", "様式７－４（１）附表", "実様7-4(1)附.csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070401F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' The non-附表 7-4(1) handler makes a single JIS前 call with key JISY0814 and index 0, and also
    ''' passes 887 rather than EdHcd市.
    ''' </summary>
    Protected Sub 様070410_Click(sender As Object, e As EventArgs) Handles 様070410.Click
        Call Prs_処理Ctrl()                                           '処理区分チェック
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            If gLock = 0 Then
                mae.Open()
                Try
                Call mae.JIS前("JISY0814", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)          '共通対応 修正16
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Call kou.J07041更(0)                      '共通対応 修正15
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07041画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(115)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－４（１）")
            ' 887 is again passed to jan.JS印. No pt preparation runs before this print.
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)                '共通対応 修正16
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１）", "")
            Call Prs_状況Set()                                      '2015.10.30
        End If

        'CSV
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07041", "様式７－４（１）", "実様7-4(1).csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070401_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Instead of working on a form, this handler records the options in Mn and passes control to
    ''' JMENU1_K741.aspx. It runs the same Prs_処理Ctrl call first.
    ''' </summary>
    Protected Sub 様07041K_Click(sender As Object, e As EventArgs) Handles 様07041K.Click
        Call Prs_処理Ctrl()                                           '処理区分チェック

        ' 再設F is set to 1 on every click, before the mode is recorded.
        Mn.再設F = 1
        ' Each option is tested separately, and a later match overwrites an earlier one. If
        ' several were checked, 処理F ends as the highest-numbered one, for example 6 over 4. If
        ' none is checked, 処理F keeps whatever value Mn already held.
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
        ' 複保F is rewritten on every click, 1 when 複保 is checked and 0 otherwise. The other
        ' handlers pass this same flag to JIS前, the pt steps, jan.JS印 and CSVFILE_NAME_SET.
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        ' Mn and pm are both stored in session before the redirect, so their values outlive this
        ' request.
        Session("JMENU1") = Mn
        ' gmenu is set to the page being opened and gmenu1 to this menu, and gmenu2 and gmenu3 are
        ' cleared.
        pm.gmenu = "JMENU1_K741.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("JMENU1_K741.aspx")
    End Sub
#End Region

#Region "様式７－４（３）附表"

    ''' <summary>
    ''' The 7-4(3)附表 handler uses the JISY08F41 and JISY08F42 keys with suffix C and passes EdHcd市.
    ''' The 7-4(5) and 7-4(6) 附表 handlers below use suffixes A and B.
    ''' </summary>
    Protected Sub 様070430F_Click(sender As Object, e As EventArgs) Handles 様070430F.Click
        Dim i As Integer = 0                                          '共通対応
        Call Prs_処理Ctrl()                                           '処理区分チェック
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            If gLock = 0 Then

                mae.Open()
                Try
                ' 36 indexed calls on JISY08F41C, then one index-0 call on JISY08F42C.
                For i = 1 To 36                                      '共通対応 修正17
                    Call mae.JIS前("JISY08F41C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, EdHcd市)
                Next                                                 '共通対応 修正17
                Call mae.JIS前("JISY08F42C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Call kou.J07043F更1(0)              '共通対応 修正17
                Call kou.J07043F更2(0)              '共通対応 修正17
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects to the 7-4(3)附表 screen whether or not gLock allowed the update.
            Response.Redirect("J07043F画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' Preparation for 7-4(3)附表 runs the J07043F steps with the same five values copied
            ' into pt.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ             '共通対応 修正17
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                     '共通対応 修正17
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ                         '共通対応 修正17
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07043FS1(Mn.複保F)              '共通対応 修正17
                pt.J07043FS2(Mn.複保F)              '共通対応 修正17
                pt.J07043FS3(Mn.複保F)              '共通対応 修正17
                pt.J07043FS4(Mn.複保F)              '共通対応 修正17
                pt.J07043FS5()              '共通対応 修正17
                pt.J07043FS6()              '共通対応 修正17
                pt.J07043FS7()              '共通対応 修正17
                pt.J07043FS8()              '共通対応 修正17
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－４（３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' This handler passes 128 to PriSelSet. The 7-4(3), 7-4(5) and 7-4(6) handlers
            ' continue from 129 to 132.
            Call PriSelSet(128)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－４（３）附表")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（３）附表", "")
            Call Prs_状況Set()                                      '2015.10.30
        End If
        'CSV
        If 処理5.Checked = True Then
            ' CSV uses id JY07043F1 and runs only if the preparation above succeeded.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07043F1", "様式７－４（３）附表", "実様7-4(3)附.csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070403F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' The non-附表 7-4(3) handler uses key JISY093, which does not follow the JISY08 pattern used
    ''' elsewhere on this page.
    ''' </summary>
    Protected Sub 様070430_Click(sender As Object, e As EventArgs) Handles 様070430.Click
        Call Prs_処理Ctrl()                                           '処理区分チェック
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            If gLock = 0 Then
                mae.Open()
                Try
                Call mae.JIS前("JISY093", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The single update 更(0) runs only after kou has received the three keys.
                Call kou.J07043更(0)                      '共通対応 修正15
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07043画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Then
            ' This print runs without any pt preparation, unlike the 7-4(3)附表 handler.
            Call PriSelSet(129)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－４（３）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（３）", "")
            Call Prs_状況Set()                                      '2015.10.30
        End If
        'CSV
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07043", "様式７－４（３）", "実様7-4(3).csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            ' The PDF name is PDF/J070403_, then the four-digit year of gﾈﾝﾄﾞ, then .pdf.
            Call Window_Open("PDF/J070403_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub


#End Region

#Region "様式７－４（５）附表"

    ''' <summary>
    ''' The 7-4(5)附表 handler uses suffix A on the JISY08F41 and JISY08F42 keys, together with the
    ''' J07045F update and preparation methods.
    ''' </summary>
    Protected Sub 様070450F_Click(sender As Object, e As EventArgs) Handles 様070450F.Click
        Dim i As Integer = 0                                          '共通対応
        Call Prs_処理Ctrl()                                           '処理区分チェック
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            If gLock = 0 Then

                mae.Open()
                Try
                ' Each of indexes 1 to 36 gets one JIS前 call on JISY08F41A before the single call
                ' on JISY08F42A.
                For i = 1 To 36                                      '共通対応 修正17
                    Call mae.JIS前("JISY08F41A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, EdHcd市)
                Next                                                 '共通対応 修正17
                Call mae.JIS前("JISY08F42A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Call kou.J07045F更1(0)              '共通対応 修正17
                Call kou.J07045F更2(0)              '共通対応 修正17
                Finally
                kou.Close()
                End Try
            End If
            ' Reached after the update or when gLock blocks it, and this ends the request.
            Response.Redirect("J07045F画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' The five values are copied into pt before the first J07045F step. The steps read no
            ' values from the handler other than Mn.複保F.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ             '共通対応 修正17
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                     '共通対応 修正17
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ                         '共通対応 修正17
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07045FS1(Mn.複保F)              '共通対応 修正17
                pt.J07045FS2(Mn.複保F)              '共通対応 修正17
                pt.J07045FS3(Mn.複保F)              '共通対応 修正17
                pt.J07045FS4(Mn.複保F)              '共通対応 修正17
                pt.J07045FS5()              '共通対応 修正17
                pt.J07045FS6()              '共通対応 修正17
                pt.J07045FS7()              '共通対応 修正17
                pt.J07045FS8()              '共通対応 修正17
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－４（５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' 130 selects this printout in PriSelSet. The non-附表 7-4(5) handler uses 131.
            Call PriSelSet(130)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－４（５）附表")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（５）附表", "")
            Call Prs_状況Set()                                      '2015.10.30
        End If
        'CSV
        If 処理5.Checked = True Then
            ' CSV id JY07045F1 follows the same naming as the other 附表 handlers: the form code
            ' plus F1.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07045F1", "様式７－４（５）附表", "実様7-4(5)附.csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070405F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' The non-附表 7-4(5) handler makes a single JIS前 call with key JISY0824 and index 0.
    ''' </summary>
    Protected Sub 様070450_Click(sender As Object, e As EventArgs) Handles 様070450.Click
        Call Prs_処理Ctrl()                                           '処理区分チェック
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            If gLock = 0 Then
                mae.Open()
                Try
                Call mae.JIS前("JISY0824", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Call kou.J07045更(0)                      '共通対応 修正15
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07045画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Then
            ' No preparation precedes this print. PriSelSet receives 131.
            Call PriSelSet(131)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－４（５）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（５）", "")
            Call Prs_状況Set()                                      '2015.10.30
        End If
        'CSV
        If 処理5.Checked = True Then
            ' CSV here is likewise not preceded by preparation.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07045", "様式７－４（５）", "実様7-4(5).csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J070405_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

#End Region

#Region "様式７－４（６）附表"
    ''' <summary>
    ''' The 7-4(6)附表 handler uses suffix B on the JISY08F41 and JISY08F42 keys. That suffix differs
    ''' from the JISY08F31B and JISY08F32B keys of the 7-3(6)附表 handler.
    ''' </summary>
    Protected Sub 様070460F_Click(sender As Object, e As EventArgs) Handles 様070460F.Click

        Dim i As Integer = 0                                          '共通対応
        Call Prs_処理Ctrl()                                           '処理区分チェック
        If 処理2.Checked = True Then                               '処理区分が更新の場合
            If gLock = 0 Then

                mae.Open()
                Try
                ' 36 indexed calls on JISY08F41B, then one index-0 call on JISY08F42B, all within
                ' the same open mae.
                For i = 1 To 36                                      '共通対応 修正17
                    Call mae.JIS前("JISY08F41B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, EdHcd市)
                Next                                                 '共通対応 修正17
                Call mae.JIS前("JISY08F42B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 and then 更2 run for 7-4(6)附表, both receiving 0.
                Call kou.J07046F更1(0)              '共通対応 修正17
                Call kou.J07046F更2(0)              '共通対応 修正17
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07046F画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' Preparation for 7-4(6)附表 runs the J07046F steps once for print, CSV or both.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ             '共通対応 修正17
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                     '共通対応 修正17
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ                         '共通対応 修正17
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07046FS1(Mn.複保F)              '共通対応 修正17
                pt.J07046FS2(Mn.複保F)              '共通対応 修正17
                pt.J07046FS3(Mn.複保F)              '共通対応 修正17
                pt.J07046FS4(Mn.複保F)              '共通対応 修正17
                pt.J07046FS5()              '共通対応 修正17
                pt.J07046FS6()              '共通対応 修正17
                pt.J07046FS7()              '共通対応 修正17
                pt.J07046FS8()              '共通対応 修正17
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－４（６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked = True Then
            ' 132 is the highest print number passed to PriSelSet on this page.
            Call PriSelSet(132)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－４（６）附表")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（６）附表", "")
            Call Prs_状況Set()                                      '2015.10.30
        End If
        'CSV
        If 処理5.Checked = True Then
            ' CSV id JY07046F1 and file name 実様7-4(6)附.csv, reached only after the preparation
            ' succeeded.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07046F1", "様式７－４（６）附表", "実様7-4(6)附.csv")    '共通対応
        End If
        If 処理6.Checked = True Then
            ' Opens PDF/J070406F_, then the four-digit year of gﾈﾝﾄﾞ, then .pdf. This section is
            ' independent of the print and CSV sections above.
            Call Window_Open("PDF/J070406F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

#End Region

End Class
