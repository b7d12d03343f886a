' Handles the click buttons for several 様式７－２ sheets. Each handler passes its sheet code to
' Prs_処理Ctrl and then acts on whichever of 処理2, 処理4, 処理5 and 処理6 are ticked. Data processing reads
' prior-period values through mae. It then copies gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ into kou,
' runs the update and redirects to an entry screen. The 附表 handlers, whose names end in F or FZ,
' run eight pt.J070211FS steps before printing or exporting, and a failure there ends the click.
' The plain handlers print and export without that step.
Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' This is the plain-sheet path. It makes a single JISY08K7 read with index 0 and one combined
    ''' J070211更 update, which gets both the sheet code and its Z-suffixed partner, here "7213" and
    ''' "7213Z".
    ''' </summary>
    Protected Sub 様070213_Click(sender As Object, e As EventArgs) Handles 様070213.Click
        ' This call runs before any checkbox is examined, so it happens on every click, even when
        ' no task is ticked.
        Prs_処理Ctrl("7213")

        'データ処理
        If 処理2.Checked = True Then
            ' When gLock is non-zero, both the read and the update are skipped, but the redirect
            ' below still happens.
            If gLock = 0 Then   'ロックカウントチェックOK
                '前期取得
                mae.Open()
                ' The Finally closes mae even if JIS前07 throws. The exception still propagates, so
                ' the update and the redirect do not run.
                Try
                ' StHcd組 and 887 are passed unchanged to every JIS前07 and JS印 call in this class,
                ' so a change to either must be made in all handlers.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7213", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新
                kou.Open()
                Try
                ' These three values must be copied into kou before the update call, because the
                ' update methods receive only the index and sheet codes as arguments.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211更(0, "7213", "7213Z")
                Finally
                ' kou is closed whether or not the update succeeds. A failed update propagates and
                ' skips the redirect.
                kou.Close()
                End Try
            End If
            ' Response.Redirect with only a URL ends the current response. So when 処理2 is ticked,
            ' the print, CSV and formula blocks below never run on the same click, whatever gLock
            ' was.
            Response.Redirect("J070211画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Then
            ' Each handler passes its own number here, running from 46 to 53 in the order the
            ' handlers appear. A new sheet needs its own value.
            PriSelSet(46)
            ' Every handler opens the same JPRINT.aspx?P=J page; only the window title differs
            ' between sheets.
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－３）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' gﾈﾝﾄﾞ is passed as both the second and the third argument. HNM.Text is read from the
            ' page at the time of the click.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－３）", "")
            ' Only the print path calls this; the CSV and formula outputs leave the status alone.
            Prs_状況Set()
        End If

        'csv作成
        If 処理5.Checked = True Then
            ' Plain sheets export directly, whereas the 附表 handlers run the pt preparation first
            ' whenever 処理5 is ticked.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070213", "様式７－２（１－３）", "実様7-2(1-3).csv")
        End If

        '計算式出力
        If 処理6.Checked = True Then
            ' The "yyyy" date format takes the four-digit year of gﾈﾝﾄﾞ into the file name, so
            ' each year opens its own PDF. The plain 7213, 7214 and 7215 handlers all open the
            ' same J0702011_ file for a given year.
            Call Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' This 附表 handler for 7214 reads JISY08KF721 sixty times plus JISY08KF722 once, updates in two
    ''' steps, and prepares print data through pt before printing or exporting. Its code "7214" is
    ''' the same one the plain 様070214 handler uses.
    ''' </summary>
    Protected Sub 様070214F_Click(sender As Object, e As EventArgs) Handles 様070214F.Click
        ' This is the loop counter for the sixty prior-period reads.
        Dim s As Integer
        Prs_処理Ctrl("7214")

        'データ処理
        If 処理2.Checked = True Then
            If gLock = 0 Then   'ロックカウントチェックOK
                '前期取得
                mae.Open()
                Try
                ' s goes in as the fifth argument, so JISY08KF721 is read for indices 1 through
                ' 60. The single JISY08KF722 call after the loop uses index 0, the same index the
                ' plain handlers use.
                For s = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7214", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7214", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2. Both receive index 0 and the same sheet code, and an
                ' exception in 更1 skips 更2.
                kou.J070211F更1(0, "7214")
                kou.J070211F更2(0, "7214")
                Finally
                kou.Close()
                End Try
            End If
            ' This goes to the F screen, not to the J070211画.aspx used by the plain handlers.
            Response.Redirect("J070211F画.aspx")
        End If

        '印刷・ＣＳＶ準備処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' pt is opened before the Try, and its fields are set before FS1 to FS8 run, so every
            ' step sees the same key values.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' gﾈﾝｹﾞﾂ and gdiv are handed only to pt; the mae and kou calls never receive them.
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The eight steps run in a fixed order. The first four also take Mn.複保F, while the
                ' last four take only the sheet code. An exception in any step skips the rest.
                pt.J070211FS1(Mn.複保F, "7214")
                pt.J070211FS2(Mn.複保F, "7214")
                pt.J070211FS3(Mn.複保F, "7214")
                pt.J070211FS4(Mn.複保F, "7214")
                pt.J070211FS5("7214")
                pt.J070211FS6("7214")
                pt.J070211FS7("7214")
                pt.J070211FS8("7214")
            Catch ex As Exception
                ' The error is shown and the handler ends, so the print and CSV steps below do not
                ' run after a failed preparation.
                Call JMsgBox("準備処理　様式７－２（１－４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked = True Then
            PriSelSet(47)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－４）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－４）附表", "")
            Prs_状況Set()
        End If

        'csv作成
        If 処理5.Checked = True Then
            ' The CSV identifier is JY070214F1 here, while the plain 7214 handler exports under
            ' JY070214.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070214F1", "様式７－２（１－４）附表", "実様7-2(1-4)附.csv")
        End If

        '計算式出力
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' This is the continuation-sheet (附表続紙) counterpart of 様070214F_Click. Every call has the same
    ''' shape but carries "7214Z", the updates use J070211FZ更1 and 更2, and the redirect goes to
    ''' J070211FZ画.aspx.
    ''' </summary>
    Protected Sub 様070214FZ_Click(sender As Object, e As EventArgs) Handles 様070214FZ.Click
        Dim s As Integer
        ' Unlike the F handler, the code passed here already carries the Z suffix. That suffix is
        ' what every later call uses to tell the continuation sheet apart.
        Prs_処理Ctrl("7214Z")

        'データ処理
        If 処理2.Checked = True Then
            If gLock = 0 Then   'ロックカウントチェックOK
                '前期取得
                mae.Open()
                Try
                For s = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7214Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7214Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "7214Z")
                kou.J070211FZ更2(0, "7214Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211FZ画.aspx")
        End If

        '印刷・ＣＳＶ準備処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' These are the same FS1 to FS8 methods the 附表 handlers call; only the code string
                ' "7214Z" marks the continuation sheet.
                pt.J070211FS1(Mn.複保F, "7214Z")
                pt.J070211FS2(Mn.複保F, "7214Z")
                pt.J070211FS3(Mn.複保F, "7214Z")
                pt.J070211FS4(Mn.複保F, "7214Z")
                pt.J070211FS5("7214Z")
                pt.J070211FS6("7214Z")
                pt.J070211FS7("7214Z")
                pt.J070211FS8("7214Z")
            Catch ex As Exception
                ' As in the attached sheet, a failure here is reported and the steps below are
                ' skipped.
                Call JMsgBox("準備処理　様式７－２（１－４）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked = True Then
            PriSelSet(48)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－４）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－４）附表続紙", "")
            Prs_状況Set()
        End If

        'csv作成
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070214FZ1", "様式７－２（１－４）附表続紙", "実様7-2(1-4)附続.csv")
        End If

        '計算式出力
        If 処理6.Checked = True Then
            ' The continuation sheets open a J0702011FZ_ PDF, separate from the J0702011F_ file
            ' used by the 附表 handlers.
            Call Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' This plain 7214 handler follows the same steps as 様070213_Click, passing "7214" and "7214Z"
    ''' as the paired codes to J070211更.
    ''' </summary>
    Protected Sub 様070214_Click(sender As Object, e As EventArgs) Handles 様070214.Click
        Prs_処理Ctrl("7214")

        'データ処理
        If 処理2.Checked = True Then
            If gLock = 0 Then   'ロックカウントチェックOK
                '前期取得
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7214", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211更(0, "7214", "7214Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Then
            ' This value, 49, sits between the 7214 continuation sheet's 48 and the 7215 附表's 50.
            PriSelSet(49)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－４）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－４）", "")
            Prs_状況Set()
        End If

        'csv作成
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070214", "様式７－２（１－４）", "実様7-2(1-4).csv")
        End If

        '計算式出力
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' This follows the same flow as 様070214F_Click with the code "7215", printing with
    ''' PriSelSet(50) and exporting as JY070215F1.
    ''' </summary>
    Protected Sub 様070215F_Click(sender As Object, e As EventArgs) Handles 様070215F.Click
        Dim s As Integer
        Prs_処理Ctrl("7215")

        'データ処理
        If 処理2.Checked = True Then
            If gLock = 0 Then   'ロックカウントチェックOK
                '前期取得
                mae.Open()
                Try
                For s = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7215", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7215", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211F更1(0, "7215")
                kou.J070211F更2(0, "7215")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211F画.aspx")
        End If

        '印刷・ＣＳＶ準備処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7215")
                pt.J070211FS2(Mn.複保F, "7215")
                pt.J070211FS3(Mn.複保F, "7215")
                pt.J070211FS4(Mn.複保F, "7215")
                pt.J070211FS5("7215")
                pt.J070211FS6("7215")
                pt.J070211FS7("7215")
                pt.J070211FS8("7215")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（１－５）附表", ex.Message)
                ' Exit Sub inside the Catch still runs the Finally, so pt is closed before the
                ' handler returns.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked = True Then
            PriSelSet(50)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－５）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－５）附表", "")
            Prs_状況Set()
        End If

        'csv作成
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070215F1", "様式７－２（１－５）附表", "実様7-2(1-5)附.csv")
        End If

        '計算式出力
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' This continuation-sheet handler for 7215 parallels 様070214FZ_Click, with "7215Z" in every
    ''' call.
    ''' </summary>
    Protected Sub 様070215FZ_Click(sender As Object, e As EventArgs) Handles 様070215FZ.Click
        Dim s As Integer
        Prs_処理Ctrl("7215Z")

        'データ処理
        If 処理2.Checked = True Then
            If gLock = 0 Then   'ロックカウントチェックOK
                '前期取得
                mae.Open()
                Try
                For s = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7215Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7215Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "7215Z")
                kou.J070211FZ更2(0, "7215Z")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect ends the response, so this data path leaves the page before the pt
            ' preparation can start.
            Response.Redirect("J070211FZ画.aspx")
        End If

        '印刷・ＣＳＶ準備処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7215Z")
                pt.J070211FS2(Mn.複保F, "7215Z")
                pt.J070211FS3(Mn.複保F, "7215Z")
                pt.J070211FS4(Mn.複保F, "7215Z")
                pt.J070211FS5("7215Z")
                pt.J070211FS6("7215Z")
                pt.J070211FS7("7215Z")
                pt.J070211FS8("7215Z")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（１－５）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked = True Then
            PriSelSet(51)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－５）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－５）附表続紙", "")
            Prs_状況Set()
        End If

        'csv作成
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070215FZ1", "様式７－２（１－５）附表続紙", "実様7-2(1-5)附続.csv")
        End If

        '計算式出力
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702011FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' This plain 7215 handler follows the same steps as 様070213_Click, with "7215" and the paired
    ''' code "7215Z".
    ''' </summary>
    Protected Sub 様070215_Click(sender As Object, e As EventArgs) Handles 様070215.Click
        Prs_処理Ctrl("7215")

        'データ処理
        If 処理2.Checked = True Then
            If gLock = 0 Then   'ロックカウントチェックOK
                '前期取得
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7215", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The Z code goes in as the third argument; the F and FZ update methods take only
                ' one code each.
                kou.J070211更(0, "7215", "7215Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If

        '印刷処理
        If 処理4.Checked = True Then
            PriSelSet(52)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－５）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－５）", "")
            Prs_状況Set()
        End If

        'csv作成
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070215", "様式７－２（１－５）", "実様7-2(1-5).csv")
        End If

        '計算式出力
        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' This 附表 handler for 7216 follows the same flow as the other F handlers, including sixty
    ''' indexed reads and the two-step update.
    ''' </summary>
    Protected Sub 様070216F_Click(sender As Object, e As EventArgs) Handles 様070216F.Click
        Dim s As Integer
        Prs_処理Ctrl("7216")

        'データ処理
        If 処理2.Checked = True Then
            If gLock = 0 Then   'ロックカウントチェックOK
                '前期取得
                mae.Open()
                Try
                For s = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7216", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7216", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211F更1(0, "7216")
                kou.J070211F更2(0, "7216")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect happens even when gLock blocked the read and the update.
            Response.Redirect("J070211F画.aspx")
        End If

        '印刷・ＣＳＶ準備処理
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7216")
                pt.J070211FS2(Mn.複保F, "7216")
                pt.J070211FS3(Mn.複保F, "7216")
                pt.J070211FS4(Mn.複保F, "7216")
                pt.J070211FS5("7216")
                pt.J070211FS6("7216")
                pt.J070211FS7("7216")
                pt.J070211FS8("7216")
            Catch ex As Exception
                ' The title names (１－６) so that a failed preparation can be traced to this sheet.
                Call JMsgBox("準備処理　様式７－２（１－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked = True Then
            PriSelSet(53)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１－６）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－６）附表", "")
            Prs_状況Set()
        End If

        'csv作成
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070216F1", "様式７－２（１－６）附表", "実様7-2(1-6)附.csv")
        End If

        '計算式出力
        If 処理6.Checked = True Then
            ' This opens the same J0702011F_ PDF as the 7214 and 7215 附表 handlers, chosen by the
            ' year of gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J0702011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
