' Handles the menu buttons for the 様式９ reports and their 9-1 and 9-2 sub-forms, each click acting
' on whichever processing options are checked. Every handler first calls Prs_処理Ctrl, then tests
' 処理2 (edit), 処理4 (print), 処理5 (CSV) and 処理6 (PDF) in that order, in separate If blocks. The edit
' path runs only when gLock is 0. It calls mae.JIS前 and then a kou update, both keyed by the page
' fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and then redirects to the form's J09…画.aspx page.
' All handlers share this shape and differ only in the literal codes, indexes, selection numbers
' and file names they pass.
Option Explicit On

Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page-level key shared by every handler. Nothing in these handlers assigns these fields, so
    ''' they must already hold the current selection when a click arrives. guserid goes only to
    ''' Log_Put, while the two Integer numbers go to JIS前, JS印 and the kou update.
    ''' </summary>
    Dim guserid As String                   : Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' gﾈﾝﾄﾞ is a Date. It is passed whole to JIS前, JS印, Log_Put and kou, but only its year,
    ''' formatted with ToString("yyyy"), goes into the PDF file names.
    ''' </summary>
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer             : Dim gﾈﾝﾄﾞ As Date

    ''' <summary>
    ''' 様式９（１）: JIS前 code JISY10 with index 0, update J09001更, print selection 171, CSV code
    ''' JY09001, PDF J090001.
    ''' </summary>
    Protected Sub 様090010_Click(sender As Object, e As EventArgs) Handles 様090010.Click
        ' This runs before any option is tested, so whatever it sets is in place for every branch
        ' below.
        Prs_処理Ctrl()

        ' Response.Redirect(url) ends the response, so when 処理2 is checked the print, CSV and PDF
        ' checks below are never reached. Those branches run only when 処理2 is unchecked, and
        ' several of them can run on one click.
        If 処理2.Checked = True Then    'イベントボタン(修正)
            ' If gLock is not 0, JIS前 and the update are both skipped, but the redirect below
            ' still happens.
            If gLock = 0 Then
                mae.Open()
                ' The fifth argument is an index that separates forms sharing one code. 様090010 to
                ' 様090040 all pass JISY10, with indexes 0, 1, 2 and 3 in turn.
                mae.JIS前("JISY10", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                ' mae is closed before kou is opened, so this handler never has both open at once.
                mae.Close()
                kou.Open()
                ' J09001更 receives only 0, so the year and the two numbers reach it through these
                ' three assignments, which must come before the call.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09001更(0)
                kou.Close()
            End If
            ' The target page matches the update just run: J09001更 pairs with J09001画.aspx.
            Response.Redirect("J09001画.aspx")
        End If

        If 処理4.Checked = True Then    'イベントプリント  -----------
            ' PriSelSet is called before the JPRINT.aspx window is requested. The selection
            ' numbers run from 171 to 182 across these handlers, with 235 and 236 used for
            ' 様式９－１（１－２） and （２－２）.
            PriSelSet(171)
            Window_Open("JPRINT.aspx?P=J", "様式９（１）")
            ' Forms 9（１） to 9（６） pass 1 and EdHcd市 as the last two arguments, both here and in
            ' JIS前. The 9-1 and 9-2 handlers pass StHcd組 and 887 instead.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' Log_Put comes after JS印, so it is reached only if JS印 returns without throwing.
            ' gﾈﾝﾄﾞ is passed in both the second and third positions.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９（１）", "")
            ' Prs_状況Set is the last step of every print branch.
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'イベントCSV  -----------
            ' The CSV code matches the update name (JY09001 for J09001更). The last argument is the
            ' file name offered for download.
            CSVFILE_NAME_SET(Mn.複保F, "JY09001", "様式９（１）", "実様9(1).csv")
        End If

        If 処理6.Checked = True Then    'PDF
            ' The name joins a fixed prefix, the four-digit year of gﾈﾝﾄﾞ and .pdf, giving
            ' PDF/J090001_ followed by yyyy and .pdf.
            Window_Open("PDF/J090001_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式９（２）: JISY10 with index 1, update J09002更, print selection 172, CSV code JY09002, PDF
    ''' J090002.
    ''' </summary>
    Protected Sub 様090020_Click(sender As Object, e As EventArgs) Handles 様090020.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                ' Index 1 is what separates this call from the identical JISY10 call in
                ' 様090010_Click.
                mae.JIS前("JISY10", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, 1, EdHcd市)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' As in every handler, the three assignments above must precede this call, because
                ' the key travels only through the kou fields.
                kou.J09002更(0)
                kou.Close()
            End If
            Response.Redirect("J09002画.aspx")
        End If

        If 処理4.Checked = True Then    'イベントプリント  -----------

            PriSelSet(172)
            Window_Open("JPRINT.aspx?P=J", "様式９（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９（２）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09002", "様式９（２）", "実様9(2).csv")
        End If

        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J090002_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式９（３）: JISY10 with index 2, update J09003更, print selection 173, CSV code JY09003, PDF
    ''' J090003.
    ''' </summary>
    Protected Sub 様090030_Click(sender As Object, e As EventArgs) Handles 様090030.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY10", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, 1, EdHcd市)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09003更(0)
                kou.Close()
            End If
            ' This is reached even when gLock blocked the data step.
            Response.Redirect("J09003画.aspx")
        End If

        If 処理4.Checked = True Then    'イベントプリント  -----------

            PriSelSet(173)
            Window_Open("JPRINT.aspx?P=J", "様式９（３）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９（３）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09003", "様式９（３）", "実様9(3).csv")
        End If

        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J090003_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式９（４）: JISY10 with index 3, update J09004更, print selection 174, CSV code JY09004, PDF
    ''' J090004.
    ''' </summary>
    Protected Sub 様090040_Click(sender As Object, e As EventArgs) Handles 様090040.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY10", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, 1, EdHcd市)
                mae.Close()

                ' kou is opened only after mae.Close, following the same order as the other
                ' handlers.
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09004更(0)
                kou.Close()
            End If
            Response.Redirect("J09004画.aspx")
        End If

        If 処理4.Checked = True Then    'イベントプリント  -----------

            PriSelSet(174)
            Window_Open("JPRINT.aspx?P=J", "様式９（４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９（４）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09004", "様式９（４）", "実様9(4).csv")
        End If

        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J090004_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式９（５）: code JISY10A with index 0, update J09005更, print selection 175, CSV code JY09005,
    ''' PDF J090005.
    ''' </summary>
    Protected Sub 様090050_Click(sender As Object, e As EventArgs) Handles 様090050.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                ' JISY10A is used only by this handler, so its index stays 0.
                mae.JIS前("JISY10A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09005更(0)
                kou.Close()
            End If
            Response.Redirect("J09005画.aspx")
        End If

        If 処理4.Checked = True Then    'イベントプリント  -----------

            PriSelSet(175)
            Window_Open("JPRINT.aspx?P=J", "様式９（５）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９（５）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09005", "様式９（５）", "実様9(5).csv")
        End If

        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J090005_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式９（６）: code JISY10B with index 0, update J09006更, print selection 176, CSV code JY09006,
    ''' PDF J090006.
    ''' </summary>
    Protected Sub 様090060_Click(sender As Object, e As EventArgs) Handles 様090060.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                ' JISY10B is likewise used only here.
                mae.JIS前("JISY10B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09006更(0)
                kou.Close()
            End If
            Response.Redirect("J09006画.aspx")
        End If

        If 処理4.Checked = True Then    'イベントプリント  -----------

            PriSelSet(176)
            Window_Open("JPRINT.aspx?P=J", "様式９（６）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９（６）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09006", "様式９（６）", "実様9(6).csv")
        End If

        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J090006_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式９－１（１）: JISY101 with index 0, update J09011更, print selection 177, CSV code JY09011. From
    ''' here on, StHcd組 and 887 replace 1 and EdHcd市 in both JIS前 and JS印.
    ''' </summary>
    Protected Sub 様090110_Click(sender As Object, e As EventArgs) Handles 様090110.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                ' JISY101 is shared with 様090120_Click, which passes index 1.
                mae.JIS前("JISY101", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09011更(0)
                kou.Close()
            End If
            Response.Redirect("J09011画.aspx")
        End If
        If 処理4.Checked = True Then    'イベントプリント  -----------
            PriSelSet(177)
            Window_Open("JPRINT.aspx?P=J", "様式９－１（１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９－１（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09011", "様式９－１（１）", "実様9-1(1).csv")
        End If
        If 処理6.Checked = True Then    'PDF
            ' The PDF name does not follow the CSV code. JY09011 pairs with J090101, a seven-digit
            ' prefix with an inserted zero.
            Window_Open("PDF/J090101_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式９－１（１－１）: JISY1011 with index 0, update J090111更, print selection 178, CSV code JY090111,
    ''' PDF J0901011.
    ''' </summary>
    Protected Sub 様090111_Click(sender As Object, e As EventArgs) Handles 様090111.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                ' The four JISY1011 handlers do not use indexes in title order: （１－１）=0, （２－１）=1,
                ' （１－２）=2, （２－２）=3.
                mae.JIS前("JISY1011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J090111更(0)
                kou.Close()
            End If
            Response.Redirect("J090111画.aspx")
        End If
        If 処理4.Checked = True Then    'イベントプリント  -----------
            PriSelSet(178)
            Window_Open("JPRINT.aspx?P=J", "様式９－１（１－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９－１（１－１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY090111", "様式９－１（１－１）", "実様9-1(1-1).csv")
        End If
        If 処理6.Checked = True Then    'PDF
            ' The PDF prefix again inserts a zero compared with the CSV code: J0901011 against
            ' JY090111.
            Window_Open("PDF/J0901011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式９－１（１－２）: JISY1011 with index 2, update J090112更, print selection 235, CSV code JY090112,
    ''' PDF J0901012.
    ''' </summary>
    Protected Sub 様090112_Click(sender As Object, e As EventArgs) Handles 様090112.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                ' This handler uses index 2 rather than 1, because 1 belongs to （２－１） in
                ' 様090121_Click.
                mae.JIS前("JISY1011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 2, Mn.複保F, StHcd組, 887)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J090112更(0)
                kou.Close()
            End If
            Response.Redirect("J090112画.aspx")
        End If
        If 処理4.Checked = True Then    'イベントプリント  -----------
            ' 235 falls outside the 171 to 182 run that the other handlers use.
            PriSelSet(235)
            Window_Open("JPRINT.aspx?P=J", "様式９－１（１－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９－１（１－２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY090112", "様式９－１（１－２）", "実様9-1(1-2).csv")
        End If
        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J0901012_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式９－１（２）: JISY101 with index 1, update J09012更, print selection 179, CSV code JY09012, PDF
    ''' J090102.
    ''' </summary>
    Protected Sub 様090120_Click(sender As Object, e As EventArgs) Handles 様090120.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY101", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09012更(0)
                kou.Close()
            End If
            Response.Redirect("J09012画.aspx")
        End If
        If 処理4.Checked = True Then    'イベントプリント  -----------
            PriSelSet(179)
            Window_Open("JPRINT.aspx?P=J", "様式９－１（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９－１（２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09012", "様式９－１（２）", "実様9-1(2).csv")
        End If
        If 処理6.Checked = True Then    'PDF
            ' J090102 pairs with the CSV code JY09012, following the same zero-insertion pattern
            ' as J090101.
            Window_Open("PDF/J090102_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式９－１（２－１）: JISY1011 with index 1, update J090121更, print selection 180, CSV code JY090121,
    ''' PDF J0901021.
    ''' </summary>
    Protected Sub 様090121_Click(sender As Object, e As EventArgs) Handles 様090121.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY1011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J090121更(0)
                kou.Close()
            End If
            ' Each edit redirect uses the same number as the update just run: J090121更 pairs with
            ' J090121画.aspx.
            Response.Redirect("J090121画.aspx")
        End If
        If 処理4.Checked = True Then    'イベントプリント  -----------
            PriSelSet(180)
            Window_Open("JPRINT.aspx?P=J", "様式９－１（２－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９－１（２－１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY090121", "様式９－１（２－１）", "実様9-1(2-1).csv")
        End If
        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J0901021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式９－１（２－２）: JISY1011 with index 3, update J090122更, print selection 236, CSV code JY090122,
    ''' PDF J0901022.
    ''' </summary>
    Protected Sub 様090122_Click(sender As Object, e As EventArgs) Handles 様090122.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                ' Index 3 is the highest used with JISY1011.
                mae.JIS前("JISY1011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 3, Mn.複保F, StHcd組, 887)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J090122更(0)
                kou.Close()
            End If
            Response.Redirect("J090122画.aspx")
        End If
        If 処理4.Checked = True Then    'イベントプリント  -----------
            PriSelSet(236)
            Window_Open("JPRINT.aspx?P=J", "様式９－１（２－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９－１（２－２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY090122", "様式９－１（２－２）", "実様9-1(2-2).csv")
        End If
        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J0901022_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' 様式９－２（１）: JISY102 with index 0, update J09021更, print selection 181, CSV code JY09021, PDF
    ''' J090201.
    ''' </summary>
    Protected Sub 様090210_Click(sender As Object, e As EventArgs) Handles 様090210.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                ' JISY102 is shared only with 様090220_Click, which passes index 1.
                mae.JIS前("JISY102", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09021更(0)
                kou.Close()
            End If
            Response.Redirect("J09021画.aspx")
        End If
        If 処理4.Checked = True Then    'イベントプリント  -----------
            PriSelSet(181)
            Window_Open("JPRINT.aspx?P=J", "様式９－２（１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９－２（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09021", "様式９－２（１）", "実様9-2(1).csv")
        End If
        If 処理6.Checked = True Then    'PDF
            Window_Open("PDF/J090201_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式９－２（２）: JISY102 with index 1, update J09022更, print selection 182, CSV code JY09022, PDF
    ''' J090202.
    ''' </summary>
    Protected Sub 様090220_Click(sender As Object, e As EventArgs) Handles 様090220.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then    'イベントボタン(修正)
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY102", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                mae.Close()
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J09022更(0)
                kou.Close()
            End If
            Response.Redirect("J09022画.aspx")
        End If
        If 処理4.Checked = True Then    'イベントプリント  -----------
            PriSelSet(182)
            Window_Open("JPRINT.aspx?P=J", "様式９－２（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式９－２（２）", "")
            ' Prs_状況Set closes the print branch here too, after the print window, the JS印 call and
            ' Log_Put.
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then    'イベントCSV  -----------
            CSVFILE_NAME_SET(Mn.複保F, "JY09022", "様式９－２（２）", "実様9-2(2).csv")
        End If
        If 処理6.Checked = True Then    'PDF
            ' The PDF opens in a separate window under the title 計算式表示, which is shared by every
            ' handler.
            Window_Open("PDF/J090202_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
End Class
