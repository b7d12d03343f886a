' Handles nine form buttons on one page: attached-table (附表) and plain versions of forms 7-3 (1-2)
' to (1-5), plus an attached table for (1-6). Each handler first calls Prs_処理Ctrl with a
' four-character form code and then acts on whichever of the options 処理2, 処理4, 処理5 and 処理6 is
' checked. Option 2 refreshes the data through mae and then kou, and redirects to an edit screen.
' Options 4 and 5 print or export; the attached-table handlers first build print data through pt.
' Option 6 opens a formula PDF. The page's year, prefecture and insurer fields are copied onto
' each helper before that helper is used.
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class JMENU1_K731
    Inherits System.Web.UI.Page

    '様式７－３（１－２）附表
    Protected Sub 様070312F_Click(sender As Object, e As EventArgs) Handles 様070312F.Click
        ' The counter serves only as the index for the 36 preprocessing calls below.
        Dim I As Integer = 0

        ' Every later call in this handler receives the same code "7312", so the handler's steps
        ' all address one form. Changing the code means changing it on each of those calls as
        ' well.
        Prs_処理Ctrl("7312")
        ' Response.Redirect ends the response by default, so on this path none of the print, CSV
        ' or formula branches below run.
        If 処理2.Checked Then
            ' When gLock is nonzero the refresh is skipped, but the redirect to the edit screen
            ' still happens.
            If gLock = 0 Then
                '前処理
                mae.Open()
                ' Finally closes mae even if a call throws. The exception still leaves the
                ' handler, so the kou update and the redirect do not run.
                Try
                ' JIS前07 is called with "JISY08KF731" once for each index from 1 through 36,
                ' giving 36 calls. After that it is called once with "JISY08KF732" and index 0, so
                ' that routine runs only after every indexed call has finished.
                For I = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, "7312", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7312", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                ' The three key fields are copied onto kou before either update call. 更1 runs
                ' before 更2, and both receive 0 and the form code.
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7312")
                kou.J070311F更2(0, "7312")
                Finally
                kou.Close()
                End Try
            End If
            ' Every attached-table handler redirects to J070311F画.aspx, whatever its form code.
            Response.Redirect("J070311F画.aspx")
        End If

        '印刷データ作成
        If 処理4.Checked Or 処理5.Checked Then      '印刷 or CSV
            ' pt is opened before the Try and then given the prefecture, insurer, month, year and
            ' gdiv values it builds print data for.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The eight build steps run in order: the first four also take Mn.複保F, and the
                ' last four take only the form code. A throw at any step skips the remaining
                ' steps.
                pt.J070311FS1(Mn.複保F, "7312")
                pt.J070311FS2(Mn.複保F, "7312")
                pt.J070311FS3(Mn.複保F, "7312")
                pt.J070311FS4(Mn.複保F, "7312")
                pt.J070311FS5("7312")
                pt.J070311FS6("7312")
                pt.J070311FS7("7312")
                pt.J070311FS8("7312")
            Catch ex As Exception
                ' The error is shown and the handler ends, so nothing below follows a failed
                ' build.
                JMsgBox("準備処理　様式７－３（１－２）附表", ex.Message)
                Exit Sub
            Finally
                ' pt is closed here whether the build succeeded or failed, including before the
                ' Exit Sub above runs.
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Each print button selects its own number. This handler uses 82, and each handler
            ' further down the file uses one more, up to 90 for the (1-6) attached table.
            PriSelSet(82)
            ' The print window is requested first; the printed flag, the log entry and the status
            ' refresh follow in that order within the same request.
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－２）附表")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            ' The year is passed twice, in both slots right after the user ID.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－２）附表", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            ' Attached-table handlers pass a source name ending in "F1", while the plain-form
            ' handlers pass the bare form name.
            CSVFILE_NAME_SET(Mn.複保F, "JY070312F1", "様式７－３（１－２）附表", "実様7-3(1-2)附.csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            ' ToString("yyyy") gives a four-digit year, so a separate formula PDF is opened for
            ' each year. Every attached-table handler opens the same J0703011F_ file, whatever its
            ' form code.
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '様式７－３（１－２）
    Protected Sub 様070312_Click(sender As Object, e As EventArgs) Handles 様070312.Click
        ' This follows the same option order as the attached-table handler, but with one
        ' preprocessing call, one update call and no print-data build.
        Prs_処理Ctrl("7312")
        If 処理2.Checked Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' A single JIS前07 call with "JISY08K7" and index 0 takes the place of the 36-call
                ' loop.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7312", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Only the single update J070311更 runs here; mae is already closed when it starts.
                kou.J070311更(0, "7312")
                Finally
                kou.Close()
                End Try
            End If
            ' Every plain-form handler redirects to J070311画.aspx, whatever its form code.
            Response.Redirect("J070311画.aspx")
        End If

        '印刷処理
        If 処理4.Checked Then
            ' No print data is built in this handler before printing or CSV export. This print
            ' number is 83, one above the attached table's.
            PriSelSet(83)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－２）")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－２）", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            ' The source name here has no "F1" suffix, and the file name has no 附 mark.
            CSVFILE_NAME_SET(Mn.複保F, "JY070312", "様式７－３（１－２）", "実様7-3(1-2).csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            ' Plain forms open the J0703011_ formula PDF instead of the attached-table one, also
            ' chosen by four-digit year.
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '様式７－３（１－３）附表
    Protected Sub 様070313F_Click(sender As Object, e As EventArgs) Handles 様070313F.Click
        Dim I As Integer = 0
        ' This handler repeats the (1-2) attached-table flow with code "7313" on every call.
        Prs_処理Ctrl("7313")
        If 処理2.Checked Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' As above, there are 36 indexed calls followed by one call with index 0, all
                ' under code "7313".
                For I = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, "7313", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7313", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The update order 更1 then 更2 is kept for this code as well.
                kou.J070311F更1(0, "7313")
                kou.J070311F更2(0, "7313")
                Finally
                kou.Close()
                End Try
            End If
            ' The destination is the same edit screen as for the other attached tables, even
            ' though the code differs.
            Response.Redirect("J070311F画.aspx")
        End If

        '印刷データ作成
        If 処理4.Checked Or 処理5.Checked Then      '印刷 or CSV
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The same eight build steps run in the same order, now for "7313".
                pt.J070311FS1(Mn.複保F, "7313")
                pt.J070311FS2(Mn.複保F, "7313")
                pt.J070311FS3(Mn.複保F, "7313")
                pt.J070311FS4(Mn.複保F, "7313")
                pt.J070311FS5("7313")
                pt.J070311FS6("7313")
                pt.J070311FS7("7313")
                pt.J070311FS8("7313")
            Catch ex As Exception
                ' Only the message title distinguishes this failure from the (1-2) one.
                JMsgBox("準備処理　様式７－３（１－３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print number 84 belongs to the (1-3) attached table.
            PriSelSet(84)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－３）附表")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－３）附表", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            ' The CSV source and file name follow the same pattern as (1-2), with "1-3" in place
            ' of "1-2".
            CSVFILE_NAME_SET(Mn.複保F, "JY070313F1", "様式７－３（１－３）附表", "実様7-3(1-3)附.csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '様式７－３（１－３）
    Protected Sub 様070313_Click(sender As Object, e As EventArgs) Handles 様070313.Click
        ' Plain (1-3) uses code "7313" on every call below.
        Prs_処理Ctrl("7313")
        If 処理2.Checked Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' A single preprocessing call again replaces the indexed loop.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7313", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7313")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311画.aspx")
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print number 85 belongs to plain (1-3).
            PriSelSet(85)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－３）")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－３）", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            ' Plain CSV naming again has no "F1" suffix.
            CSVFILE_NAME_SET(Mn.複保F, "JY070313", "様式７－３（１－３）", "実様7-3(1-3).csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '様式７－３（１－４）附表
    Protected Sub 様070314F_Click(sender As Object, e As EventArgs) Handles 様070314F.Click
        Dim I As Integer = 0

        ' The (1-4) attached table uses code "7314" on every call below.
        Prs_処理Ctrl("7314")
        If 処理2.Checked Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' The same 1-to-36 loop runs, followed by the index-0 call.
                For I = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, "7314", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7314", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7314")
                kou.J070311F更2(0, "7314")
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect target is shared with every other attached-table handler.
            Response.Redirect("J070311F画.aspx")
        End If

        '印刷データ作成
        If 処理4.Checked Or 処理5.Checked Then      '印刷 or CSV
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The eight build steps run for "7314"; any failure skips printing and CSV.
                pt.J070311FS1(Mn.複保F, "7314")
                pt.J070311FS2(Mn.複保F, "7314")
                pt.J070311FS3(Mn.複保F, "7314")
                pt.J070311FS4(Mn.複保F, "7314")
                pt.J070311FS5("7314")
                pt.J070311FS6("7314")
                pt.J070311FS7("7314")
                pt.J070311FS8("7314")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print number 86 belongs to the (1-4) attached table.
            PriSelSet(86)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－４）附表")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－４）附表", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            ' The source name ends in "F1", as it does in every attached-table handler.
            CSVFILE_NAME_SET(Mn.複保F, "JY070314F1", "様式７－３（１－４）附表", "実様7-3(1-4)附.csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '様式７－３（１－４）
    Protected Sub 様070314_Click(sender As Object, e As EventArgs) Handles 様070314.Click
        ' Plain (1-4) uses code "7314" on every call below.
        Prs_処理Ctrl("7314")
        If 処理2.Checked Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7314", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' This is the single update, with 0 and the form code.
                kou.J070311更(0, "7314")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311画.aspx")
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print number 87 belongs to plain (1-4).
            PriSelSet(87)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－４）")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－４）", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            ' The CSV file name carries "1-4" and no 附 mark.
            CSVFILE_NAME_SET(Mn.複保F, "JY070314", "様式７－３（１－４）", "実様7-3(1-4).csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '様式７－３（１－５）附表
    Protected Sub 様070315F_Click(sender As Object, e As EventArgs) Handles 様070315F.Click
        Dim I As Integer = 0

        ' The (1-5) attached table uses code "7315" on every call below.
        Prs_処理Ctrl("7315")
        If 処理2.Checked Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' The loop makes 36 indexed calls before the single index-0 call.
                For I = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, "7315", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7315", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 must finish before 更2 starts, exactly as in the other attached tables.
                kou.J070311F更1(0, "7315")
                kou.J070311F更2(0, "7315")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311F画.aspx")
        End If

        '印刷データ作成
        If 処理4.Checked Or 処理5.Checked Then      '印刷 or CSV
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The eight build steps run for "7315".
                pt.J070311FS1(Mn.複保F, "7315")
                pt.J070311FS2(Mn.複保F, "7315")
                pt.J070311FS3(Mn.複保F, "7315")
                pt.J070311FS4(Mn.複保F, "7315")
                pt.J070311FS5("7315")
                pt.J070311FS6("7315")
                pt.J070311FS7("7315")
                pt.J070311FS8("7315")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print number 88 belongs to the (1-5) attached table.
            PriSelSet(88)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－５）附表")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－５）附表", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY070315F1", "様式７－３（１－５）附表", "実様7-3(1-5)附.csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '様式７－３（１－５）
    Protected Sub 様070315_Click(sender As Object, e As EventArgs) Handles 様070315.Click
        ' Plain (1-5) uses code "7315" on every call below.
        Prs_処理Ctrl("7315")
        If 処理2.Checked Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                ' This is the single preprocessing call with index 0.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7315", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311更(0, "7315")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070311画.aspx")
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print number 89 belongs to plain (1-5).
            PriSelSet(89)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－５）")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－５）", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            ' The CSV source name is "JY070315", without the "F1" suffix.
            CSVFILE_NAME_SET(Mn.複保F, "JY070315", "様式７－３（１－５）", "実様7-3(1-5).csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '様式７－３（１－６）附表
    Protected Sub 様070316F_Click(sender As Object, e As EventArgs) Handles 様070316F.Click
        Dim I As Integer = 0

        ' The (1-6) attached table uses code "7316" on every call below; this page has no plain
        ' (1-6) handler.
        Prs_処理Ctrl("7316")
        If 処理2.Checked Then
            If gLock = 0 Then
                '前処理
                mae.Open()
                Try
                For I = 1 To 36
                    ' There are 36 indexed calls, then the index-0 call, all under code "7316".
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, "7316", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7316", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                '更新処理1
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070311F更1(0, "7316")
                kou.J070311F更2(0, "7316")
                Finally
                kou.Close()
                End Try
            End If
            ' Like every attached table, this handler leaves for J070311F画.aspx after the refresh.
            Response.Redirect("J070311F画.aspx")
        End If

        '印刷データ作成
        If 処理4.Checked Or 処理5.Checked Then      '印刷 or CSV
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The eight build steps run for "7316"; pt is closed in Finally even on failure.
                pt.J070311FS1(Mn.複保F, "7316")
                pt.J070311FS2(Mn.複保F, "7316")
                pt.J070311FS3(Mn.複保F, "7316")
                pt.J070311FS4(Mn.複保F, "7316")
                pt.J070311FS5("7316")
                pt.J070311FS6("7316")
                pt.J070311FS7("7316")
                pt.J070311FS8("7316")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        '印刷処理
        If 処理4.Checked Then
            ' Print number 90 is the highest on this page and closes the run that starts at 82.
            PriSelSet(90)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１－６）附表")
            '印刷済フラグＳＥＴ
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887) '制度毎に作成
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－６）附表", "")
            Prs_状況Set()
        End If
        'CSV処理
        If 処理5.Checked Then
            ' The CSV source "JY070316F1" follows the attached-table naming pattern.
            CSVFILE_NAME_SET(Mn.複保F, "JY070316F1", "様式７－３（１－６）附表", "実様7-3(1-6)附.csv")   '制度毎に作成
        End If
        '計算式表示
        If 処理6.Checked Then
            ' This is the same yearly attached-table formula PDF that every other attached-table
            ' handler opens.
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
