' Each click handler here drives one report form, keyed by a four-digit code from "7324" to
' "7328", and picks its work from the 処理 check boxes in a fixed order. Every handler first calls
' Prs_処理Ctrl with its code. If 処理2 is checked, it runs the mae preprocessing and the kou update
' (both skipped while gLock is nonzero) and then redirects to an entry page, which ends the
' request. Otherwise 処理4 prints, 処理5 sets a CSV file name and 処理6 opens a formula PDF, and one
' click can combine all three. Handlers whose names end in F also build pt data before printing or
' CSV output, and stop with a message box if that fails.
Option Strict Off

Partial Public Class JMENU2_K732
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Passed together with the literal 887 to every JIS前07 and JS印 call in this class, so changing
    ''' it changes those arguments in all handlers at once.
    ''' </summary>
    Private Const StHcd組 As Integer = 300

    ''' <summary>
    ''' F handler for code "7324". Besides the steps it shares with 様070324_Click, it runs a 36-step
    ''' preprocessing loop and two kou updates, and it prepares pt data before printing or CSV
    ''' output.
    ''' </summary>
    Protected Sub 様070324F_Click(sender As Object, e As EventArgs) Handles 様070324F.Click
        Dim s As Integer
        s = 0

        ' Called before any check box is read. The same code string goes to every later call in
        ' this handler, and the paired handler 様070324_Click passes the same code.
        Prs_処理Ctrl("7324")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            ' A nonzero gLock skips both the preprocessing and the update, but the redirect after
            ' this block still runs.
            If gLock = 0 Then
                ' mae stays open for the whole loop and is closed in Finally even if a call
                ' throws. There is no Catch, so an exception leaves the handler, and the kou
                ' update and the redirect are skipped.
                mae.Open()
                Try
                '前処理呼び出し
                For s = 1 To 36
                    ' Runs once for each s from 1 to 36 with "JISY08KF731". The call after the
                    ' loop uses "JISY08KF732" with 0, so 37 calls are made in all, in that order.
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7324", Mn.複保F, StHcd組, 887)
                Next s
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7324", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae has been closed, so the two are never open at the
                ' same time in this handler.
                kou.Open()
                Try
                ' The selection values are set as properties on kou, since the update calls below
                ' receive only 0 and the form code.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' F更1 runs before F更2, with the same arguments. The F handlers use this pair,
                ' while the plain handlers use the single J070321更.
                kou.J070321F更1(0, "7324")
                kou.J070321F更2(0, "7324")
                Finally
                kou.Close()
                End Try
            End If
            ' Reached whether or not gLock blocked the update. Response.Redirect with one argument
            ' ends the response by default, so the 処理4 to 処理6 branches below do not run whenever
            ' 処理2 is checked.
            Response.Redirect("J070321F画.aspx")
        End If
        ' PDF作成時のYD145対応
        If 処理4.Checked Or 処理5.Checked Then
            ' Preparation runs once when 処理4, 処理5 or both are checked. The selection fields are
            ' copied onto pt first, because the steps are given only the flag and the form code.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' A failure in any of these eight steps is shown by JMsgBox, and pt is still closed.
            ' The handler then ends, so the print and CSV branches below do not run.
            Try
                ' The first four steps take Mn.複保F and the form code, and the last four take only
                ' the code. They run in numeric order, and a throw skips the remaining steps.
                pt.J070321FS1(Mn.複保F, "7324")
                pt.J070321FS2(Mn.複保F, "7324")
                pt.J070321FS3(Mn.複保F, "7324")
                pt.J070321FS4(Mn.複保F, "7324")
                pt.J070321FS5("7324")
                pt.J070321FS6("7324")
                pt.J070321FS7("7324")
                pt.J070321FS8("7324")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－３（２－４）附表", ex.Message)
                Exit Sub
            Finally
                ' pt is closed here, whether the steps succeed or fail, before the print and CSV
                ' branches run.
                pt.Close()
            End Try
        End If
        ' This check is separate from the preparation above, so with only 処理5 checked, pt data is
        ' prepared but nothing is printed.
        If 処理4.Checked Then
            ' Each handler passes its own value here: 100 in this one, 101 in 様070324_Click, up to
            ' 222 in 様070328F_Click. The values are all distinct within this class.
            Call PriSelSet(100)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－４）附表")

            ' Takes the same selection, flag, StHcd組 and 887 as the preprocessing calls, and runs
            ' after the print window has been requested.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' LOG作成項目へ任意入力項目(HNM.Text)を追加
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－４）附表", "")

            ' Runs last in the print branch, after the log entry, and only when printing was
            ' selected.
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Only sets the CSV name, from the flag, the table id, the title and the file name.
            ' The F handlers use an id ending in F1 and a file name with 附, for example
            ' "JY070324F1" and "実様7-3(2-4)附.csv", where the plain handler uses "JY070324" and
            ' "実様7-3(2-4).csv".
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070324F1", "様式７－３（２－４）附表", "実様7-3(2-4)附.csv")
        End If
        If 処理6.Checked Then
            ' The file name is built from gﾈﾝﾄﾞ formatted with "yyyy", so a year yyyy opens
            ' PDF/J0703021F_yyyy.pdf. Every F handler opens this same file, whatever its form
            ' code.
            Call Window_Open("PDF/J0703021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain handler for "7324". It makes one preprocessing call with "JISY08K7" and 0 and one kou
    ''' update, and it prints, writes CSV and opens the PDF without any pt preparation.
    ''' </summary>
    Protected Sub 様070324_Click(sender As Object, e As EventArgs) Handles 様070324.Click

        ' 処理制御の取得
        Prs_処理Ctrl("7324")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '前処理呼び出し
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7324", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update call, where the F handler makes two.
                kou.J070321更(0, "7324")
                Finally
                kou.Close()
                End Try
            End If
            ' Goes to J070321画.aspx rather than the F page. As in the F handler, this ends the
            ' request, so checking 処理2 together with any output option gives only the redirect.
            Response.Redirect("J070321画.aspx")
        End If
        ' 印刷をボタンクリック時に設定するため
        If 処理4.Checked = True Then
            ' Printing starts directly here, with no pt steps before it, unlike the F handlers.
            Call PriSelSet(101)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－４）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' Logs guserid, gﾈﾝﾄﾞ twice, HNM.Text and the form title. It is written after the
            ' print is requested and before Prs_状況Set.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－４）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070324", "様式７－３（２－４）", "実様7-3(2-4).csv")
        End If
        If 処理6.Checked Then
            ' Opens J0703021_ plus the four-digit year of gﾈﾝﾄﾞ. All plain handlers open this same
            ' file, whatever their form code.
            Call Window_Open("PDF/J0703021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as 様070324F_Click, but with code "7325". The message title, print value 102
    ''' and CSV names change, while the mae ids, the redirect page and the formula PDF stay the
    ''' same.
    ''' </summary>
    Protected Sub 様070325F_Click(sender As Object, e As EventArgs) Handles 様070325F.Click
        Dim s As Integer
        s = 0

        Prs_処理Ctrl("7325")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '前処理呼び出し
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7325", Mn.複保F, StHcd組, 887)
                Next s
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7325", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7325")
                kou.J070321F更2(0, "7325")
                Finally
                kou.Close()
                End Try
            End If
            ' Reached even when gLock skipped the update, and it ends the request before the
            ' output branches.
            Response.Redirect("J070321F画.aspx")
        End If
        ' PDF作成時のYD145対応
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070321FS1(Mn.複保F, "7325")
                pt.J070321FS2(Mn.複保F, "7325")
                pt.J070321FS3(Mn.複保F, "7325")
                pt.J070321FS4(Mn.複保F, "7325")
                pt.J070321FS5("7325")
                pt.J070321FS6("7325")
                pt.J070321FS7("7325")
                pt.J070321FS8("7325")
            Catch ex As Exception
                ' The title names the form for this code, so a failure here shows which handler's
                ' preparation stopped.
                Call JMsgBox("準備処理　様式７－３（２－５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            Call PriSelSet(102)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－５）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－５）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The table id and file name follow the same pattern as for 7324, with 2-5 in place of
            ' 2-4.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070325F1", "様式７－３（２－５）附表", "実様7-3(2-5)附.csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0703021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same as 様070324_Click, but with code "7325" and print value 103.
    ''' </summary>
    Protected Sub 様070325_Click(sender As Object, e As EventArgs) Handles 様070325.Click
        ' 処理制御の取得
        Prs_処理Ctrl("7325")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '前処理呼び出し
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7325", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7325")
                Finally
                kou.Close()
                End Try
            End If
            ' Sends the user to the plain entry page, the same page used by every plain handler.
            Response.Redirect("J070321画.aspx")
        End If
        ' 印刷をボタンクリック時に設定するため
        If 処理4.Checked Then
            Call PriSelSet(103)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－５）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－５）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070325", "様式７－３（２－５）", "実様7-3(2-5).csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0703021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' F handler for code "7326", with print value 104. Its flow is the same as in the other F
    ''' handlers.
    ''' </summary>
    Protected Sub 様070326F_Click(sender As Object, e As EventArgs) Handles 様070326F.Click
        Dim s As Integer
        s = 0

        Prs_処理Ctrl("7326")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '前処理呼び出し
                For s = 1 To 36
                    ' Only the form code differs from the other F handlers. The ids "JISY08KF731"
                    ' and "JISY08KF732" and the 36 steps are the same for every code.
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7326", Mn.複保F, StHcd組, 887)
                Next s
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7326", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7326")
                kou.J070321F更2(0, "7326")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070321F画.aspx")
        End If
        ' PDF作成時のYD145対応
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070321FS1(Mn.複保F, "7326")
                pt.J070321FS2(Mn.複保F, "7326")
                pt.J070321FS3(Mn.複保F, "7326")
                pt.J070321FS4(Mn.複保F, "7326")
                pt.J070321FS5("7326")
                pt.J070321FS6("7326")
                pt.J070321FS7("7326")
                pt.J070321FS8("7326")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－３（２－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            Call PriSelSet(104)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－６）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－６）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070326F1", "様式７－３（２－６）附表", "実様7-3(2-6)附.csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0703021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain handler for code "7326", with print value 105.
    ''' </summary>
    Protected Sub 様070326_Click(sender As Object, e As EventArgs) Handles 様070326.Click

        ' 処理制御の取得
        Prs_処理Ctrl("7326")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '前処理呼び出し
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7326", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The code passed here must match the one given to Prs_処理Ctrl and the
                ' preprocessing call above, since each call takes it separately.
                kou.J070321更(0, "7326")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070321画.aspx")
        End If
        ' 印刷をボタンクリック時に設定するため
        If 処理4.Checked = True Then
            Call PriSelSet(105)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－６）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－６）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070326", "様式７－３（２－６）", "実様7-3(2-6).csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0703021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' F handler for code "7327". Here the print value moves from the 100s to 220.
    ''' </summary>
    Protected Sub 様070327F_Click(sender As Object, e As EventArgs) Handles 様070327F.Click
        Dim s As Integer
        s = 0

        Prs_処理Ctrl("7327")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '前処理呼び出し
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7327", Mn.複保F, StHcd組, 887)
                Next s
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7327", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7327")
                kou.J070321F更2(0, "7327")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070321F画.aspx")
        End If
        ' PDF作成時のYD145対応
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070321FS1(Mn.複保F, "7327")
                pt.J070321FS2(Mn.複保F, "7327")
                pt.J070321FS3(Mn.複保F, "7327")
                pt.J070321FS4(Mn.複保F, "7327")
                pt.J070321FS5("7327")
                pt.J070321FS6("7327")
                pt.J070321FS7("7327")
                pt.J070321FS8("7327")
            Catch ex As Exception
                ' On failure the handler exits after this message, so nothing for 7327 is printed,
                ' logged or written to CSV.
                Call JMsgBox("準備処理　様式７－３（２－７）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            Call PriSelSet(220)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－７）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－７）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070327F1", "様式７－３（２－７）附表", "実様7-3(2-7)附.csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0703021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain handler for code "7327", with print value 221.
    ''' </summary>
    Protected Sub 様070327_Click(sender As Object, e As EventArgs) Handles 様070327.Click
        ' 処理制御の取得
        Prs_処理Ctrl("7327")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '前処理呼び出し
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7327", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7327")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070321画.aspx")
        End If
        ' 印刷をボタンクリック時に設定するため
        If 処理4.Checked Then
            Call PriSelSet(221)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－７）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－７）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' A plain CSV id without the F1 suffix, and a file name without 附.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070327", "様式７－３（２－７）", "実様7-3(2-7).csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0703021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' F handler for code "7328", with print value 222. Its preprocessing, update and preparation
    ''' steps match the other F handlers except for the code.
    ''' </summary>
    Protected Sub 様070328F_Click(sender As Object, e As EventArgs) Handles 様070328F.Click
        Dim s As Integer
        s = 0

        Prs_処理Ctrl("7328")
        '前処理受け渡し情報の設定
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                '前処理呼び出し
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7328", Mn.複保F, StHcd組, 887)
                Next s
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7328", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7328")
                kou.J070321F更2(0, "7328")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070321F画.aspx")
        End If
        ' PDF作成時のYD145対応
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070321FS1(Mn.複保F, "7328")
                pt.J070321FS2(Mn.複保F, "7328")
                pt.J070321FS3(Mn.複保F, "7328")
                pt.J070321FS4(Mn.複保F, "7328")
                pt.J070321FS5("7328")
                pt.J070321FS6("7328")
                pt.J070321FS7("7328")
                pt.J070321FS8("7328")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－３（２－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' The value 222 is distinct from those of the other handlers in this class.
            Call PriSelSet(222)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－３（２－８）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－８）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Follows the F handler pattern: the id ends in F1 and the file name carries 附.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070328F1", "様式７－３（２－８）附表", "実様7-3(2-8)附.csv")
        End If
        If 処理6.Checked Then
            ' Opens the same F formula PDF as the other F handlers, named from the "yyyy" form of
            ' gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J0703021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub
End Class
