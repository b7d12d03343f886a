' Handles the form-selection menu for the report codes 7118, 7119 and 711A, each with a plain
' button and an F button. Every form handler first passes its code to Prs_処理Ctrl. It then acts on
' whichever of 処理2, 処理4, 処理5 and 処理6 are checked. 処理2 runs the mae JIS前07 passes and the kou
' update, then redirects to an edit page. 処理4 prints through a JPRINT popup, 処理5 fills hidden
' fields for CSV output, and 処理6 opens a formula PDF for the year. All handlers share gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and Mn.複保F, and CSV output spans two postbacks that are linked by
' the 処理 hidden value.
Imports System.Web.Optimization
Imports System.IO
Imports System.Web.UI

Partial Public Class JMENU2_K711
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Response.Redirect ends the request, so when 処理2 is checked the print, CSV and PDF branches
    ''' below never run; they only run when 処理2 is not checked.
    ''' </summary>
    Protected Sub 様070118_Click(sender As Object, e As EventArgs) Handles 様070118.Click
        Call Prs_処理Ctrl("7118")   '処理画面制御
        If 処理2.Checked = True Then    '前処理
            ' When gLock is nonzero the preparation and update are skipped, but the redirect below
            ' still happens.
            If gLock = 0 Then
                '前処理
                mae.Open()
                ' mae is opened before the Try so the Finally closes it even when JIS前07 throws;
                ' there is no Catch, so the exception leaves the handler and the redirect is not
                ' reached.
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7118", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                ' kou receives the same three g values that were passed to mae before J070112更
                ' runs, and the Finally closes it in the same way.
                kou.Open() '画面更新
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7118")
                Finally
                kou.Close()
                End Try
            End If
            '画面遷移
            Response.Redirect("J070112画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Then
            ' Each form handler passes its own number to PriSelSet (196 here, then 197, 198, 238
            ' and 239 in the others) before the JPRINT popup opens; the print is then logged and
            ' Prs_状況Set is called.
            Call PriSelSet(196)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－８）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－８）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' Only fills hidden fields and sets 処理 to 出力処理; the CSV itself is produced by
            ' Button3_Click on a later postback.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070118", "様式７－１（１－８）", "実様7-1(1-8).csv")
        End If
        If 処理6.Checked = True Then
            ' The four-digit year of gﾈﾝﾄﾞ completes the file name, giving J0701012_ plus that
            ' year plus .pdf; the F handlers use the J0701012F_ prefix instead.
            Call Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")  'H30 ADD 
        End If

    End Sub

    Protected Sub 様070119F_Click(sender As Object, e As EventArgs) Handles 様070119F.Click
        Dim s As Integer = 0
        Call Prs_処理Ctrl("7119")   '処理画面制御
        If 処理2.Checked = True Then    '前処理
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' The F forms run JIS前07 with JISY08KF711 once for each index from 1 to 60, which
                ' is 60 calls, then once with JISY08KF712 and index 0, all within a single
                ' Open/Close of mae.
                For s = 1 To 60
                    Call mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7119", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7119", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open() '画面更新
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The F variants call two update steps in order, J070112F更1 then J070112F更2, and
                ' redirect to J070112F画.aspx rather than J070112画.aspx.
                kou.J070112F更1(0, "7119")
                kou.J070112F更2(0, "7119")
                Finally
                kou.Close()
                End Try

            End If
            '画面遷移
            Response.Redirect("J070112F画.aspx")
        End If


        ' Print and CSV share this preparation: pt receives the g values, including gﾈﾝｹﾞﾂ and
        ' gdiv, then J070112FS1 to FS8 run in order, and only the first four also take Mn.複保F.
        If 処理4.Checked = True Or 処理5.Checked = True Then   '準備処理
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                Call pt.J070112FS1(Mn.複保F, "7119")
                Call pt.J070112FS2(Mn.複保F, "7119")
                Call pt.J070112FS3(Mn.複保F, "7119")
                Call pt.J070112FS4(Mn.複保F, "7119")
                Call pt.J070112FS5("7119")
                Call pt.J070112FS6("7119")
                Call pt.J070112FS7("7119")
                Call pt.J070112FS8("7119")
            Catch ex As Exception
                ' A failure in any of the eight steps shows an alert titled with the form and
                ' leaves the handler, so neither printing nor CSV setup runs; the Finally still
                ' closes pt first.
                JMsgBox("準備処理　様式７－１（１－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(197)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－９）附表印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－９）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070119F1", "様式７－１（１－９）附表", "実様7-1(1-9)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")  'H30 ADD 
        End If

    End Sub

    Protected Sub 様070119_Click(sender As Object, e As EventArgs) Handles 様070119.Click
        ' Same flow as 様070118_Click, with code 7119 and print number 198.
        Call Prs_処理Ctrl("7119")   '処理画面制御
        If 処理2.Checked = True Then    '前処理
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7119", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open() '画面更新
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7119")
                Finally
                kou.Close()
                End Try
            End If
            '画面遷移
            Response.Redirect("J070112画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(198)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－９）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－９）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070119", "様式７－１（１－９）", "実様7-1(1-9).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")  'H30 ADD 
        End If

    End Sub

    Protected Sub 様07011AF_Click(sender As Object, e As EventArgs) Handles 様07011AF.Click
        Dim s As Integer = 0
        ' Mirrors 様070119F_Click step for step, with code 711A, print number 238 and the (１－１０)
        ' titles and CSV names.
        Call Prs_処理Ctrl("711A")   '処理画面制御
        If 処理2.Checked = True Then    '前処理
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                For s = 1 To 60
                    Call mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "711A", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "711A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open() '画面更新
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "711A")
                kou.J070112F更2(0, "711A")
                Finally
                kou.Close()
                End Try

            End If
            '画面遷移
            Response.Redirect("J070112F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked Then   '準備処理
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                Call pt.J070112FS1(Mn.複保F, "711A")
                Call pt.J070112FS2(Mn.複保F, "711A")
                Call pt.J070112FS3(Mn.複保F, "711A")
                Call pt.J070112FS4(Mn.複保F, "711A")
                Call pt.J070112FS5("711A")
                Call pt.J070112FS6("711A")
                Call pt.J070112FS7("711A")
                Call pt.J070112FS8("711A")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－１（１－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(238)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－１０）附表印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－１０）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07011AF1", "様式７－１（１－１０）附表", "実様7-1(1-10)附.csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0701012F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")  'H30 ADD 
        End If
    End Sub

    Protected Sub 様07011A_Click(sender As Object, e As EventArgs) Handles 様07011A.Click
        ' Mirrors 様070118_Click, with code 711A, print number 239 and the (１－１０) titles and CSV
        ' names.
        Call Prs_処理Ctrl("711A")   '処理画面制御
        If 処理2.Checked = True Then    '前処理
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "711A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open() '画面更新
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "711A")
                Finally
                kou.Close()
                End Try
            End If
            '画面遷移
            Response.Redirect("J070112画.aspx")
        End If
        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(239)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－１（１－１０）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－１０）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07011A", "様式７－１（１－１０）", "実様7-1(1-10).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0701012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")  'H30 ADD 
        End If

    End Sub

    '【様式選択】メニュー項目
    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        ' The help PDF name follows the year of gﾈﾝﾄﾞ in the same way, as HELP_KJ1_ plus that year
        ' plus .pdf.
        Call Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub

    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        ' The non-form buttons pass an empty code to Prs_処理Ctrl.
        Call Prs_処理Ctrl("")
        'パラメータ設定
        pm.gmenu = "JMENU2_K711.aspx" '自画面
        pm.gmenu1 = "JMENU2.aspx" 'メニュー選択
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        ' パラメータ渡し
        Session("Param") = pm
        ' pm has to be stored in Session before this call, because Redirect ends the current
        ' request.
        Response.Redirect("附表設定J.aspx")
    End Sub

    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Call Prs_処理Ctrl("")
        'パラメータ設定
        pm.gmenu = "JMENU2_K711.aspx" '自画面
        pm.gmenu1 = "JMENU2.aspx" 'メニュー選択
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        ' パラメータ渡し
        Session("Param") = pm
        ' Unlike 事業名設定, this also sets Mn.再設F to 1 and saves Mn under Session JMENU2, the same
        ' flag and key that 終了_Click writes.
        Mn.再設F = 1
        Session("JMENU2") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub

    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        Dim FU As Integer
        FU = 複保.Checked
        Call Prs_処理Ctrl("")
        '印刷処理
        If 処理4.Checked = True Then
            ' When SelStatus returns true, the print covers the selection (PriSelSet 999, logged
            ' as 選択); otherwise PriSelSet(0) is used and the log text is 一括.
            If SelStatus() Then                   ' 選択あり
                Call PriSelSet(999)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else                                  ' 選択なし
                Call PriSelSet(0)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If
            Call Window_Open("JPRINT.aspx?P=J", "一括印刷")
            ' Passes the literal 1 in the position where the form handlers pass StHcd組.
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call Prs_状況Set()
        End If
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' Records the page state in Mn before leaving. 処理F takes the number of the checked 処理
        ' control, and if several are checked the highest one wins because each later If
        ' overwrites it. If none is checked, 処理F keeps its previous value.
        Mn.再設F = 1
        If 処理1.Checked Then
            Mn.処理F = 1
        End If
        If 処理2.Checked Then
            Mn.処理F = 2
        End If
        If 処理3.Checked Then
            Mn.処理F = 3
        End If
        If 処理4.Checked Then
            Mn.処理F = 4
        End If
        If 処理5.Checked Then
            Mn.処理F = 5
        End If
        If 処理6.Checked Then
            Mn.処理F = 6
        End If

        ' 複保F is always rewritten: 1 when 複保 is checked and 0 otherwise.
        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        Session("JMENU2") = Mn
        ' An empty gmenu1 falls back to JMENU2.aspx.
        If gmenu1 = "" Then
            Response.Redirect("JMENU2.aspx")
        Else
            Response.Redirect(gmenu1)
        End If
    End Sub

