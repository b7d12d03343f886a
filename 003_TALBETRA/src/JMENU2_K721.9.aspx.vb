' Handles the button clicks that drive preparation, printing, CSV output and formula-PDF display
' for form 7-2 items (1-3) to (1-5), plus their 附表 and 附表続紙 sheets. Each handler first passes its
' form code to Prs_処理Ctrl, then acts on the checked option boxes. 処理2 rebuilds data through mae
' and then kou and redirects to an edit page. 処理4 and 処理5 first run the pt calculation steps;
' after that, 処理4 queues a print job and 処理5 writes a CSV. 処理6 opens a PDF chosen by year. mae,
' kou and pt are closed in Finally blocks, and one form-code string ties all calls of a handler to
' the same form.
Option Explicit On

Imports System.Web.UI

Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

    '別紙２借対照表 最大値データ
    Private Const StHcd組 As Integer = 300

    ''' <summary>
    ''' 附表続紙 for (1-3) under code 7213Z. Data preparation walks 60 indexed slots and then one more
    ''' call, and the edit page is J070211FZ画.
    ''' </summary>
    Protected Sub 様070213FZ_Click(sender As Object, e As EventArgs) Handles 様070213FZ.Click
        ' Loop counter for the 60 JIS前07 calls below; it is passed to each call as the slot index.
        Dim i As Integer = 0

        '処理制御 資源化資産
        Prs_処理Ctrl("7213Z")

        ' Once this branch runs, it ends in a redirect, so the print, CSV and PDF branches below
        ' are not reached in the same click.
        If 処理2.Checked Then
            ' When gLock is nonzero the stored data is not touched, but the redirect below still
            ' takes the user to the edit page.
            If gLock = 0 Then
                mae.Open()
                Try
                ' Calls JIS前07 once for each index 1 to 60 on JISY08KF721, always with StHcd組
                ' (300) and 887. If any call throws, Finally closes mae and the exception
                ' propagates, so the JISY08KF722 call and the kou step are skipped.
                For i = 1 To 60

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7213Z", Mn.複保F, StHcd組, 887)

                Next
                ' Runs once with index 0 on JISY08KF722, only after all 60 indexed calls have
                ' returned.
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7213Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try


                ' kou is opened only after mae has been closed, so the two never stay open
                ' together.
                kou.Open()
                Try


                ' The update calls take only 0 and the form code, so year and code context must be
                ' copied onto kou first.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "7213Z")
                ' Runs after 更1 has returned; a throw in 更1 skips it, and Finally still closes
                ' kou.
                kou.J070211FZ更2(0, "7213Z")
                Finally
                '処理制御 資源化資産
                kou.Close()
                End Try
            End If
            ' Response.Redirect(url) ends the response, so nothing after this line in the handler
            ' runs.
            Response.Redirect("J070211FZ画.aspx")
        End If

        ' Print and CSV both need the pt results, so the calculation runs once for either box; VB
        ' Or evaluates both checks.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            ' Unlike kou, pt also receives the year-month (gﾈﾝｹﾞﾂ) and gdiv.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            pt.gdiv = Me.gdiv

            Try
                ' FS1 to FS4 take Mn.複保F and the code, FS5 to FS8 take only the code. They run in
                ' order, and the first exception skips the rest.
                pt.J070211FS1(Mn.複保F, "7213Z")
                pt.J070211FS2(Mn.複保F, "7213Z")
                pt.J070211FS3(Mn.複保F, "7213Z")
                pt.J070211FS4(Mn.複保F, "7213Z")
                pt.J070211FS5("7213Z")
                pt.J070211FS6("7213Z")
                pt.J070211FS7("7213Z")
                pt.J070211FS8("7213Z")
            Catch exception As Exception
                ' Shows the step title with the exception text; Exit Sub then skips print, CSV and
                ' PDF, while Finally still closes pt.
                JMsgBox("準備処理　様式７－２（１－３）附表続紙", exception.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' Print selection number; each handler passes its own value, from 45 to 52.
            Dim SNo = 45
            PriSelSet(SNo)
            'Print
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－３）附表続紙印刷")

            '印刷ﾊﾟﾗﾒｰﾀｲﾝｻｰﾄ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            ' gﾈﾝﾄﾞ is passed for both year arguments, with the name from HNM.Text and the print
            ' title as the log detail.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－３）附表続紙", "")

            ' Runs after the print job and the log entry have been queued.
            Prs_状況Set()
        End If

        ' Reached only if the pt steps above succeeded, since a failure exits the handler first.
        If 処理5.Checked Then
            'ＣＳＶファイル出力
            'ファイル名取得及び作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070213FZ1", "様式７－２（１－３）附表続紙", "実様7-2(1-3)附続.csv")
        End If

        '2020/10/29 add start 
        If 処理6.Checked Then
            ' File name uses the four-digit year of gﾈﾝﾄﾞ: a year value in 2021 opens
            ' PDF/J0702011FZ_2021.pdf.
            Window_Open("PDF/J0702011FZ_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
        '2020/10/29 add end 


    End Sub

    ''' <summary>
    ''' Main sheet (1-3) under code 7213. Preparation is a single JIS前07 call, and no pt step runs,
    ''' so print and CSV use the data as already stored.
    ''' </summary>
    Protected Sub 様070213_Click(sender As Object, e As EventArgs) Handles 様070213.Click

        '処理制御 普通財産
        Prs_処理Ctrl("7213")

        ' As in the other handlers, this branch ends in a redirect that stops the handler.
        If 処理2.Checked Then
            If gLock = 0 Then
                ' One call with index 0 on JISY08K7, unlike the 60-slot loop of the 附表 handlers.
                mae.Open()
                Try

                'JISY08K7 （各明細）→実様式７－２(1-3)→実様式７－２(1-3)附表→ 実様式7-2(1-3)附続
                '各(1-1)(1-2)計データのHEADクリア
                'JISY08KF501 社会資本に供する公共用財産（実様6)
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7213", Mn.複保F, StHcd組, 887)

                Finally
                mae.Close()
                End Try

                ' Started only after mae has closed without an exception.
                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Receives both the main code and its continuation code 7213Z, so one update
                ' covers both codes.
                kou.J070211更(0, "7213", "7213Z")
                Finally
                kou.Close()
                End Try
            End If
            ' Main-sheet edit page, shared by the 7214 and 7215 main handlers.
            Response.Redirect("J070211画.aspx")
        End If

        If 処理4.Checked Then
            ' Print selection 46 for the main (1-3) sheet.
            Dim SNo = 46
            PriSelSet(SNo)
            'Print
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－３）印刷")

            '印刷ﾊﾟﾗﾒｰﾀｲﾝｻｰﾄ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－３）", "")

            Prs_状況Set()

        End If

        ' No pt calculation precedes this export in this handler.
        If 処理5.Checked Then
            'ＣＳＶファイル出力
            'ファイル名取得及び作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070213", "様式７－２（１－３）", "実様7-2(1-3).csv")
        End If

        '2020/10/29 add start 
        If 処理6.Checked Then
            ' Same PDF name pattern as the 7214 and 7215 main handlers, so all three open the same
            ' year's file.
            Window_Open("PDF/J0702011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
        '2020/10/29 add end 
    End Sub


    ''' <summary>
    ''' 附表 for (1-4). Every call uses code 7214, the same code the 様070214 handler passes, while the
    ''' update methods and edit page follow the 附表 (F) pattern.
    ''' </summary>
    Protected Sub 様070214F_Click(sender As Object, e As EventArgs) Handles 様070214F.Click
        Dim i As Integer = 0

        '処理制御 非資源化資産
        Prs_処理Ctrl("7214")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Same 60-slot preparation as the 続紙 handlers, keyed by 7214.
                For i = 1 To 60

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7214", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7214", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Uses the F update pair rather than the FZ pair, in the same 更1-then-更2 order.
                kou.J070211F更1(0, "7214")
                kou.J070211F更2(0, "7214")
                '処理制御 非資源化資産
                Finally
                kou.Close()
                End Try
            End If
            ' 附表 edit page, shared with the 7215 附表 handler.
            Response.Redirect("J070211F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            pt.gdiv = Me.gdiv


            Try
                pt.J070211FS1(Mn.複保F, "7214")
                pt.J070211FS2(Mn.複保F, "7214")
                pt.J070211FS3(Mn.複保F, "7214")
                pt.J070211FS4(Mn.複保F, "7214")
                pt.J070211FS5("7214")
                pt.J070211FS6("7214")
                pt.J070211FS7("7214")
                pt.J070211FS8("7214")
            Catch exception As Exception
                ' Title names the (1-4) 附表; Exit Sub skips the print, CSV and PDF branches.
                JMsgBox("準備処理　様式７－２（１－４）附表", exception.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' Print selection 47.
            Dim SNo = 47
            PriSelSet(SNo)
            'Print
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－４）附表印刷")

            '印刷ﾊﾟﾗﾒｰﾀｲﾝｻｰﾄ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－４）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            'ＣＳＶファイル出力
            'ファイル名取得及び作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070214F1", "様式７－２（１－４）附表", "実様7-2(1-4)附.csv")
        End If

        '2020/10/29 add start 
        If 処理6.Checked Then
            ' PDF name uses the F_ prefix, the same file as the 7215 附表 handler.
            Window_Open("PDF/J0702011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
        '2020/10/29 add end 

    End Sub

    ''' <summary>
    ''' 附表続紙 for (1-4) under 7214Z; its steps match the 7213Z handler except for the code and
    ''' titles.
    ''' </summary>
    Protected Sub 様070214FZ_Click(sender As Object, e As EventArgs) Handles 様070214FZ.Click
        Dim i As Integer = 0

        '処理制御 非資源化資産
        Prs_処理Ctrl("7214Z")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 60 indexed calls, then the index-0 call on JISY08KF722, all keyed by 7214Z.
                For i = 1 To 60

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7214Z", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7214Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try


                kou.Open()
                Try


                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' FZ update pair, run in order, with kou closed in Finally.
                kou.J070211FZ更1(0, "7214Z")
                kou.J070211FZ更2(0, "7214Z")
                '処理制御 非資源化資産
                Finally
                kou.Close()
                End Try
            End If
            ' Same 続紙 edit page as the 7213Z and 7215Z handlers.
            Response.Redirect("J070211FZ画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            pt.gdiv = Me.gdiv

            Try
                pt.J070211FS1(Mn.複保F, "7214Z")
                pt.J070211FS2(Mn.複保F, "7214Z")
                pt.J070211FS3(Mn.複保F, "7214Z")
                pt.J070211FS4(Mn.複保F, "7214Z")
                pt.J070211FS5("7214Z")
                pt.J070211FS6("7214Z")
                pt.J070211FS7("7214Z")
                pt.J070211FS8("7214Z")
            Catch exception As Exception
                ' On a pt failure, the error is reported under the (1-4) 続紙 title and the handler
                ' stops.
                JMsgBox("準備処理　様式７－２（１－４）附表続紙", exception.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' Print selection 48.
            Dim SNo = 48
            PriSelSet(SNo)
            'Print
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－４）附表続紙印刷")

            '印刷ﾊﾟﾗﾒｰﾀｲﾝｻｰﾄ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－４）附表続紙", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            'ＣＳＶファイル出力
            'ファイル名取得及び作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070214FZ1", "様式７－２（１－４）附表続紙", "実様7-2(1-4)附続.csv")
        End If

        '2020/10/29 add start 
        If 処理6.Checked Then
            ' Same FZ PDF as the other 続紙 handlers for the given year.
            Window_Open("PDF/J0702011FZ_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
        '2020/10/29 add end 

    End Sub


    ''' <summary>
    ''' Main sheet (1-4) under 7214, with a single preparation call and one combined update for 7214
    ''' and 7214Z.
    ''' </summary>
    Protected Sub 様070214_Click(sender As Object, e As EventArgs) Handles 様070214.Click

        '処理制御 非資源化資産
        Prs_処理Ctrl("7214")


        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                'JISY08K7 （各明細）→実様式７－２(1-4)→実様式７－２(1-4)附表(Z)→ 実様式7-2（1-4)附続
                '各(1-1)(1-2)計データのHEADクリア
                'JISY08KF501 社会資本に供する公共用財産（実様6)
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7214", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try


                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Passes the continuation code 7214Z alongside the main code.
                kou.J070211更(0, "7214", "7214Z")
                Finally
                kou.Close()
                End Try
            End If
            ' Main-sheet edit page; the handler stops here.
            Response.Redirect("J070211画.aspx")
        End If


        If 処理4.Checked Then
            ' Print selection 49.
            Dim SNo = 49
            PriSelSet(SNo)
            'Print
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－４）印刷")

            '印刷ﾊﾟﾗﾒｰﾀｲﾝｻｰﾄ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－４）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            'ＣＳＶファイル出力
            'ファイル名取得及び作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070214", "様式７－２（１－４）", "実様7-2(1-4).csv")
        End If

        '2020/10/29 add start 
        If 処理6.Checked Then
            ' Main-sheet PDF for the year.
            Window_Open("PDF/J0702011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
        '2020/10/29 add end 

    End Sub
    ''' <summary>
    ''' 附表 for (1-5); all calls use code 7215, the same code passed by the 様070215 main handler.
    ''' </summary>
    Protected Sub 様070215F_Click(sender As Object, e As EventArgs) Handles 様070215F.Click
        Dim i As Integer = 0

        '処理制御 資源化資産
        Prs_処理Ctrl("7215")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 60 indexed preparation calls keyed by 7215, followed by the JISY08KF722 call.
                For i = 1 To 60

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7215", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7215", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try


                kou.Open()
                Try


                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' F update pair for 7215, 更1 before 更2.
                kou.J070211F更1(0, "7215")
                kou.J070211F更2(0, "7215")
                '処理制御 資源化資産
                Finally
                kou.Close()
                End Try
            End If
            ' Same 附表 edit page as the 7214 附表 handler.
            Response.Redirect("J070211F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            pt.gdiv = Me.gdiv

            Try
                pt.J070211FS1(Mn.複保F, "7215")
                pt.J070211FS2(Mn.複保F, "7215")
                pt.J070211FS3(Mn.複保F, "7215")
                pt.J070211FS4(Mn.複保F, "7215")
                pt.J070211FS5("7215")
                pt.J070211FS6("7215")
                pt.J070211FS7("7215")
                pt.J070211FS8("7215")
            Catch exception As Exception
                ' Error title for the (1-5) 附表; the remaining branches are skipped.
                JMsgBox("準備処理　様式７－２（１－５）附表", exception.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' Print selection 50.
            Dim SNo = 50
            PriSelSet(SNo)
            'Print
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－５）附表印刷")

            '印刷ﾊﾟﾗﾒｰﾀｲﾝｻｰﾄ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－５）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            'ＣＳＶファイル出力
            'ファイル名取得及び作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070215F1", "様式７－２（１－５）附表", "実様7-2(1-5)附.csv")
        End If

        '2020/10/29 add start 
        If 処理6.Checked Then
            ' F-prefixed PDF for the year.
            Window_Open("PDF/J0702011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
        '2020/10/29 add end 

    End Sub

    ''' <summary>
    ''' 附表続紙 for (1-5) under 7215Z, following the same steps as the other 続紙 handlers.
    ''' </summary>
    Protected Sub 様070215FZ_Click(sender As Object, e As EventArgs) Handles 様070215FZ.Click
        Dim i As Integer = 0

        '処理制御 非資源化資産
        Prs_処理Ctrl("7215Z")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' 60 indexed calls and then the summary call, keyed by 7215Z.
                For i = 1 To 60

                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7215Z", Mn.複保F, StHcd組, 887)

                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7215Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try


                kou.Open()
                Try


                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' FZ update pair for 7215Z.
                kou.J070211FZ更1(0, "7215Z")
                kou.J070211FZ更2(0, "7215Z")
                '処理制御 非資源化資産
                Finally
                kou.Close()
                End Try
            End If
            ' 続紙 edit page; the handler ends here.
            Response.Redirect("J070211FZ画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = Me.gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = Me.gﾈﾝﾄﾞ
            pt.gdiv = Me.gdiv

            Try
                pt.J070211FS1(Mn.複保F, "7215Z")
                pt.J070211FS2(Mn.複保F, "7215Z")
                pt.J070211FS3(Mn.複保F, "7215Z")
                pt.J070211FS4(Mn.複保F, "7215Z")
                pt.J070211FS5("7215Z")
                pt.J070211FS6("7215Z")
                pt.J070211FS7("7215Z")
                pt.J070211FS8("7215Z")
            Catch exception As Exception
                ' Error title for the (1-5) 続紙; pt is still closed by Finally.
                JMsgBox("準備処理　様式７－２（１－５）附表続紙", exception.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked Then
            ' Print selection 51.
            Dim SNo = 51
            PriSelSet(SNo)
            'Print
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－５）附表続紙印刷")

            '印刷ﾊﾟﾗﾒｰﾀｲﾝｻｰﾄ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－５）附表続紙", "")

            Prs_状況Set()
        End If

        If 処理5.Checked Then
            'ＣＳＶファイル出力
            'ファイル名取得及び作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070215FZ1", "様式７－２（１－５）附表続紙", "実様7-2(1-5)附続.csv")
        End If

        '2020/10/29 add start 
        If 処理6.Checked Then
            ' FZ-prefixed PDF for the year.
            Window_Open("PDF/J0702011FZ_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
        '2020/10/29 add end 

    End Sub
    ''' <summary>
    ''' Main sheet (1-5) under 7215, with one preparation call, one combined update and no pt step
    ''' before print or CSV.
    ''' </summary>
    Protected Sub 様070215_Click(sender As Object, e As EventArgs) Handles 様070215.Click

        '処理制御 非資源化資産
        Prs_処理Ctrl("7215")

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try

                'JISY08K7 （各明細）→実様式７－２(1-5)→実様式７－２(1-5)附表(Z)→ 実様式7-2（1-5)附続
                '各(1-1)(1-2)計データのHEADクリア
                'JISY08KF501 社会資本に供する公共用財産（実様6)
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7215", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try


                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Passes continuation code 7215Z so the update also covers it.
                kou.J070211更(0, "7215", "7215Z")
                Finally
                kou.Close()
                End Try
            End If
            ' Main-sheet edit page; the handler stops here.
            Response.Redirect("J070211画.aspx")
        End If

        If 処理4.Checked Then
            ' Print selection 52, the highest in this class.
            Dim SNo = 52
            PriSelSet(SNo)
            'Print
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－５）印刷")

            '印刷ﾊﾟﾗﾒｰﾀｲﾝｻｰﾄ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－５）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            'ＣＳＶファイル出力
            'ファイル名取得及び作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070215", "様式７－２（１－５）", "実様7-2(1-5).csv")
        End If

        '2020/10/29 add start 
        If 処理6.Checked Then
            ' Main-sheet PDF, the same file the 7213 and 7214 main handlers open.
            Window_Open("PDF/J0702011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
        '2020/10/29 add end 

    End Sub

End Class
