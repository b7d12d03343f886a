' Handles the buttons of a menu for the form 9 family of result reports, where each click runs
' whichever of four modes is checked on the page. Edit mode prepares the year's data through
' mae.JIS前 with a table name and index, passes year, prefecture and insurer to kou, calls that
' form's update method and redirects to the form's edit page. Print mode sets a print selection
' number, opens JPRINT.aspx, calls jan.JS印, writes a log entry and refreshes the status. CSV mode
' hands an export code and file name to CSVFILE_NAME_SET, and PDF mode opens a year-specific PDF.
' All handlers share the page values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gLock and Mn.複保F, and
' follow the same order of steps.
Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Form 9(1) button. Prepares with table JISY10 at index 0 and update J09001更, prints with
    ''' selection 171, exports code JY09001 and shows PDF J090001.
    ''' </summary>
    Protected Sub 様090010_Click(sender As Object, e As EventArgs) Handles 様090010.Click
        ' Every handler calls Prs_処理Ctrl before it reads any mode control, so the checks below see
        ' whatever state it leaves. Keep it as the first step.
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            ' Preparation runs only while gLock is 0. With any other value the edit screen still
            ' opens, but it shows whatever data was last prepared for that year.
            If gLock = 0 Then
                ' mae.Open sits before the Try, so if it throws, nothing in edit mode runs and the
                ' page is not redirected.
                mae.Open()
                Try
                ' mae is closed before kou is opened, so the two are never open at the same time.
                ' J09001更 runs after JIS前 has prepared the year's data, so keep this order.
                mae.JIS前("JISY10", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                ' Closing in Finally releases mae even when JIS前 throws. The exception then leaves
                ' the handler, so in that case kou is never opened and no redirect happens.
                mae.Close()
                End Try
                ' If kou.Open throws, mae is already closed, and both the update and the redirect
                ' are skipped.
                kou.Open()
                Try
                ' Year, prefecture and insurer are set on kou after Open and before the update
                ' call. The update call itself is given only 0, so these fields are the only way
                ' this page passes the keys to it.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Every update call on this page passes 0.
                kou.J09001更(0)
                Finally
                ' Finally closes kou whether or not the update call succeeds. On failure the
                ' exception still propagates, and the redirect below is not reached.
                kou.Close()
                End Try
            End If
            ' Response.Redirect with only a URL ends the response here, so the print, CSV and PDF
            ' checks below never run when edit mode is chosen. The same holds in every handler on
            ' this page.
            Response.Redirect("J09001画.aspx")
        End If
        ' Each mode is a separate If, and only the redirect stops the rest. If more than one mode
        ' reads as checked, print, CSV and PDF can all run in a single click.
        If 処理4.Checked = True Then
            ' In each print branch PriSelSet runs before Window_Open and JS印, so this form's
            ' selection number is set before either of them is called.
            Call PriSelSet(171)
            Call Window_Open("JPRINT.aspx?P=J", "様式９（１）")
            ' JS印 receives the same year, prefecture, insurer and 複保F values as preparation,
            ' followed by the (1, EdHcd市) pair that this form's JIS前 call also uses.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' The print is logged only after JS印 returns. If JS印 throws an exception, no log entry
            ' is written.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９（１）", "")
            ' The status is refreshed only after printing. The CSV and PDF modes leave it
            ' unchanged.
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' Only 複保F turned into text with CStr, the export code, the form title and the CSV
            ' file name are passed. The year and the prefecture and insurer keys are not part of
            ' this call.
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09001", "様式９（１）", "実様9(1).csv")
        End If
        If 処理6.Checked = True Then
            ' Only the four-digit year of gﾈﾝﾄﾞ goes into the file name. A date in 2024 opens
            ' "PDF/J090001_2024.pdf", so each form needs one PDF per year.
            Call Window_Open("PDF/J090001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9(2) button. Follows the same four-mode flow as form 9(1), with JISY10 index 1, update
    ''' J09002更, print selection 172, export code JY09002 and PDF J090002.
    ''' </summary>
    Protected Sub 様090020_Click(sender As Object, e As EventArgs) Handles 様090020.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Forms 9(1) to 9(4) share table JISY10 and differ only by index 0 to 3. Form 9(2)
                ' uses index 1.
                mae.JIS前("JISY10", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09002更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J09002画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(172)
            Call Window_Open("JPRINT.aspx?P=J", "様式９（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' The log text joins 印刷処理 and the form title. Renaming a form means changing this
            ' string, the Window_Open title and the CSV title together.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９（２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV file name mirrors the form number, here 実様9(2).csv for form 9(2). The export
            ' code is JY followed by the same digits as the edit screen J09002画.
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09002", "様式９（２）", "実様9(2).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J090002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9(3) button: JISY10 index 2, update J09003更, edit page J09003画.aspx, print selection
    ''' 173, export JY09003 and PDF J090003.
    ''' </summary>
    Protected Sub 様090030_Click(sender As Object, e As EventArgs) Handles 様090030.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY10", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09003更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The edit page carries the same number as the update method, J09003更 and
            ' J09003画.aspx, which is how each button pairs its preparation with its screen.
            Response.Redirect("J09003画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(173)
            Call Window_Open("JPRINT.aspx?P=J", "様式９（３）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' The entry is written before the CSV and PDF checks run, so a failure in either of
            ' those later modes leaves this log entry already in place.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９（３）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09003", "様式９（３）", "実様9(3).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J090003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9(4) button: JISY10 index 3, update J09004更, print selection 174, export JY09004 and
    ''' PDF J090004.
    ''' </summary>
    Protected Sub 様090040_Click(sender As Object, e As EventArgs) Handles 様090040.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Index 3 is the highest JISY10 index this page uses. The next form switches to
                ' table JISY10A.
                mae.JIS前("JISY10", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09004更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J09004画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(174)
            Call Window_Open("JPRINT.aspx?P=J", "様式９（４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９（４）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09004", "様式９（４）", "実様9(4).csv")
        End If
        If 処理6.Checked = True Then
            ' For a gﾈﾝﾄﾞ in 2025 this opens PDF/J090004_2025.pdf. The month and day of the date
            ' play no part in the name.
            Call Window_Open("PDF/J090004_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9(5) button: table JISY10A index 0, update J09005更, print selection 175, export JY09005
    ''' and PDF J090005.
    ''' </summary>
    Protected Sub 様090050_Click(sender As Object, e As EventArgs) Handles 様090050.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Forms 9(5) and 9(6) use their own tables, JISY10A and JISY10B, at index 0
                ' instead of further JISY10 indexes.
                mae.JIS前("JISY10A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09005更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J09005画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(175)
            Call Window_Open("JPRINT.aspx?P=J", "様式９（５）")
            ' The last two JS印 arguments match the preparation call above. Forms 9(1) to 9(6) all
            ' pass 1 and EdHcd市 here.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９（５）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09005", "様式９（５）", "実様9(5).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J090005_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9(6) button: table JISY10B index 0, update J09006更, print selection 176, export JY09006
    ''' and PDF J090006. It is the last handler in this class that uses the (1, EdHcd市) pair.
    ''' </summary>
    Protected Sub 様090060_Click(sender As Object, e As EventArgs) Handles 様090060.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY10B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09006更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J09006画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(176)
            Call Window_Open("JPRINT.aspx?P=J", "様式９（６）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９（６）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09006", "様式９（６）", "実様9(6).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J090006_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9-1(1) button: table JISY101 index 0, update J09011更, print selection 177, export
    ''' JY09011 and PDF J090101. From here on, every handler passes StHcd組 and 887 instead of 1 and
    ''' EdHcd市.
    ''' </summary>
    Protected Sub 様090110_Click(sender As Object, e As EventArgs) Handles 様090110.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Forms 9-1 and 9-2 pass the pair (StHcd組, 887) instead of (1, EdHcd市). Print
                ' calls must pass the same pair as their preparation call.
                mae.JIS前("JISY101", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The update method number J09011 matches the edit page and the CSV code JY09011,
                ' but not the PDF name J090101 further down.
                kou.J09011更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J09011画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(177)
            Call Window_Open("JPRINT.aspx?P=J", "様式９－１（１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９－１（１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09011", "様式９－１（１）", "実様9-1(1).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J090101_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9-1(1-1) button: table JISY1011 index 0, update J090111更, print selection 178, export
    ''' JY090111 and PDF J0901011.
    ''' </summary>
    Protected Sub 様090111_Click(sender As Object, e As EventArgs) Handles 様090111.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' JISY1011 is a separate table from JISY101. The sub-forms 9-1(1-1), 9-1(1-2),
                ' 9-1(2-1) and 9-1(2-2) all share it.
                mae.JIS前("JISY1011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J090111更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Six-digit screen codes such as J090111 belong to the sub-forms. The redirect target
            ' must match the update method J090111更 called above.
            Response.Redirect("J090111画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(178)
            Call Window_Open("JPRINT.aspx?P=J", "様式９－１（１－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９－１（１－１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY090111", "様式９－１（１－１）", "実様9-1(1-1).csv")
        End If
        If 処理6.Checked = True Then
            ' PDF names follow a different scheme from the screen and CSV codes. Code J090111 maps
            ' to PDF J0901011, and J09011 maps to J090101. For a year of 2024 this opens
            ' "PDF/J0901011_2024.pdf".
            Call Window_Open("PDF/J0901011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9-1(1-2) button: JISY1011 index 2, update J090112更, print selection 235, export
    ''' JY090112 and PDF J0901012.
    ''' </summary>
    Protected Sub 様090112_Click(sender As Object, e As EventArgs) Handles 様090112.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The JISY1011 index follows neither button order nor form number. 0 is 9-1(1-1),
                ' 1 is 9-1(2-1), 2 is 9-1(1-2) and 3 is 9-1(2-2), so check this list when adding a
                ' form.
                mae.JIS前("JISY1011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J090112更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J090112画.aspx")
        End If
        If 処理4.Checked = True Then
            ' The print selection numbers run 171 to 182 in button order, except 9-1(1-2) and
            ' 9-1(2-2), which use 235 and 236. The number cannot be derived from a button's
            ' position.
            Call PriSelSet(235)
            Call Window_Open("JPRINT.aspx?P=J", "様式９－１（１－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９－１（１－２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY090112", "様式９－１（１－２）", "実様9-1(1-2).csv")
        End If
        If 処理6.Checked = True Then
            ' For a 2024 date this opens PDF/J0901012_2024.pdf, following the same pattern as the
            ' J0901011 file of the sibling sub-form.
            Call Window_Open("PDF/J0901012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9-1(2) button: JISY101 index 1, update J09012更, print selection 179, export JY09012 and
    ''' PDF J090102. Although it comes after 9-1(1-2) in this class, its selection number continues
    ''' the run from 171, not the 235 pair.
    ''' </summary>
    Protected Sub 様090120_Click(sender As Object, e As EventArgs) Handles 様090120.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Form 9-1(2) shares table JISY101 with 9-1(1) and uses index 1.
                mae.JIS前("JISY101", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09012更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J09012画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(179)
            Call Window_Open("JPRINT.aspx?P=J", "様式９－１（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９－１（２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09012", "様式９－１（２）", "実様9-1(2).csv")
        End If
        If 処理6.Checked = True Then
            ' Code J09012 maps to PDF J090102, the same shift as J09011 to J090101.
            Call Window_Open("PDF/J090102_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9-1(2-1) button: JISY1011 index 1, update J090121更, print selection 180, export
    ''' JY090121 and PDF J0901021.
    ''' </summary>
    Protected Sub 様090121_Click(sender As Object, e As EventArgs) Handles 様090121.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Index 1 here sits between 9-1(1-1) at 0 and 9-1(1-2) at 2, so a sub-form's index
                ' cannot be inferred from its neighbours in this class.
                mae.JIS前("JISY1011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J090121更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J090121画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(180)
            Call Window_Open("JPRINT.aspx?P=J", "様式９－１（２－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９－１（２－１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY090121", "様式９－１（２－１）", "実様9-1(2-1).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0901021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9-1(2-2) button: JISY1011 index 3, update J090122更, print selection 236, export
    ''' JY090122 and PDF J0901022.
    ''' </summary>
    Protected Sub 様090122_Click(sender As Object, e As EventArgs) Handles 様090122.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY1011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J090122更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J090122画.aspx")
        End If
        If 処理4.Checked = True Then
            ' 236 follows the 235 used by form 9-1(1-2). The two sub-forms ending in -2 are the
            ' only ones that use this separate pair.
            Call PriSelSet(236)
            Call Window_Open("JPRINT.aspx?P=J", "様式９－１（２－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９－１（２－２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY090122", "様式９－１（２－２）", "実様9-1(2-2).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0901022_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9-2(1) button: table JISY102 index 0, update J09021更, print selection 181, export
    ''' JY09021 and PDF J090201.
    ''' </summary>
    Protected Sub 様090210_Click(sender As Object, e As EventArgs) Handles 様090210.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY102", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09021更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J09021画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(181)
            Call Window_Open("JPRINT.aspx?P=J", "様式９－２（１）")
            ' The 9-2 forms pass StHcd組 and 887 to JS印 as the 9-1 forms do, matching the JIS前 call
            ' above.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９－２（１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09021", "様式９－２（１）", "実様9-2(1).csv")
        End If
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J090201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Form 9-2(2) button: JISY102 index 1, update J09022更, print selection 182, export JY09022 and
    ''' PDF J090202.
    ''' </summary>
    Protected Sub 様090220_Click(sender As Object, e As EventArgs) Handles 様090220.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Forms 9-2(1) and 9-2(2) share table JISY102 and use indexes 0 and 1.
                mae.JIS前("JISY102", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09022更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J09022画.aspx")
        End If
        If 処理4.Checked = True Then
            ' 182 ends the run of selection numbers that started at 171 with form 9(1). Twelve
            ' buttons use that run, and two use 235 and 236.
            Call PriSelSet(182)
            Call Window_Open("JPRINT.aspx?P=J", "様式９－２（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式９－２（２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY09022", "様式９－２（２）", "実様9-2(2).csv")
        End If
        If 処理6.Checked = True Then
            ' Every handler opens the PDF window with the title 計算式表示, so only the file name
            ' changes from form to form.
            Call Window_Open("PDF/J090202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