#Region "Window_Open"
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' Every call registers under the same type and the empty key, and ASP.NET keeps only the
        ' first script for a given type and key, so at most one window.open is emitted per
        ' request; pTitle becomes the window name.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes," &
                                            "width=900,height=750');", True)

    End Sub
#End Region
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' CR, LF and both quote characters are removed so the message stays inside the
        ' single-quoted JavaScript literal; the \n is written literally and becomes a line break
        ' inside alert.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' pMsg1 also serves as the script key, so two alerts with the same title in one request
        ' produce only one alert.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)

    End Sub
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' Uses the fixed key Mess1 and writes its own script tags; RegisterClientScriptBlock
        ' places the block near the top of the form rather than with the startup scripts.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & (pMsg1 & "\n" & pMsg2) & "'); </script>")
    End Sub
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        Dim DB As New OdbcDbIf
        Dim r As Boolean
        Dim ret As Boolean = False
        Dim file As String = ""
        Dim name As String = ""
        r = False
        ' Copies the user, the menu, the year as yyyy/MM/dd, both codes and the value cm.Refer
        ' returns for 保険者マスタ HNM into hidden fields, so they post back with the CSV request.
        userid.Value = guserid
        menu.Value = gmenu
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try

            ' 様式 receives SET表識別, CSV the download file name and 様式名称 the display name, and 処理 is
            ' set to 出力処理, which is the value Button3_Click checks for.
            ret = True
            name = 様式名
            file = ファイル名
            様式.Value = SET表識別
            CSV.Value = file

            様式名称.Value = name
            処理.Value = "出力処理"

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            r = False
        Finally

        End Try
        Return r
    End Function
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The 処理 hidden value selects the action: ダウンロード streams a file, 出力処理 runs CSV output, and
        ' any other value is just cleared.
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim fileName As String = DWNAME.Value
            Dim filePath As String = DWPATH.Value

            Try
                ' The download fields are cleared before sending so a repeated postback has
                ' nothing to send. The posted path must equal the one stored in Session under
                ' JMENU2_K711_DWPATH; otherwise Exit Try skips the download.
                DWNAME.Value = ""
                DWPATH.Value = ""
                If Not String.Equals(filePath, CType(Session.Item("JMENU2_K711_DWPATH"), String)) Then Exit Try
                Dim res As System.Web.HttpResponse = System.Web.HttpContext.Current.Response
                res.Clear()
                res.Buffer = True

                res.ContentType = "application/octet-stream"

                res.ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                ' ファイル名は UTF-8 で URL エンコード
                res.AddHeader("content-disposition", "attachment; filename=" & System.Web.HttpUtility.UrlEncode(fileName))

                ' TransmitFile writes the file straight to the output, and setting SuppressContent
                ' after Flush keeps the page's own markup from being appended to the download.
                res.TransmitFile(filePath)
                res.Flush()
                res.SuppressContent = True

            Catch ex As Exception
                ' On failure the headers are cleared and the encoding is reset to UTF-8, so the
                ' page renders normally and shows the error as an alert.
                Response.ClearHeaders()
                Response.ContentEncoding = System.Text.Encoding.UTF8
                JMsgBox("ダウンロード", ex.Message)
            End Try

        End If

        ' After a download 処理 is already empty at this point, so this falls through to the Else.
        If 処理.Value = "出力処理" Then
            処理.Value = ""

            ' 様式名称 still holds the name set by CSVFILE_NAME_SET in the earlier postback, and 実行中
            ' is hidden once CSV出力処理 returns.
            Call CSV出力処理(Mn.複保F, 様式名称.Value)
            Me.実行中.Hide()
        Else
            処理.Value = ""
        End If
    End Sub

End Class
