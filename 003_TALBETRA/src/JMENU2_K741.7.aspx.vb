' Drives a menu page for one group of report forms, where each form button acts on whichever
' processing option is checked. Option 2 runs a preparatory step and an update for the form, then
' redirects to its edit screen. Option 4 opens a print popup, writes a log entry and refreshes the
' status. Option 5 fills hidden fields that a later Button3 postback turns into CSV output, and
' option 6 opens a formula PDF for the year in gﾈﾝﾄﾞ. Page-level g-prefixed values and Mn carry
' the year, codes and flags into every call.
Imports TALBETRA.ClsCommon
Partial Public Class JMENU2_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Plain form "7418". 様070419_Click and 様07041A_Click repeat this pattern with their own code,
    ''' print selection number, captions and file names.
    ''' </summary>
    Protected Sub 様070418_Click(sender As Object, e As EventArgs) Handles 様070418.Click

        Prs_処理Ctrl("7418")

        If 処理2.Checked = True Then
            ' The preparation and update run only when gLock is zero. The redirect below happens
            ' either way, so with a nonzero gLock the user simply reaches the edit screen.
            If gLock = 0 Then
                '前処理
                mae.Open()
                ' An exception from JIS前07 propagates only after Finally closes mae, so the update
                ' below never runs in that case.
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7418", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '平成２０年度確定更新
                kou.Open()
                Try
                ' kou gets the year and codes as properties rather than arguments, so these
                ' assignments must come before the update call.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7418")
                Finally
                kou.Close()
                End Try
            End If

            ' Response.Redirect ends the response, so the print, CSV and PDF branches below do not
            ' run in a postback that takes this branch.
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked Then
            '印刷

            PriSelSet(229)
            ' The popup script runs only once the page reaches the browser, after JS印 below has
            ' already run on the server.
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－８）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－８）", "")

            '状況
            Prs_状況Set()
        End If

        '様式ﾌｧｲﾙ作成
        If 処理5.Checked = True Then
            ' This only fills hidden fields and sets 処理 to "出力処理". The CSV itself is produced when
            ' the client posts back through Button3.
            CSVFILE_NAME_SET(Mn.複保F, "JY070418", "様式７－４（１－８）", "実様7-4(1-8).csv")
        End If

        If 処理6.Checked = True Then
            ' gﾈﾝﾄﾞ is formatted as a four-digit year, so a date in 2021 opens
            ' PDF/J0704011_2021.pdf.
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 附表 variant of "7419". Preparation runs once per index, the update is split into two calls,
    ''' and print or CSV first needs the pt sequence.
    ''' </summary>
    Protected Sub 様070419F_Click(sender As Object, e As EventArgs) Handles 様070419F.Click
        Dim i As Integer = 0
        Prs_処理Ctrl("7419")
        If 処理2.Checked = True Then
            If gLock = 0 Then

                '前処理
                mae.Open()
                Try
                ' JISY08KF741 is prepared for each index from 1 through 36, then JISY08KF742 once
                ' with index 0, all within one Open/Close of mae.
                For i = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7419", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7419", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '平成２０年度確定更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7419")
                kou.J070411F更2(0, "7419")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If


        ' The pt preparation is shared by print and CSV, so it runs once when either option is
        ' checked, before both branches.
        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()
            ' pt takes its codes, month, year and gdiv as properties, so they are set after Open
            ' and before the FS calls.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' FS1 through FS4 take Mn.複保F plus the code, while FS5 through FS8 take only the
                ' code. They run in this order, and the first one to throw skips the rest.
                pt.J070411FS1(Mn.複保F, "7419")
                pt.J070411FS2(Mn.複保F, "7419")
                pt.J070411FS3(Mn.複保F, "7419")
                pt.J070411FS4(Mn.複保F, "7419")
                pt.J070411FS5("7419")
                pt.J070411FS6("7419")
                pt.J070411FS7("7419")
                pt.J070411FS8("7419")

            Catch ex As Exception
                ' A failure is shown as an alert, and Exit Sub skips print and CSV. Finally still
                ' closes pt.
                JMsgBox("準備処理　様式７－４（１－９）附表", ex.Message)
                Exit Sub

            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked = True Then
            PriSelSet(230)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－９）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－９）附表", "")

            '状況
            Prs_状況Set()

        End If

        If 処理5.Checked = True Then

            '様式ﾌｧｲﾙ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070419F1", "様式７－４（１－９）附表", "実様7-4(1-9)附.csv")

        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain form "7419", with the same steps as 様070418_Click.
    ''' </summary>
    Protected Sub 様070419_Click(sender As Object, e As EventArgs) Handles 様070419.Click

        Prs_処理Ctrl("7419")
        If 処理2.Checked = True Then

            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7419", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '平成２０年度確定更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7419")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked = True Then
            '印刷
            PriSelSet(231)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－９）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－９）", "")

            '状況
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            '様式ﾌｧｲﾙ作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070419", "様式７－４（１－９）", "実様7-4(1-9).csv")

        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 附表 variant of "741A", with the same steps as 様070419F_Click.
    ''' </summary>
    Protected Sub 様07041AF_Click(sender As Object, e As EventArgs) Handles 様07041AF.Click

        Dim i As Integer = 0
        Prs_処理Ctrl("741A")
        If 処理2.Checked = True Then
            If gLock = 0 Then

                '前処理
                mae.Open()
                Try
                For i = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "741A", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "741A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '平成２０年度確定更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "741A")
                kou.J070411F更2(0, "741A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If


        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                pt.J070411FS1(Mn.複保F, "741A")
                pt.J070411FS2(Mn.複保F, "741A")
                pt.J070411FS3(Mn.複保F, "741A")
                pt.J070411FS4(Mn.複保F, "741A")
                pt.J070411FS5("741A")
                pt.J070411FS6("741A")
                pt.J070411FS7("741A")
                pt.J070411FS8("741A")

            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１－１０）附表", ex.Message)
                Exit Sub

            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked = True Then

            PriSelSet(249)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－１０）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－１０）附表", "")

            '状況
            Prs_状況Set()

        End If

        '様式ﾌｧｲﾙ作成
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07041AF1", "様式７－４（１－１０）附表", "実様7-4(1-10)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain form "741A", with the same steps as 様070418_Click.
    ''' </summary>
    Protected Sub 様07041A_Click(sender As Object, e As EventArgs) Handles 様07041A.Click

        Prs_処理Ctrl("741A")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "741A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '平成２０年度確定更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "741A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked = True Then

            PriSelSet(250)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－１０）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－１０）", "")

            '状況
            Prs_状況Set()

        End If

        '様式ﾌｧｲﾙ作成
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07041A", "様式７－４（１－１０）", "実様7-4(1-10).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        ' The help file follows the same year pattern, for example PDF/HELP_KJ1_2021.pdf.
        Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub

    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        Prs_処理Ctrl("")
        ' The return pages are stored in pm, which is passed on through Session("Param"). gmenu2
        ' and gmenu3 are emptied so no earlier value is carried over.
        pm.gmenu = "JMENU2_K741.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""

        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")
    End Sub

    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Prs_処理Ctrl("")
        pm.gmenu = "JMENU2_K741.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""

        Session("Param") = pm
        ' As in 終了_Click, Mn.再設F is set to 1 and Mn is stored in Session("JMENU2") before leaving
        ' the page.
        Mn.再設F = 1
        Session("JMENU2") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub

    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        Dim wStr As Boolean = 複保.Checked

        Prs_処理Ctrl("")

        If 処理4.Checked = True Then
            ' When SelStatus returns True, print selection 999 is used and logged as 印刷処理（選択）.
            ' Otherwise selection 0 is used and logged as 印刷処理（一括）.
            If SelStatus() = True Then
                '選択
                PriSelSet(999)

                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")

            Else
                '一括
                PriSelSet(0)

                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")

            End If


            Window_Open("JPRINT.aspx?P=J", "一括印刷")
            ' Unlike the per-form handlers, this call passes the literal 1 where they pass StHcd組.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            '状況
            Prs_状況Set()

        End If

    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        Mn.再設F = 1

        ' These checks run in order and each one overwrites 処理F, so if several options were
        ' checked the highest number wins. If none is checked, 処理F keeps its earlier value.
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

        ' An empty gmenu1 falls back to JMENU2.aspx.
        If gmenu1 = "" Then
            Response.Redirect("JMENU2.aspx")
        Else
            Response.Redirect(gmenu1)
        End If

    End Sub

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Every call registers under the same type and the empty key, so only the first popup
        ' registered in a postback is emitted. pTitle becomes the window name, so the same title
        ' reuses one browser window.
        ScriptManager.RegisterStartupScript(Me, Me.GetType, "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)

    End Sub

    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' CR, LF and both kinds of quote are stripped so pMsg2 fits inside the single-quoted
        ' JavaScript literal. pMsg1 goes in unchanged and also serves as the key, so alerts with
        ' different captions can coexist.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ScriptManager.RegisterStartupScript(Me, Me.GetType, pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub

    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)

        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        ' This ClientScript overload adds no script tags, so they are written here. The fixed key
        ' "Mess1" means a second call in the same postback is ignored.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub


    '***********************************************
    'csvﾌｧｲﾙ作成処理
    '***********************************************
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, _
                                 ByVal SET表識別 As String, _
                                 ByVal 様式名 As String, _
                                 ByVal ファイル名 As String) As Boolean
        Dim MC As New OdbcDbIf
        Dim strTmp As String = ""
        Dim wStr As String = ""

        ' The result is assigned only False, so it is False on every path. The callers ignore it.
        CSVFILE_NAME_SET = False
        Dim Capasity As Boolean

        '利用者情報をセット
        userid.Value = guserid
        menu.Value = gmenu

        '年度をセット
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")

        '都道府県コード,保険者コードをセット
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

        '保険者名をセット
        HNM_SV.Value = cm.Refer(
            "保険者マスタ",
            "HNM",
            "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND " &
            "HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
            ""
        )

        ' 処理 is set last, and that assignment is what arms Button3_Click. If an earlier assignment
        ' throws, the message goes to MSG_STR with MSG_KBN "1" and 処理 keeps its previous value.
        Try
            Capasity = True
            wStr = 様式名
            strTmp = ファイル名
            様式.Value = SET表識別

            CSV.Value = strTmp
            様式名称.Value = wStr
            処理.Value = "出力処理"

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"

            CSVFILE_NAME_SET = False

        Finally

        End Try

    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The value of 処理 selects a phase: "ダウンロード" streams the file named in DWNAME/DWPATH,
        ' "出力処理" runs the CSV output, and any other value is just cleared.
        If 処理.Value = "ダウンロード" Then

            処理.Value = ""
            Dim strFileName As String = DWNAME.Value
            Dim strFilePath As String = DWPATH.Value

            Try
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The file is sent only if its path equals Session("JMENU2_K741_DWPATH"). A
                ' different path or a missing session entry exits Try without sending anything.
                If Not String.Equals(strFilePath, CType(Session.Item("JMENU2_K741_DWPATH"), String)) Then Exit Try

                Dim objResponse As Web.HttpResponse = Web.HttpContext.Current.Response

                objResponse.Clear()

                objResponse.Buffer = True

                objResponse.ContentType = "application/octet-stream"

                ' The response encoding is Shift_JIS and the file name is URL-encoded for the
                ' header. TransmitFile sends the file bytes unchanged.
                objResponse.ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")

                objResponse.AddHeader("content-disposition", "attachment; filename=" & System.Web.HttpUtility.UrlEncode(strFileName))

                objResponse.TransmitFile(strFilePath)

                objResponse.Flush()

                ' This stops the page's own markup from being appended after the file.
                objResponse.SuppressContent = True

            Catch ex As Exception
                ' On error the partial response and headers are dropped and UTF-8 is restored, so
                ' the page with the alert renders normally.
                Response.Clear()
                Response.ClearHeaders()
                Response.ContentEncoding = System.Text.Encoding.UTF8
                JMsgBox("ダウンロード", ex.Message)

            End Try

        End If


        ' The download branch has already emptied 処理, so at most one branch runs per postback.
        If 処理.Value = "出力処理" Then

            処理.Value = ""

            ' The form name comes from the hidden field filled by CSVFILE_NAME_SET on the earlier
            ' postback.
            Call CSV出力処理(Mn.複保F, 様式名称.Value)

            実行中.Hide()

            Exit Sub
        End If

        処理.Value = ""
        Exit Sub


    End Sub


End Class
