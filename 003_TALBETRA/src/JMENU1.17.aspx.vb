' Runs nine form buttons on this menu page, and each click follows the same pipeline after
' Prs_処理Ctrl, chosen by checkboxes. When 処理2 is checked and gLock is 0, mae.JIS前 runs for the
' form's codes. Next, kou runs a fixed series of update steps using the three values copied onto
' it, and the browser is then sent to the form's screen page. 処理4 prints through PriSelSet,
' Window_Open and jan.JS印, then logs and refreshes the status. 処理5 sets up a CSV export and 処理6
' opens a year-specific PDF. Every handler reads the same page state: gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F and StHcd組.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles the main sheet of form 060112. 様060112Z_Click below runs the identical kou sequence
    ''' and differs only in its JIS前 calls, print number, titles, CSV identifiers, PDF name and
    ''' redirect target, so editing the update steps here leaves that handler unchanged.
    ''' </summary>
    Protected Sub 様060112_Click(sender As Object, e As EventArgs) Handles 様060112.Click
        ' Runs on every click before any checkbox is read, whichever boxes are checked.
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            ' When gLock is nonzero, all of the mae and kou work is skipped but the redirect below
            ' still happens, so the screen page opens on whatever data already exists.
            If gLock = 0 Then
                ' Open sits outside the Try, so Close is not called if opening fails. Once the
                ' connection is open, Finally closes it even when a JIS前 call throws, and that
                ' exception then skips the kou work and the redirect.
                mae.Open()
                Try
                ' Three calls run in order: JISY07011 and JISY07012 with 6, then JISY07011 again
                ' with 7. All other arguments are the same, including the fixed 887 that every
                ' JIS前 and JS印 call on this page passes.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 6, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 6, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 7, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' The year and the two numbers are set on kou before any update step runs, because
                ' the steps themselves receive only 0 or no argument.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The steps run strictly in the listed order, with J060112更ST called between
                ' groups: after 11, after the 21 pair, after 31 and after 41. The Z-named steps
                ' are interleaved with the plain ones rather than run as a block, so moving a line
                ' changes the sequence kou receives.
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
                Finally
                ' Closing in Finally releases kou even when a step throws; the exception still
                ' propagates and prevents the redirect.
                kou.Close()
                End Try
            End If
            ' The form's screen page is reached from here only through the pre-processing box.
            Response.Redirect("J060112画.aspx")
        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            ' 159 is this sheet's print number. jan.JS印 below receives identical arguments in
            ' every handler, so the PriSelSet number and the window and log titles are what tell
            ' the forms apart on the print path.
            Call PriSelSet(159)
            ' Every form opens the same JPRINT.aspx?P=J page; only the window title changes.
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' gﾈﾝﾄﾞ fills both the second and third positions, the text of HNM goes fourth, and
            ' the print title is the log detail.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－２）", "")
            ' Runs last and only on the print path, after the log entry is written.
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            ' The arguments are the Mn.複保F flag, the CSV identifier, the title and the download
            ' file name. The continuation handler uses the same identifier with a trailing Z and
            ' adds 続 to the file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY060112", "様式６－１（１－２）", "実様6-1(1-2).csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            ' The name joins a fixed prefix with the four-digit year of gﾈﾝﾄﾞ, so each year needs
            ' its own file under PDF/. The prefix J0601012 does not copy the button code 060112
            ' digit for digit.
            Window_Open("PDF/J0601012_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles the continuation sheet of 060112. It runs the same kou steps as the main sheet but
    ''' makes only one JIS前 call.
    ''' </summary>
    Protected Sub 様060112Z_Click(sender As Object, e As EventArgs) Handles 様060112Z.Click
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Only the JISY07011 call with 7 runs here. That is the last of the three calls
                ' made by the main-sheet handler, so clicking the main sheet also covers it.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 7, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' This list is the same as the main-sheet handler's, including the J060112Z steps,
                ' so both buttons run the same updates in the same order.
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
                Finally
                kou.Close()
                End Try
            End If
            ' Goes to the continuation screen J060112Z画.aspx rather than the main one.
            Response.Redirect("J060112Z画.aspx")
        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            ' 160 is one more than the main sheet's 159.
            Call PriSelSet(160)
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－２）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－２）続紙", "")
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060112Z", "様式６－１（１－２）続紙", "実様6-1(1-2)続.csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            ' The prefix is the main sheet's name with Z appended, followed by the year.
            Window_Open("PDF/J0601012Z_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles form 060113, which follows the 060112 pattern with its own values: JIS前 with 9, 9
    ''' and 10, print number 232, and J060113-named steps.
    ''' </summary>
    Protected Sub 様060113_Click(sender As Object, e As EventArgs) Handles 様060113.Click
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The same three-call pattern is shifted to new numbers: JISY07011 and JISY07012
                ' with 9, then JISY07011 with 10.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 9, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 9, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 10, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The order of steps and ST calls matches form 060112, under J060113 names; keep
                ' the two in step if the sequence is meant to stay parallel.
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
                Finally
                kou.Close()
                End Try

            End If
            ' Like the other handlers, this is reached even when gLock skipped the updates.
            Response.Redirect("J060113画.aspx")
        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            ' 232 and 233 for this pair are not next to 159 and 160, so a form's print number
            ' cannot be worked out from its code.
            Call PriSelSet(232) '増設に伴い追加
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－３）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－３）", "")
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060113", "様式６－１（１－３）", "実様6-1(1-3).csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            Window_Open("PDF/J0601013_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles the continuation of 060113 with a single JIS前 call using 10, the same as the main
    ''' handler's last call.
    ''' </summary>
    Protected Sub 様060113Z_Click(sender As Object, e As EventArgs) Handles 様060113Z.Click
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 10, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The same J060113 sequence as the main sheet, so both buttons run identical
                ' updates.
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
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J060113Z画.aspx")
        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            ' 233 is the main sheet's 232 plus 1, the same offset used for 159 and 160.
            Call PriSelSet(233) '増設に伴い追加
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－３）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－３）続紙", "")
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            ' The identifier and file name follow the continuation pattern: JY060113 plus Z, and 続
            ' before .csv.
            CSVFILE_NAME_SET(Mn.複保F, "JY060113Z", "様式６－１（１－３）続紙", "実様6-1(1-3)続.csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            Window_Open("PDF/J0601013Z_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles form 060114, with JIS前 calls using 12, 12 and 13, print number 251, and
    ''' J060114-named steps.
    ''' </summary>
    Protected Sub 様060114_Click(sender As Object, e As EventArgs) Handles 様060114.Click
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' JISY07011 and JISY07012 both run with 12, then JISY07011 runs with 13.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 12, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 12, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 13, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The order of steps and ST calls matches forms 060112 and 060113.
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
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J060114画.aspx")
        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            ' 251 for the main sheet; the continuation below uses 252.
            Call PriSelSet(251) '増設に伴い追加
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－４）", "")
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060114", "様式６－１（１－４）", "実様6-1(1-4).csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            Window_Open("PDF/J0601014_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles the continuation of 060114: one JIS前 call with 13, then the full J060114 sequence.
    ''' </summary>
    Protected Sub 様060114Z_Click(sender As Object, e As EventArgs) Handles 様060114Z.Click
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 13 repeats the last call of the main handler.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 13, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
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
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J060114Z画.aspx")
        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            ' 252 is 251 plus 1.
            Call PriSelSet(252) '増設に伴い追加
            Window_Open("JPRINT.aspx?P=J", "様式６－１（１－４）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（１－４）続紙", "")
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060114Z", "様式６－１（１－４）続紙", "実様6-1(1-4)続.csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            ' The file name is J0601014Z followed by the year of gﾈﾝﾄﾞ.
            Window_Open("PDF/J0601014Z_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles form 060120, which uses the shorter J06012 names: two JIS前 calls with 1 and a
    ''' twelve-call kou sequence with no 11, 12, 13, 41 to 43 or Z steps.
    ''' </summary>
    Protected Sub 様060120_Click(sender As Object, e As EventArgs) Handles 様060120.Click
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Both calls use 1, and there is no third call with the next number, unlike the
                ' sheets above.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Twelve steps run, with ST called only after 21 and after 31.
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
                Finally
                kou.Close()
                End Try

            End If
            ' The redirect page, the CSV identifier JY06012 and the PDF prefix J060102 all drop
            ' digits of the button code 060120, so search for these strings rather than the code.
            Response.Redirect("J06012画.aspx")
        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            Call PriSelSet(161) '増設に伴い追加
            Window_Open("JPRINT.aspx?P=J", "様式６－１（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２）", "")
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            ' The title and file name use (2), with no sub-number, unlike the sheets that follow.
            CSVFILE_NAME_SET(Mn.複保F, "JY06012", "様式６－１（２）", "実様6-1(2).csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            Window_Open("PDF/J060102_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles form 060121, which passes 5 to both JIS前 calls and has the same twelve-step shape as
    ''' 060120 under J060121 names.
    ''' </summary>
    Protected Sub 様060121_Click(sender As Object, e As EventArgs) Handles 様060121.Click
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 5, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 5, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The order matches 060120: CL1, CL2, 21, ST, 22, 23, 31, ST, 32, 33, 51, 52.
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
                Finally
                kou.Close()
                End Try

            End If

            Response.Redirect("J060121画.aspx")

        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            ' 162 follows 161 from 060120.
            Call PriSelSet(162) '増設に伴い追加
            Window_Open("JPRINT.aspx?P=J", "様式６－１（２－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２－１）", "")
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060121", "様式６－１（２－１）", "実様6-1(2-1).csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            ' The prefix J0601021 inserts 01 after the form's 0601 and before 021.
            Window_Open("PDF/J0601021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles form 060122, which passes 8 to both JIS前 calls, uses print number 163 and runs
    ''' J060122-named steps.
    ''' </summary>
    Protected Sub 様060122_Click(sender As Object, e As EventArgs) Handles 様060122.Click
        Prs_処理Ctrl()

        'チェックボックスのチェック状態に応じて実行
        '事前処理
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Two calls with 8, the same shape as 060120 and 060121 with a different number.
                mae.JIS前("JISY07011", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 8, Mn.複保F, StHcd組, 887)
                mae.JIS前("JISY07012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 8, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The twelve-step order is the same as 060120 and 060121.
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
                Finally
                kou.Close()
                End Try

            End If
            ' As in every handler, this redirect ends the request, so later blocks wait for a
            ' click with 処理2 unchecked.
            Response.Redirect("J060122画.aspx")
        End If

        'チェックボックスのチェック状態に応じて実行
        '印刷処理
        If 処理4.Checked = True Then
            ' 163 completes the run 161, 162, 163 for the (2) series.
            Call PriSelSet(163) '増設に伴い追加
            Window_Open("JPRINT.aspx?P=J", "様式６－１（２－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式６－１（２－２）", "")
            Prs_状況Set()
        End If

        'チェックボックスのチェック状態に応じて実行
        'CSVファイル作成
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY060122", "様式６－１（２－２）", "実様6-1(2-2).csv")
        End If

        'チェックボックスのチェック状態に応じて実行
        '計算式表示
        If 処理6.Checked = True Then
            ' The last PDF follows the same rule: prefix J0601022 plus the year of gﾈﾝﾄﾞ.
            Window_Open("PDF/J0601022_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

End Class
