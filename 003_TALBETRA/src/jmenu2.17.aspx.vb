' Handles the form buttons on the JMENU2 page with one Click handler per form code, and every
' handler follows the same pattern driven by the options 処理2, 処理4, 処理5 and 処理6. With 処理2 checked
' and gLock equal to 0, mae is opened for a short run of JIS前 calls and then closed. Next, kou is
' opened, given gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, driven through a fixed sequence of update
' calls and closed, after which the browser is redirected to the form's 画 page. 処理4 sets a print
' value, opens JPRINT.aspx, runs jan.JS印, writes a log entry and refreshes status; 処理5 sets up a
' CSV output; 処理6 opens a yearly PDF. The nine handlers differ only in the codes, numbers, titles
' and file names they pass.
Option Explicit On

Imports System.Web.UI


Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The 様060112 and 様060112Z handlers run the same kou sequence. They differ only in the mae
    ''' step, the redirect target, the PriSelSet value and the output names.
    ''' </summary>
    Protected Sub 様060112_Click(sender As Object, e As EventArgs) Handles 様060112.Click

        ' Called first in every handler, before any 処理 option is read, so whatever it sets up is
        ' in place for all four branches.
        Prs_処理Ctrl()

        ' The option blocks are separate If statements, not ElseIf, so more than one can run in a
        ' click, in the order 2, 4, 5, 6. A checked 処理2 ends the request at its redirect, so the
        ' later blocks run only when 処理2 is unchecked.
        If 処理2.Checked = True Then

            ' When gLock is anything other than 0, the whole mae/kou update is skipped, but
            ' control still falls through to the redirect below.
            If gLock = 0 Then
                ' mae is opened and closed around its JIS前 calls and is closed before kou is
                ' opened, so the two are never open at the same time.
                mae.Open()

                ' The fifth argument follows a per-handler pattern: the base form passes n to
                ' JISY07011 and JISY07012, then n+1 to JISY07011 alone, here 6, 6 and 7. The 続紙
                ' handler runs only the n+1 call, here 7. All other arguments, including Mn.複保F,
                ' StHcd組 and 887, are the same in every JIS前 call in this class.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 6, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 6, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 7, Mn.複保F, StHcd組, 887)
                mae.Close()

                ' kou's three g fields are copied from the page right after Open and before any
                ' update call, so every J060112 call below runs with the current selection. Moving
                ' an update call above these assignments would run it before they are set.
                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Fixed sequence: CL1 and CL2 first, then numbered groups split by J060112更ST(),
                ' with the J060112Z calls placed after 21 and after 23. 様060112Z_Click repeats
                ' this order exactly, so a change here must be made there too.
                kou.J060112更CL1(0)
                kou.J060112更CL2(0)
                kou.J060112更11(0)
                ' J060112更ST() is called four times, always between numbered steps: after 11,
                ' after 21 and Z21, after 31 and after 41. Keep it at those positions when adding
                ' or removing steps.
                kou.J060112更ST()
                kou.J060112更12(0)
                kou.J060112更13(0)
                kou.J060112更21(0)
                kou.J060112Z更21(0)
                kou.J060112更ST()
                kou.J060112更22(0)
                kou.J060112更23(0)
                ' The Z block (CL1, 22, 23, 51, 24, 25) runs between 23 and 31, and its 51 call
                ' comes before 24 and 25 rather than in numeric order.
                kou.J060112Z更CL1(0)
                kou.J060112Z更22(0)
                kou.J060112Z更23(0)
                kou.J060112Z更51(0)
                kou.J060112Z更24(0)
                kou.J060112Z更25(0)
                kou.J060112更31(0)
                kou.J060112更ST()
                kou.J060112更32(0)
                kou.J060112更33(0)
                kou.J060112更41(0)
                kou.J060112更ST()
                kou.J060112更42(0)
                kou.J060112更43(0)
                kou.J060112更51(0)
                kou.J060112更52(0)
                ' kou is closed only after J060112更52 returns; nothing here catches an exception,
                ' so a failing update call would skip both this Close and the redirect.
                kou.Close()
            End If
            ' Runs whether or not the update ran. Response.Redirect with a single argument ends
            ' the current response, so the 処理4, 5 and 6 blocks are not reached in this request.
            Response.Redirect("J060112画.aspx")

        End If

        ' Print branch; each handler runs the same four steps, changing only the PriSelSet value,
        ' the window title and the logged text.
        If 処理4.Checked = True Then

            ' Each handler passes its own value here (159 for this form, 160 for its 続紙 form), and
            ' it is set before JPRINT.aspx is opened and JS印 runs.
            PriSelSet(159)

            ' The JPRINT.aspx?P=J address is shared by all nine handlers; only the title in the
            ' second argument differs.
            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（１－２）")
            ' JS印 takes no form code of its own and gets the same arguments in every handler. The
            ' per-form values set nearby are the PriSelSet number and the window title.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' gﾈﾝﾄﾞ is passed in both the second and third positions, HNM.Text is read from the
            ' page at log time, and the last two texts name the form printed.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－２）", "")
            ' Called last in the print branch, after JS印 and the log entry.
            Prs_状況Set()
        End If

        ' CSV branch; it only calls CSVFILE_NAME_SET, with no mae or kou work first.
        If 処理5.Checked = True Then

            ' Passes Mn.複保F, a JY code matching the form, the form title and the output file name.
            ' The 続紙 variant uses the Z code and a file name ending in 続.csv.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY060112", "様式６－１（１－２）", "実様6-1(1-2).csv")

        End If

        If 処理6.Checked = True Then

            ' gﾈﾝﾄﾞ.ToString("yyyy") keeps only the four-digit year, so every gﾈﾝﾄﾞ within one
            ' year opens the same file, PDF/J0601012_yyyy.pdf. The file prefix inserts a 0 after
            ' 0601: 060112 becomes J0601012.
            Call Window_Open("PDF/J0601012_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If
    End Sub

    ''' <summary>
    ''' Runs the same kou sequence as 様060112_Click, but mae makes only the JISY07011 call with 7.
    ''' The redirect page, print title, PriSelSet value (160), CSV code and PDF name all carry the Z
    ''' or 続紙 suffix.
    ''' </summary>
    Protected Sub 様060112Z_Click(sender As Object, e As EventArgs) Handles 様060112Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then

            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 7, Mn.複保F, StHcd組, 887)
                mae.Close()

                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Issues exactly the same J060112 and J060112Z calls, in the same order, as
                ' 様060112_Click, so both handlers must be edited together.
                kou.J060112更CL1(0)
                kou.J060112更CL2(0)
                kou.J060112更11(0)
                kou.J060112更ST()
                kou.J060112更12(0)
                kou.J060112更13(0)
                kou.J060112更21(0)
                kou.J060112Z更21(0)
                kou.J060112更ST()
                kou.J060112更22(0)
                kou.J060112更23(0)
                kou.J060112Z更CL1(0)
                kou.J060112Z更22(0)
                kou.J060112Z更23(0)
                kou.J060112Z更51(0)
                kou.J060112Z更24(0)
                kou.J060112Z更25(0)
                kou.J060112更31(0)
                kou.J060112更ST()
                kou.J060112更32(0)
                kou.J060112更33(0)
                kou.J060112更41(0)
                kou.J060112更ST()
                kou.J060112更42(0)
                kou.J060112更43(0)
                kou.J060112更51(0)
                kou.J060112更52(0)
                kou.Close()
            End If
            ' Redirects to the Z page, and is reached even when gLock blocks the update.
            Response.Redirect("J060112Z画.aspx")

        End If
        If 処理4.Checked = True Then

            PriSelSet(160)

            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（１－２）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－２）続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then

            ' JY060112Z and 実様6-1(1-2)続.csv keep this output apart from the base form's.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY060112Z", "様式６－１（１－２）続紙", "実様6-1(1-2)続.csv")

        End If

        If 処理6.Checked = True Then

            ' Same year rule as the base form, with the Z name: PDF/J0601012Z_yyyy.pdf.
            Call Window_Open("PDF/J0601012Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' 様060113 follows the 060112 pattern with J060113 calls; the mae values are 9, 9 and 10, and
    ''' PriSelSet uses 232.
    ''' </summary>
    Protected Sub 様060113_Click(sender As Object, e As EventArgs) Handles 様060113.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 9, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 9, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 10, Mn.複保F, StHcd組, 887)
                mae.Close()

                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Same 27-call order as the 060112 handlers with J060113 names, repeated unchanged
                ' in 様060113Z_Click.
                kou.J060113更CL1(0)
                kou.J060113更CL2(0)
                kou.J060113更11(0)
                kou.J060113更ST()
                kou.J060113更12(0)
                kou.J060113更13(0)
                kou.J060113更21(0)
                kou.J060113Z更21(0)
                kou.J060113更ST()
                kou.J060113更22(0)
                kou.J060113更23(0)
                kou.J060113Z更CL1(0)
                kou.J060113Z更22(0)
                kou.J060113Z更23(0)
                kou.J060113Z更51(0)
                kou.J060113Z更24(0)
                kou.J060113Z更25(0)
                kou.J060113更31(0)
                kou.J060113更ST()
                kou.J060113更32(0)
                kou.J060113更33(0)
                kou.J060113更41(0)
                kou.J060113更ST()
                kou.J060113更42(0)
                kou.J060113更43(0)
                kou.J060113更51(0)
                kou.J060113更52(0)
                kou.Close()
            End If
            Response.Redirect("J060113画.aspx")

        End If
        If 処理4.Checked = True Then

            PriSelSet(232)

            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（１－３）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－３）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY060113", "様式６－１（１－３）", "実様6-1(1-3).csv")

        End If

        If 処理6.Checked = True Then

            ' Opens PDF/J0601013_ plus the four-digit year of gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J0601013_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If
    End Sub

    ''' <summary>
    ''' Mirrors 様060113 except that mae makes only the JISY07011 call with 10, and PriSelSet uses
    ''' 233.
    ''' </summary>
    Protected Sub 様060113Z_Click(sender As Object, e As EventArgs) Handles 様060113Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 10, Mn.複保F, StHcd組, 887)
                mae.Close()

                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J060113更CL1(0)
                kou.J060113更CL2(0)
                kou.J060113更11(0)
                kou.J060113更ST()
                kou.J060113更12(0)
                kou.J060113更13(0)
                kou.J060113更21(0)
                kou.J060113Z更21(0)
                kou.J060113更ST()
                kou.J060113更22(0)
                kou.J060113更23(0)
                kou.J060113Z更CL1(0)
                kou.J060113Z更22(0)
                kou.J060113Z更23(0)
                kou.J060113Z更51(0)
                kou.J060113Z更24(0)
                kou.J060113Z更25(0)
                kou.J060113更31(0)
                kou.J060113更ST()
                kou.J060113更32(0)
                kou.J060113更33(0)
                kou.J060113更41(0)
                kou.J060113更ST()
                kou.J060113更42(0)
                kou.J060113更43(0)
                kou.J060113更51(0)
                kou.J060113更52(0)
                kou.Close()
            End If
            Response.Redirect("J060113Z画.aspx")

        End If
        If 処理4.Checked = True Then

            PriSelSet(233)

            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（１－３）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－３）続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY060113Z", "様式６－１（１－３）続紙", "実様6-1(1-3)続.csv")

        End If

        If 処理6.Checked = True Then

            ' Z variant of the PDF name, J0601013Z_ plus the year.
            Call Window_Open("PDF/J0601013Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If
    End Sub


    ''' <summary>
    ''' 様060114 follows the same pattern with J060114 calls; the mae values are 12, 12 and 13, and
    ''' PriSelSet uses 251.
    ''' </summary>
    Protected Sub 様060114_Click(sender As Object, e As EventArgs) Handles 様060114.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 12, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 12, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 13, Mn.複保F, StHcd組, 887)
                mae.Close()

                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Kept identical to the J060114 sequence in 様060114Z_Click; ST() keeps the same
                ' four positions as in the other long sequences.
                kou.J060114更CL1(0)
                kou.J060114更CL2(0)
                kou.J060114更11(0)
                kou.J060114更ST()
                kou.J060114更12(0)
                kou.J060114更13(0)
                kou.J060114更21(0)
                kou.J060114Z更21(0)
                kou.J060114更ST()
                kou.J060114更22(0)
                kou.J060114更23(0)
                kou.J060114Z更CL1(0)
                kou.J060114Z更22(0)
                kou.J060114Z更23(0)
                kou.J060114Z更51(0)
                kou.J060114Z更24(0)
                kou.J060114Z更25(0)
                kou.J060114更31(0)
                kou.J060114更ST()
                kou.J060114更32(0)
                kou.J060114更33(0)
                kou.J060114更41(0)
                kou.J060114更ST()
                kou.J060114更42(0)
                kou.J060114更43(0)
                kou.J060114更51(0)
                kou.J060114更52(0)
                kou.Close()
            End If
            Response.Redirect("J060114画.aspx")

        End If
        If 処理4.Checked = True Then

            PriSelSet(251)

            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（１－４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－４）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY060114", "様式６－１（１－４）", "実様6-1(1-4).csv")

        End If

        If 処理6.Checked = True Then

            Call Window_Open("PDF/J0601014_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If
    End Sub

    ''' <summary>
    ''' Mirrors 様060114 except that mae makes only the JISY07011 call with 13, and PriSelSet uses
    ''' 252.
    ''' </summary>
    Protected Sub 様060114Z_Click(sender As Object, e As EventArgs) Handles 様060114Z.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then

            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 13, Mn.複保F, StHcd組, 887)
                mae.Close()

                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J060114更CL1(0)
                kou.J060114更CL2(0)
                kou.J060114更11(0)
                kou.J060114更ST()
                kou.J060114更12(0)
                kou.J060114更13(0)
                kou.J060114更21(0)
                kou.J060114Z更21(0)
                kou.J060114更ST()
                kou.J060114更22(0)
                kou.J060114更23(0)
                kou.J060114Z更CL1(0)
                kou.J060114Z更22(0)
                kou.J060114Z更23(0)
                kou.J060114Z更51(0)
                kou.J060114Z更24(0)
                kou.J060114Z更25(0)
                kou.J060114更31(0)
                kou.J060114更ST()
                kou.J060114更32(0)
                kou.J060114更33(0)
                kou.J060114更41(0)
                kou.J060114更ST()
                kou.J060114更42(0)
                kou.J060114更43(0)
                kou.J060114更51(0)
                kou.J060114更52(0)
                kou.Close()
            End If
            Response.Redirect("J060114Z画.aspx")

        End If
        If 処理4.Checked = True Then
            PriSelSet(252)

            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（１－４）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－４）続紙", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY060114Z", "様式６－１（１－４）続紙", "実様6-1(1-4)続.csv")

        End If

        If 処理6.Checked = True Then

            ' Opens PDF/J0601014Z_ plus the year of gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J0601014Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If

    End Sub

    ''' <summary>
    ''' 様060120 uses the shorter pattern shared with 様060121 and 様060122. mae makes JISY07011 and
    ''' JISY07012 calls with the same value (here 1) and no n+1 call, and kou runs twelve calls with
    ''' no Z steps.
    ''' </summary>
    Protected Sub 様060120_Click(sender As Object, e As EventArgs) Handles 様060120.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then

            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                mae.Close()

                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The method names use J06012, as do the redirect page and the CSV code JY06012.
                ' ST() separates 21 from 22/23 and 31 from 32/33, and 51 and 52 close the run.
                kou.J06012更CL1(0)
                kou.J06012更CL2(0)
                kou.J06012更21(0)
                kou.J06012更ST()
                kou.J06012更22(0)
                kou.J06012更23(0)
                kou.J06012更31(0)
                kou.J06012更ST()
                kou.J06012更32(0)
                kou.J06012更33(0)
                kou.J06012更51(0)
                kou.J06012更52(0)
                kou.Close()
            End If
            Response.Redirect("J06012画.aspx")

        End If
        If 処理4.Checked = True Then

            ' PriSelSet uses 161 for this form.
            PriSelSet(161)

            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY06012", "様式６－１（２）", "実様6-1(2).csv")

        End If

        If 処理6.Checked = True Then

            ' Opens PDF/J060102_ plus the four-digit year of gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J060102_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If
    End Sub

    ''' <summary>
    ''' 様060121 uses the short pattern, with mae value 5 for both calls, J060121 kou calls and
    ''' PriSelSet 162.
    ''' </summary>
    Protected Sub 様060121_Click(sender As Object, e As EventArgs) Handles 様060121.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then

            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 5, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 5, Mn.複保F, StHcd組, 887)
                mae.Close()

                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Same twelve-call order as 様060120, with J060121 names.
                kou.J060121更CL1(0)
                kou.J060121更CL2(0)
                kou.J060121更21(0)
                kou.J060121更ST()
                kou.J060121更22(0)
                kou.J060121更23(0)
                kou.J060121更31(0)
                kou.J060121更ST()
                kou.J060121更32(0)
                kou.J060121更33(0)
                kou.J060121更51(0)
                kou.J060121更52(0)
                kou.Close()
            End If
            Response.Redirect("J060121画.aspx")

        End If
        If 処理4.Checked = True Then


            PriSelSet(162)
            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（２－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２－１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY060121", "様式６－１（２－１）", "実様6-1(2-1).csv")

        End If

        If 処理6.Checked = True Then

            ' Opens PDF/J0601021_ plus the year, following the same inserted-0 rule as 060112.
            Call Window_Open("PDF/J0601021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If
    End Sub

    ''' <summary>
    ''' 様060122 uses the short pattern, with mae value 8 for both calls, J060122 kou calls and
    ''' PriSelSet 163.
    ''' </summary>
    Protected Sub 様060122_Click(sender As Object, e As EventArgs) Handles 様060122.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 8, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 8, Mn.複保F, StHcd組, 887)
                mae.Close()

                kou.Open()
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Same twelve-call order as the other short handlers; the redirect target matches
                ' these method names.
                kou.J060122更CL1(0)
                kou.J060122更CL2(0)
                kou.J060122更21(0)
                kou.J060122更ST()
                kou.J060122更22(0)
                kou.J060122更23(0)
                kou.J060122更31(0)
                kou.J060122更ST()
                kou.J060122更32(0)
                kou.J060122更33(0)
                kou.J060122更51(0)
                kou.J060122更52(0)
                kou.Close()
            End If
            Response.Redirect("J060122画.aspx")

        End If
        If 処理4.Checked = True Then

            PriSelSet(163)

            Call Window_Open("JPRINT.aspx?P=J", "様式６－１（２－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２－２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY060122", "様式６－１（２－２）", "実様6-1(2-2).csv")

        End If

        If 処理6.Checked = True Then

            ' As in every handler, the PDF opened changes only when gﾈﾝﾄﾞ falls in a different
            ' year.
            Call Window_Open("PDF/J0601022_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

        End If
    End Sub

End Class
