' Handles the 様式７－３ buttons for form codes 7322 to 7326, and each handler does the work selected
' by the 処理 controls for its own four-digit code. When 処理2 is checked, preparation through mae and
' kou runs (only while gLock is 0), and then the page redirects, which ends the request. When 処理4
' or 処理5 is checked, each F handler first runs eight pt aggregation steps; 処理4 then prints through
' JPRINT.aspx and 処理5 sets up a CSV file. 処理6 opens a PDF for the year. The handlers share gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and Mn.複保F, and differ in code, print number and output names.
Imports System.Data.SqlClient

Partial Public Class JMENU1_K732
    Inherits System.Web.UI.Page

    '********************************************************************************
    '　機能：様式７－３（２－２）ボタン処理 (F)
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070322F_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070322F.Click
        Dim i As Integer = 0
        ' Starts True and is cleared only by the Catch below. The print and CSV branches test it,
        ' so a failed aggregation suppresses both outputs, while the 処理6 PDF branch still runs in
        ' this handler.
        Dim 集計OK As Boolean = True

        ' Runs first with the form code "7322", before any branch. The same code is passed to
        ' every later preparation and aggregation call in this handler.
        Prs_処理Ctrl("7322")

        If 処理2.Checked = True Then
            ' With any nonzero gLock, the preparation is skipped but the redirect below still
            ' happens.
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                ' Opened before the Try so that the Finally always closes it. An exception from
                ' JIS前07 still propagates after the close, so kou and the redirect are skipped.
                mae.Open()
                Try
                ' Calls JIS前07 36 times under "JISY08KF731" with i = 1 to 36, then once under
                ' "JISY08KF732" with 0. That makes 37 calls on one open mae, all with form code
                ' "7322".
                For i = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7322", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7322", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                ' These three properties are assigned before the update calls, because J070321F更1
                ' and J070321F更2 receive only 0 and the form code as arguments.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' J070321F更1 runs before J070321F更2 on the same open kou; if the first throws, the
                ' second does not run.
                kou.J070321F更1(0, "7322")
                kou.J070321F更2(0, "7322")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect(String) ends the response. When 処理2 is checked, none of the later
            ' branches run in this request.
            Response.Redirect("J070321F画.aspx")
        End If

        ' Runs when either 処理4 or 処理5 is checked. If both are checked, the aggregation runs once
        ' and both the print and CSV branches follow.
        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            '集計処理
            pt.Open()

            ' These five properties are set after Open and before any FS step runs.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Eight steps run in a fixed order. FS1 to FS4 also receive Mn.複保F; FS5 to FS8
                ' receive only the form code. An exception at any step skips the remaining steps.
                pt.J070321FS1(Mn.複保F, "7322")
                pt.J070321FS2(Mn.複保F, "7322")
                pt.J070321FS3(Mn.複保F, "7322")
                pt.J070321FS4(Mn.複保F, "7322")
                pt.J070321FS5("7322")
                pt.J070321FS6("7322")
                pt.J070321FS7("7322")
                pt.J070321FS8("7322")
            Catch ex As Exception
                ' Shows the exception message under a title naming the form and records the
                ' failure instead of leaving the handler. The Finally still closes pt on both
                ' paths.
                JMsgBox("準備処理　様式７－３（２－２）附表", ex.Message)
                集計OK = False

            Finally
                pt.Close()
            End Try

        End If

        ' AndAlso makes printing depend on a successful aggregation in the same request.
        If 処理4.Checked = True AndAlso 集計OK Then
            ' Each handler passes its own value here. The values in this file run from 96 to 104,
            ' one higher for each handler in file order.
            PriSelSet(96)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－２）附表")
            ' Receives 887, the same value the JIS前07 calls use.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' Records guserid, gﾈﾝﾄﾞ (passed twice), HNM.Text and a description naming the form
            ' that was printed.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－２）附表", "")
            ' Called last in the print branch, after the log entry.
            Prs_状況Set()
        End If

        ' Guarded by 集計OK like printing, so no CSV is set up after a failed aggregation.
        If 処理5.Checked = True AndAlso 集計OK Then
            '様式7-3(2-2)附表
            CSVFILE_NAME_SET(Mn.複保F, "JY070322F1", "様式７－３（２－２）附表", "実様7-3(2-2)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The path is built from gﾈﾝﾄﾞ formatted with "yyyy". For a date in 2021 it gives
            ' PDF/J0703021F_2021.pdf, and the form code plays no part.
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '　機能：様式７－３（２－２）ボタン処理 
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070322_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070322.Click
        ' This variant has no aggregation step, so 処理4 and 処理5 go straight to output.
        Prs_処理Ctrl("7322")

        If 処理2.Checked = True Then
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                mae.Open()
                Try
                ' Makes one JIS前07 call under "JISY08K7" with index 0, not the 37 calls the F
                ' handlers make.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7322", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update call, J070321更, replaces the two F updates. It too depends on
                ' the three properties set just before it.
                kou.J070321更(0, "7322")
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects to J070321画.aspx rather than the F page. As in the F handler, this ends
            ' the request, so the branches below run only when 処理2 is unchecked.
            Response.Redirect("J070321画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number 97, one above the F handler for the same form.
            PriSelSet(97)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－２）")
            'プリント制御ファイルの登録(JPRNF)
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' Logs the same fields as the F print branch, with a description that lacks 附表.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－２）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            '様式7-3(2-2)
            CSVFILE_NAME_SET(Mn.複保F, "JY070322", "様式７－３（２－２）", "実様7-3(2-2).csv")
        End If
        If 処理6.Checked = True Then
            ' Uses the non-F PDF name J0703021_ with the year from gﾈﾝﾄﾞ, the same file for every
            ' non-F handler here.
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '　機能：様式７－３（２－３）ボタン処理 (F)
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070323F_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070323F.Click
        Dim i As Integer = 0

        ' Same flow as the 7322 F handler with code "7323", except for how an aggregation failure
        ' is handled below.
        Prs_処理Ctrl("7323")

        If 処理2.Checked = True Then
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                mae.Open()
                Try
                ' Again 36 indexed "JISY08KF731" calls followed by one "JISY08KF732" call, all
                ' with "7323".
                For i = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7323", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7323", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7323")
                kou.J070321F更2(0, "7323")
                Finally
                kou.Close()
                End Try
            End If
            ' All F handlers redirect to the same J070321F画.aspx whatever their form code.
            Response.Redirect("J070321F画.aspx")
        End If

        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            '集計処理
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Same eight-step sequence as for 7322, now with "7323".
                pt.J070321FS1(Mn.複保F, "7323")
                pt.J070321FS2(Mn.複保F, "7323")
                pt.J070321FS3(Mn.複保F, "7323")
                pt.J070321FS4(Mn.複保F, "7323")
                pt.J070321FS5("7323")
                pt.J070321FS6("7323")
                pt.J070321FS7("7323")
                pt.J070321FS8("7323")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－３）附表", ex.Message)
                ' Leaves the handler at once. The Finally still closes pt before returning, and
                ' print, CSV and PDF are all skipped, so no flag is needed.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        ' Reached only when aggregation succeeded or did not run, because failure exits above.
        If 処理4.Checked = True Then
            ' Print number 98.
            PriSelSet(98)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－３）附表")
            'プリント制御ファイルの登録(JPRNF)
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－３）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            '様式7-3(2-3)附表
            CSVFILE_NAME_SET(Mn.複保F, "JY070323F1", "様式７－３（２－３）附表", "実様7-3(2-3)附.csv")
        End If
        If 処理6.Checked = True Then
            ' All F handlers open the same J0703021F_ PDF, so only the year changes the file.
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '　機能：様式７－３（２－３）ボタン処理
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070323_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070323.Click
        ' Non-F flow for "7323": one JIS前07 call, one update, no aggregation.
        Prs_処理Ctrl("7323")

        If 処理2.Checked = True Then
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7323", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7323")
                Finally
                kou.Close()
                End Try
            End If
            ' Every non-F handler redirects to this same page.
            Response.Redirect("J070321画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number 99.
            PriSelSet(99)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－３）")
            'プリント制御ファイルの登録(JPRNF)
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－３）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            '様式7-3(2-3)
            CSVFILE_NAME_SET(Mn.複保F, "JY070323", "様式７－３（２－３）", "実様7-3(2-3).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '　機能：様式７－３（２－４）ボタン処理 (F)
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070324F_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070324F.Click
        Dim i As Integer = 0

        ' F flow for "7324", with the same 37 preparation calls, eight aggregation steps and Exit
        ' Sub on failure as the 7323 F handler.
        Prs_処理Ctrl("7324")

        If 処理2.Checked = True Then
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                mae.Open()
                Try
                For i = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7324", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7324", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "7324")
                kou.J070321F更2(0, "7324")
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the request whenever 処理2 is checked, whatever gLock was.
            Response.Redirect("J070321F画.aspx")
        End If

        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            '集計処理
            pt.Open()
            ' The pt properties again precede the FS steps that use them.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070321FS1(Mn.複保F, "7324")
                pt.J070321FS2(Mn.複保F, "7324")
                pt.J070321FS3(Mn.複保F, "7324")
                pt.J070321FS4(Mn.複保F, "7324")
                pt.J070321FS5("7324")
                pt.J070321FS6("7324")
                pt.J070321FS7("7324")
                pt.J070321FS8("7324")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－４）附表", ex.Message)
                ' Exits after the message, with pt closed by the Finally.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number 100.
            PriSelSet(100)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－４）附表")
            'プリント制御ファイルの登録(JPRNF)
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－４）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            '様式7-3(2-4)附表
            CSVFILE_NAME_SET(Mn.複保F, "JY070324F1", "様式７－３（２－４）附表", "実様7-3(2-4)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '　機能：様式７－３（２－４）ボタン処理
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070324_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070324.Click
        ' Non-F flow for "7324".
        Prs_処理Ctrl("7324")

        If 処理2.Checked = True Then
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7324", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7324")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070321画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number 101.
            PriSelSet(101)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－４）")
            'プリント制御ファイルの登録(JPRNF)
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－４）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            '様式7-3(2-4)
            CSVFILE_NAME_SET(Mn.複保F, "JY070324", "様式７－３（２－４）", "実様7-3(2-4).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '　機能：様式７－３（２－５）ボタン処理 (F)
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070325F_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070325F.Click
        ' F flow for "7325"; the loop counter i is used only by the 36-step preparation loop.
        Dim i As Integer = 0

        Prs_処理Ctrl("7325")

        If 処理2.Checked = True Then
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                mae.Open()
                Try
                ' Produces 37 preparation calls with "7325", as in the other F handlers.
                For i = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7325", Mn.複保F, StHcd組, 887)
                Next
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
            ' The redirect ends the request, so the aggregation below cannot run in the same click
            ' as 処理2.
            Response.Redirect("J070321F画.aspx")
        End If

        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            '集計処理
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
                JMsgBox("準備処理　様式７－３（２－５）附表", ex.Message)
                ' On failure, returns after the message; the Finally closes pt first.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number 102.
            PriSelSet(102)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－５）附表")
            'プリント制御ファイルの登録(JPRNF)
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－５）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            '様式7-3(2-5)附表
            CSVFILE_NAME_SET(Mn.複保F, "JY070325F1", "様式７－３（２－５）附表", "実様7-3(2-5)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '　機能：様式７－３（２－５）ボタン処理 
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070325_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070325.Click
        ' Non-F flow for "7325".
        Prs_処理Ctrl("7325")

        If 処理2.Checked = True Then
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                mae.Open()
                Try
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
            Response.Redirect("J070321画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number 103.
            PriSelSet(103)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－５）")
            'プリント制御ファイルの登録(JPRNF)
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－５）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            '様式7-3(2-5)
            CSVFILE_NAME_SET(Mn.複保F, "JY070325", "様式７－３（２－５）", "実様7-3(2-5).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '　機能：様式７－３（２－６）ボタン処理 (F)
    '　引数：
    '　機能：
    '　備考：
    '********************************************************************************
    Protected Sub 様070326F_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070326F.Click
        ' F flow for "7326", the last form code here; no non-F handler for it appears in this
        ' file.
        Dim i As Integer = 0

        Prs_処理Ctrl("7326")

        If 処理2.Checked = True Then
            If gLock = 0 Then     'スタートフラグ＝０の場合初期処理を起動する
                mae.Open()
                Try
                ' The same 36 indexed calls plus one closing "JISY08KF732" call, now with "7326".
                For i = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7326", Mn.複保F, StHcd組, 887)
                Next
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
            ' Same F redirect target as the other F handlers.
            Response.Redirect("J070321F画.aspx")
        End If

        If (処理4.Checked = True) Or (処理5.Checked = True) Then
            '集計処理
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Eight steps in the same order, with "7326".
                pt.J070321FS1(Mn.複保F, "7326")
                pt.J070321FS2(Mn.複保F, "7326")
                pt.J070321FS3(Mn.複保F, "7326")
                pt.J070321FS4(Mn.複保F, "7326")
                pt.J070321FS5("7326")
                pt.J070321FS6("7326")
                pt.J070321FS7("7326")
                pt.J070321FS8("7326")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－６）附表", ex.Message)
                ' Exits after showing the error, so print, CSV and PDF output are skipped for this
                ' click.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number 104, the highest in this file.
            PriSelSet(104)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－６）附表")
            'プリント制御ファイルの登録(JPRNF)
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－６）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            '様式7-3(2-6)附表
            CSVFILE_NAME_SET(Mn.複保F, "JY070326F1", "様式７－３（２－６）附表", "実様7-3(2-6)附.csv")
        End If
        If 処理6.Checked = True Then
            ' Opens the shared F PDF for gﾈﾝﾄﾞ's year, whether or not aggregation was selected.
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
