' Runs the menu buttons for a series of report forms, one Click handler per form, and branches on
' which 処理 option is checked. Every handler first calls Prs_処理Ctrl. Option 2 rebuilds the form's
' data through mae and kou when gLock is 0, then redirects to that form's edit page. Option 4
' starts printing through PriSelSet, a JPRINT.aspx window, jan.JS印 and a log entry; option 5 hands
' a CSV key and file name to CSVFILE_NAME_SET; option 6 opens a per-year PDF. Only 様0600B0 also
' handles option 1, a recompute that ends with a completion message. All handlers read the shared
' page values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gLock, EdHcd市, StHcd組 and Mn.複保F.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '表示順ファイル項目

    Protected Sub 様060030_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様060030.Click
        ' Prs_処理Ctrl is called before any option is read, as in every handler in this class, so
        ' whatever it sets up is in place for each branch below.
        Prs_処理Ctrl()
        ' The gLock test guards only the rebuild and not the redirect: when gLock is nonzero the
        ' user still goes to J06003画.aspx, and the stored data is left as it is.
        If 処理2.Checked = True Then
            If gLock = 0 Then
                ' Try/Finally closes mae even when a JIS前 call throws. The exception still
                ' propagates, so the kou steps and the redirect are skipped. In this handler and
                ' in 様060040 the two JIS前 calls differ only in the fifth argument: 2 here and 3
                ' there.
                mae.Open()
                Try
                '管理用族コピー（当年度⇒年度先頭）
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, 1, EdHcd市)
                mae.JIS前("JISY07002", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, 1, EdHcd市)
                Finally
                ' mae is closed before kou is opened, so the two are never open at once in this
                ' branch.
                mae.Close()
                End Try
                ' The kou steps below receive only 0 or no argument, so the year and the two
                ' numbers reach kou only through these three assignments. Set them before the
                ' first step runs.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

                ' The step order is fixed. Two CL steps come first. Groups 1 to 4 each run their
                ' x1 step, then J06003更ST, then x2 and x3. Group 5 runs 51 and 52 with no ST step.
                ' Keep ST directly after each x1 step when reordering or adding groups.
                kou.J06003更CL1(0)
                kou.J06003更CL2(0)
                kou.J06003更11(0)
                kou.J06003更ST()
                kou.J06003更12(0)
                kou.J06003更13(0)
                kou.J06003更21(0)
                kou.J06003更ST()
                kou.J06003更22(0)
                kou.J06003更23(0)
                kou.J06003更31(0)
                kou.J06003更ST()
                kou.J06003更32(0)
                kou.J06003更33(0)
                kou.J06003更41(0)
                kou.J06003更ST()
                kou.J06003更42(0)
                kou.J06003更43(0)
                kou.J06003更51(0)
                kou.J06003更52(0)
                Finally
                ' kou is closed in Finally for the same reason as mae. If a step fails, the steps
                ' after it do not run, and whatever the earlier steps did is left as it is.
                kou.Close()
                End Try
            End If
            ' Response.Redirect with a single argument ends the response, so in a request that
            ' takes this branch the option 4, 5 and 6 blocks below are never reached.
            Response.Redirect("J06003画.aspx")
        End If
        If 処理4.Checked = True Then
            ' The value passed to PriSelSet differs in each handler. It is 150 here and goes up by
            ' one per handler, ending at 158 in 様060111Z.
            PriSelSet(150)
            ' The query string P=J is the same for every form; only the window title names the
            ' form.
            Window_Open("JPRINT.aspx?P=J", "様式６（３）")
            ' The last two arguments repeat the pair used by this handler's JIS前 calls: 1 and
            ' EdHcd市 for the 様式６ forms, and StHcd組 and 887 for the ６－１ forms.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) 'メニュー表示順(複数) 市
            ' gﾈﾝﾄﾞ is passed in two positions, and the log text repeats the form name used in the
            ' window title above.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（３）", "")
            ' Prs_状況Set runs only after the print request and the log entry have been issued.
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The key "JY06003" and the file name "実様6(3).csv" belong to this form. Mn.複保F is
            ' passed through as it is.
            CSVFILE_NAME_SET(Mn.複保F, "JY06003", "様式６（３）", "実様6(3).csv")
        End If
        If 処理6.Checked = True Then
            ' The file name takes the four-digit year of gﾈﾝﾄﾞ, so year NNNN opens
            ' PDF/J060003_NNNN.pdf, one file per year.
            Window_Open("PDF/J060003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Follows the 様060030 pattern for the ６（４） form, with 3 instead of 2 as the fifth JIS前
    ''' argument and 151 as the print value.
    ''' </summary>
    Protected Sub 様060040_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様060040.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '管理用族コピー（当年度⇒年度先頭）
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, 1, EdHcd市)
                mae.JIS前("JISY07002", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' This sequence has no group 1 or group 4. After the CL steps it runs groups 2, 3
                ' and 5, still with J06004更ST right after each x1 step.
                kou.J06004更CL1(0)
                kou.J06004更CL2(0)
                kou.J06004更21(0)
                kou.J06004更ST()
                kou.J06004更22(0)
                kou.J06004更23(0)
                kou.J06004更31(0)
                kou.J06004更ST()
                kou.J06004更32(0)
                kou.J06004更33(0)
                kou.J06004更51(0)
                kou.J06004更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect runs whether or not gLock allowed the rebuild.
            Response.Redirect("J06004画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(151)
            Window_Open("JPRINT.aspx?P=J", "様式６（４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) 'メニュー表示順(複数) 市
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（４）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06004", "様式６（４）", "実様6(4).csv")
        End If
        If 処理6.Checked = True Then
            ' For year NNNN this opens PDF/J060004_NNNN.pdf.
            Window_Open("PDF/J060004_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様060050_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様060050.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '管理用族コピー（当年度⇒年度先頭）
                mae.JIS前("JISY07001A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                mae.JIS前("JISY07002A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Same step layout as 様060030, using the J06005 family and groups 1 to 5.
                kou.J06005更CL1(0)
                kou.J06005更CL2(0)
                kou.J06005更11(0)
                kou.J06005更ST()
                kou.J06005更12(0)
                kou.J06005更13(0)
                kou.J06005更21(0)
                kou.J06005更ST()
                kou.J06005更22(0)
                kou.J06005更23(0)
                kou.J06005更31(0)
                kou.J06005更ST()
                kou.J06005更32(0)
                kou.J06005更33(0)
                kou.J06005更41(0)
                kou.J06005更ST()
                kou.J06005更42(0)
                kou.J06005更43(0)
                kou.J06005更51(0)
                kou.J06005更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06005画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(152)
            Window_Open("JPRINT.aspx?P=J", "様式６（５）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) 'メニュー表示順(複数) 市
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（５）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' CSV key JY06005 and file 実様6(5).csv are passed for this form.
            CSVFILE_NAME_SET(Mn.複保F, "JY06005", "様式６（５）", "実様6(5).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J060005_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様060060_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様060060.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '管理用族コピー（当年度⇒年度先頭）
                mae.JIS前("JISY07001B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                mae.JIS前("JISY07002B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Same layout as 様060050, using the J06006 family.
                kou.J06006更CL1(0)
                kou.J06006更CL2(0)
                kou.J06006更11(0)
                kou.J06006更ST()
                kou.J06006更12(0)
                kou.J06006更13(0)
                kou.J06006更21(0)
                kou.J06006更ST()
                kou.J06006更22(0)
                kou.J06006更23(0)
                kou.J06006更31(0)
                kou.J06006更ST()
                kou.J06006更32(0)
                kou.J06006更33(0)
                kou.J06006更41(0)
                kou.J06006更ST()
                kou.J06006更42(0)
                kou.J06006更43(0)
                kou.J06006更51(0)
                kou.J06006更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06006画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(153)
            Window_Open("JPRINT.aspx?P=J", "様式６（６）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) 'メニュー表示順(複数) 市
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６（６）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06006", "様式６（６）", "実様6(6).csv")
        End If
        If 処理6.Checked = True Then
            ' For year NNNN this opens PDF/J060006_NNNN.pdf.
            Window_Open("PDF/J060006_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' This is the only handler that reads option 1. That branch does not redirect, so if option 2
    ''' is also checked in the same request, its block runs afterwards and ends the response.
    ''' </summary>
    Protected Sub 様0600B0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様0600B0.Click
        Prs_処理Ctrl()
        ' Option 1 works in this order: a JIS前 copy with JISY07001C, then ten.J0600B転, then
        ' kou.J0600B更, then jan.JS画, the log entry, Prs_有無Set, Prs_状況Set and finally the message.
        If 処理1.Checked = True Then
            mae.Open()
            Try
            '管理用族コピー（当年度⇒年度先頭）
            mae.JIS前("JISY07001C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
            Finally
            mae.Close()
            End Try
            ten.Open()
            ' The three key values are copied to ten before J0600B転, just as they are for kou.
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ten.J0600B転(Mn.複保F)
            ten.Close()
            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Option 1 passes Mn.複保F to J0600B更, while the option 2 branch below passes 0.
            kou.J0600B更(Mn.複保F)
            Finally
            kou.Close()
            End Try
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　様式６－Ｂ", "")
            Prs_有無Set()
            Prs_状況Set()
            ' The message appears only after every step above has returned. An exception from any
            ' step skips the log entry and the message.
            JMsgBox("様式第６－Ｂ", "データ集計処理が終了しました。")
        End If
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Option 2 repeats only the JISY07001C copy and runs J0600B更 with 0, without the
                ' J0600B転 step.
                mae.JIS前("JISY07001C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0600B更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0600B画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(154)
            Window_Open("JPRINT.aspx?P=J", "様式６－Ｂ")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市) 'メニュー表示順(複数) 市
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－Ｂ", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV key here is JY060B, not the five-digit pattern the other handlers use.
            CSVFILE_NAME_SET(Mn.複保F, "JY060B", "様式６－Ｂ", "実様6-B.csv")
        End If
        If 処理6.Checked = True Then
            ' For year NNNN this opens PDF/J06000B_NNNN.pdf.
            Window_Open("PDF/J06000B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様060110_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様060110.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '管理用族コピー（当年度⇒年度先頭）
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The J06011 sequence interleaves Z steps. J06011Z更21 runs between J06011更21 and
                ' the ST step. After J06011更23, a Z block runs CL1, 22, 23, 51, 24 and 25, in that
                ' order, before group 3 resumes.
                kou.J06011更CL1(0)
                kou.J06011更CL2(0)
                kou.J06011更11(0)
                kou.J06011更ST()
                kou.J06011更12(0)
                kou.J06011更13(0)
                kou.J06011更21(0)
                kou.J06011Z更21(0)
                kou.J06011更ST()
                kou.J06011更22(0)
                kou.J06011更23(0)
                kou.J06011Z更CL1(0)
                kou.J06011Z更22(0)
                kou.J06011Z更23(0)
                kou.J06011Z更51(0)
                kou.J06011Z更24(0)
                kou.J06011Z更25(0)
                kou.J06011更31(0)
                kou.J06011更ST()
                kou.J06011更32(0)
                kou.J06011更33(0)
                kou.J06011更41(0)
                kou.J06011更ST()
                kou.J06011更42(0)
                kou.J06011更43(0)
                kou.J06011更51(0)
                kou.J06011更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects even when gLock skipped the rebuild.
            Response.Redirect("J06011画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(155)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１）")
            ' Uses StHcd組 and 887, matching this handler's JIS前 calls, instead of 1 and EdHcd市.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) 'メニュー表示順(複数) 組
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY06011", "様式６－１（１）", "実様6-1(1).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J060101_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' This handler differs from 様060110 in its titles, which add 続紙. Only the JISY07011 call with
    ''' 2 runs before the rebuild, yet kou runs exactly the same J06011 sequence as 様060110, non-Z
    ''' steps included.
    ''' </summary>
    Protected Sub 様060110Z_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様060110Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '管理用族コピー（当年度⇒年度先頭）
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06011更CL1(0)
                kou.J06011更CL2(0)
                kou.J06011更11(0)
                kou.J06011更ST()
                kou.J06011更12(0)
                kou.J06011更13(0)
                kou.J06011更21(0)
                kou.J06011Z更21(0)
                kou.J06011更ST()
                kou.J06011更22(0)
                kou.J06011更23(0)
                kou.J06011Z更CL1(0)
                kou.J06011Z更22(0)
                kou.J06011Z更23(0)
                kou.J06011Z更51(0)
                kou.J06011Z更24(0)
                kou.J06011Z更25(0)
                kou.J06011更31(0)
                kou.J06011更ST()
                kou.J06011更32(0)
                kou.J06011更33(0)
                kou.J06011更41(0)
                kou.J06011更ST()
                kou.J06011更42(0)
                kou.J06011更43(0)
                kou.J06011更51(0)
                kou.J06011更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Sends the user to the Z edit page, J06011Z画.aspx.
            Response.Redirect("J06011Z画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(156)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) 'メニュー表示順(複数) 組
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１）続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' Uses the Z-suffixed CSV key JY06011Z and file 実様6-1(1)続.csv.
            CSVFILE_NAME_SET(Mn.複保F, "JY06011Z", "様式６－１（１）続紙", "実様6-1(1)続.csv")
        End If
        If 処理6.Checked = True Then
            ' For year NNNN this opens PDF/J060101Z_NNNN.pdf.
            Window_Open("PDF/J060101Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様060111_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様060111.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '管理用族コピー（当年度⇒年度先頭）
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 4, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Same layout as 様060110, including the Z block, using the J060111 family.
                kou.J060111更CL1(0)
                kou.J060111更CL2(0)
                kou.J060111更11(0)
                kou.J060111更ST()
                kou.J060111更12(0)
                kou.J060111更13(0)
                kou.J060111更21(0)
                kou.J060111Z更21(0)
                kou.J060111更ST()
                kou.J060111更22(0)
                kou.J060111更23(0)
                kou.J060111Z更CL1(0)
                kou.J060111Z更22(0)
                kou.J060111Z更23(0)
                kou.J060111Z更51(0)
                kou.J060111Z更24(0)
                kou.J060111Z更25(0)
                kou.J060111更31(0)
                kou.J060111更ST()
                kou.J060111更32(0)
                kou.J060111更33(0)
                kou.J060111更41(0)
                kou.J060111更ST()
                kou.J060111更42(0)
                kou.J060111更43(0)
                kou.J060111更51(0)
                kou.J060111更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects to J060111画.aspx whether or not gLock allowed the rebuild.
            Response.Redirect("J060111画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(157)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) 'メニュー表示順(複数) 組
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060111", "様式６－１（１－１）", "実様6-1(1-1).csv")
        End If
        If 処理6.Checked = True Then
            ' For year NNNN this opens PDF/J0601011_NNNN.pdf.
            Window_Open("PDF/J0601011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Like 様060110Z, this copies only JISY07011 with 4 and then runs the full J060111 sequence
    ''' that 様060111 uses.
    ''' </summary>
    Protected Sub 様060111Z_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様060111Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '管理用族コピー（当年度⇒年度先頭）
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 4, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The sequence matches 様060111's call for call, so a change to one handler's step
                ' list needs the same change in the other.
                kou.J060111更CL1(0)
                kou.J060111更CL2(0)
                kou.J060111更11(0)
                kou.J060111更ST()
                kou.J060111更12(0)
                kou.J060111更13(0)
                kou.J060111更21(0)
                kou.J060111Z更21(0)
                kou.J060111更ST()
                kou.J060111更22(0)
                kou.J060111更23(0)
                kou.J060111Z更CL1(0)
                kou.J060111Z更22(0)
                kou.J060111Z更23(0)
                kou.J060111Z更51(0)
                kou.J060111Z更24(0)
                kou.J060111Z更25(0)
                kou.J060111更31(0)
                kou.J060111更ST()
                kou.J060111更32(0)
                kou.J060111更33(0)
                kou.J060111更41(0)
                kou.J060111更ST()
                kou.J060111更42(0)
                kou.J060111更43(0)
                kou.J060111更51(0)
                kou.J060111更52(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Sends the user to the Z edit page, J060111Z画.aspx.
            Response.Redirect("J060111Z画.aspx")
        End If
        If 処理4.Checked = True Then
            PriSelSet(158)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－１）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) 'メニュー表示順(複数) 組
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－１）続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' Uses CSV key JY060111Z and file 実様6-1(1-1)続.csv.
            CSVFILE_NAME_SET(Mn.複保F, "JY060111Z", "様式６－１（１－１）続紙", "実様6-1(1-1)続.csv")
        End If
        If 処理6.Checked = True Then
            ' For year NNNN this opens PDF/J0601011Z_NNNN.pdf.
            Window_Open("PDF/J0601011Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
