' Handles the buttons of a report menu page, one button per form, and the checked processing
' option decides what each click does. If 処理2 is checked, a handler fills the form's data through
' mae, updates it through kou and moves to that form's screen. If 処理4 or 処理5 is checked, the "F"
' handlers first build print data through pt, and then each handler opens a preview through
' JPRINT.aspx or sets a CSV file name. If 処理6 is checked, a formula PDF is opened for the year of
' gﾈﾝﾄﾞ. The K handlers store Mn and pm in Session and go to a submenu page.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '*****************************************************************************************************
    '	イベント処理
    '*****************************************************************************************************
    Protected Sub 様070150F_Click(sender As Object, e As EventArgs) Handles 様070150F.Click
        Dim I As Integer = 0
        ' Prs_処理Ctrl runs first in every handler, before any processing option is read.
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            ' When gLock is not 0, nothing is filled or updated, and the redirect below still
            ' shows the form's screen.
            If gLock = 0 Then
                mae.Open()
                Try
                For I = 1 To 60
                    mae.JIS前("JISY08F11A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F12A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                ' kou takes the keys as properties, not as arguments, so they must be set before
                ' J07015F更1 and J07015F更2 are called.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both update steps are called with 0, in this order, after mae has been closed.
                kou.J07015F更1(0)
                kou.J07015F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with only a URL ends the current request, so none of the later
            ' option checks run once 処理2 has been handled.
            Response.Redirect("J07015F画.aspx")
        End If
        '-------------------------------
        '出力設定選択なし
        '-------------------------------
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' A single build feeds both preview and CSV, and Or tests both options, so the build
            ' runs once if either one is checked. pt also gets gﾈﾝｹﾞﾂ and gdiv, which mae and kou
            ' never receive.
            pt.Open()                               '印刷
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' S1 to S4 take Mn.複保F and S5 to S8 take no argument. If any step throws, the
                ' steps after it do not run.
                pt.J07015FS1(Mn.複保F)
                pt.J07015FS2(Mn.複保F)
                pt.J07015FS3(Mn.複保F)
                pt.J07015FS4(Mn.複保F)
                pt.J07015FS5()
                pt.J07015FS6()
                pt.J07015FS7()
                pt.J07015FS8()
            Catch ex As Exception
                ' The error is only shown, not rethrown, and the preview or CSV step below is
                ' skipped so that it does not run on partially built data.
                JMsgBox("準備処理　様式７－１（５）附表", ex.Message)
                Exit Sub
            Finally
                ' The Finally block still closes pt when the Catch block leaves through Exit Sub.
                pt.Close()
            End Try
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            ' Each form passes its own PriSelSet number (31 here, 32 to 37, 56 and 57 in the other
            ' handlers), and the value is set before the JPRINT.aspx window is requested.
            PriSelSet(31)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－１（５）附表印刷")
            ' JS印 takes the same keys, the same Mn.複保F, the same 1 and the same last argument as
            ' JIS前, but no procedure name and no counter.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' The log entry passes gﾈﾝﾄﾞ in two positions, together with the user, HNM.Text and
            ' the form's print title.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（５）附表", "")
            ' Prs_状況Set runs only after a preview, not after CSV or PDF output.
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' CSV output uses the data built by pt above. The call takes Mn.複保F, an identifier, a
            ' title and a file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY07015F1", "様式７－１（５）附表", "実様7-1(5)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF path is the form code plus gﾈﾝﾄﾞ formatted with "yyyy", so each year points
            ' to its own formula file.
            Window_Open("PDF/J070105F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' For the non-"F" form there is one JIS前 call with 0, one kou update step and no pt build, so
    ''' a preview or CSV goes straight to PriSelSet or CSVFILE_NAME_SET.
    ''' </summary>
    Protected Sub 様070150_Click(sender As Object, e As EventArgs) Handles 様070150.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY082", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07015更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07015画.aspx")
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            ' Only the PriSelSet number, titles and file names differ from the "F" handler's
            ' preview block.
            PriSelSet(32)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－１（５）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（５）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07015", "様式７－１（５）", "実様7-1(5).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070105_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Follows 様070150F_Click step for step, with the "B" procedure names, the J07016F methods,
    ''' print number 33 and the 様式７－１（６）附表 titles.
    ''' </summary>
    Protected Sub 様070160F_Click(sender As Object, e As EventArgs) Handles 様070160F.Click
        Dim I As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The 60 counter values go to JISY08F11B, and then JISY08F12B gets the final call
                ' with 0.
                For I = 1 To 60
                    mae.JIS前("JISY08F11B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F12B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07016F更1(0)
                kou.J07016F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07016F画.aspx")
        End If
        '-------------------------------
        '出力設定選択なし
        '-------------------------------
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()                               '印刷
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The pt steps for this form follow the same split: S1 to S4 take Mn.複保F and S5 to
                ' S8 take no argument.
                pt.J07016FS1(Mn.複保F)
                pt.J07016FS2(Mn.複保F)
                pt.J07016FS3(Mn.複保F)
                pt.J07016FS4(Mn.複保F)
                pt.J07016FS5()
                pt.J07016FS6()
                pt.J07016FS7()
                pt.J07016FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－１（６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            PriSelSet(33)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－１（６）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（６）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07016F1", "様式７－１（６）附表", "実様7-1(6)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070106F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Single-call form for 様式７－１（６). It follows 様070150_Click with JISY083, J07016更 and print
    ''' number 34.
    ''' </summary>
    Protected Sub 様070160_Click(sender As Object, e As EventArgs) Handles 様070160.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY083", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07016更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07016画.aspx")
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            PriSelSet(34)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－１（６）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（６）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07016", "様式７－１（６）", "実様7-1(6).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070106_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Starts the 様式７－２ handlers, which pass the fixed value 887 as the last argument of JIS前 and
    ''' JS印 where the 様式７－１ handlers pass EdHcd市.
    ''' </summary>
    Protected Sub 様070210F_Click(sender As Object, e As EventArgs) Handles 様070210F.Click
        Dim I As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For I = 1 To 60
                    ' Counters 1 to 60 go to JISY08F221, and JISY08F222 then gets the call with 0.
                    mae.JIS前("JISY08F221", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, Mn.複保F, 1, 887)
                Next
                mae.JIS前("JISY08F222", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07021F更1(0)
                kou.J07021F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07021F画.aspx")
        End If
        '-------------------------------
        '出力設定選択なし
        '-------------------------------
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()                               '印刷
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' If a step fails, the error title names 様式７－２（１）附表, and output for this click
                ' stops.
                pt.J07021FS1(Mn.複保F)
                pt.J07021FS2(Mn.複保F)
                pt.J07021FS3(Mn.複保F)
                pt.J07021FS4(Mn.複保F)
                pt.J07021FS5()
                pt.J07021FS6()
                pt.J07021FS7()
                pt.J07021FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            PriSelSet(35)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07021F1", "様式７－２（１）附表", "実様7-2(1)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070201F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' A second "F" handler for 様式７－２（１) that writes the 附表続紙. It uses the "FZ" procedure names,
    ''' J07021FZ methods, screen, print number 36 and CSV identifier.
    ''' </summary>
    Protected Sub 様070210FZ_Click(sender As Object, e As EventArgs) Handles 様070210FZ.Click
        Dim I As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For I = 1 To 60
                    ' The loop and the final call work as in the other "F" handlers, with
                    ' JISY08F21F and JISY08F22F.
                    mae.JIS前("JISY08F21F", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, Mn.複保F, 1, 887)
                Next
                mae.JIS前("JISY08F22F", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07021FZ更1(0)
                kou.J07021FZ更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07021FZ画.aspx")
        End If
        '-------------------------------
        '出力設定選択なし
        '-------------------------------
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()                               '印刷
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07021FZS1(Mn.複保F)
                pt.J07021FZS2(Mn.複保F)
                pt.J07021FZS3(Mn.複保F)
                pt.J07021FZS4(Mn.複保F)
                pt.J07021FZS5()
                pt.J07021FZS6()
                pt.J07021FZS7()
                pt.J07021FZS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（１）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            PriSelSet(36)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１）附表続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07021FZ1", "様式７－２（１）附表続紙", "実様7-2(1)附続.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070201FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Single-call form for 様式７－２（１). JIS前 runs once with JISY0812 and 0, and then J07021更 runs.
    ''' </summary>
    Protected Sub 様070210_Click(sender As Object, e As EventArgs) Handles 様070210.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0812", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07021更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07021画.aspx")
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            PriSelSet(37)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－２（１）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07021", "様式７－２（１）", "実様7-2(1).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Does not process the form here. It records the chosen option and the 複保 state in Mn, stores
    ''' Mn and pm in Session and moves to the JMENU1_K721.aspx submenu.
    ''' </summary>
    Protected Sub 様07021K_Click(sender As Object, e As EventArgs) Handles 様07021K.Click
        Prs_処理Ctrl()
        ' Mn.再設F is set to 1 on every click of this button, before Mn is saved.
        Mn.再設F = 1
        ' The checks run from 1 to 6, so if several options are checked the highest one wins. If
        ' none is checked, Mn.処理F keeps the value it already had.
        If 処理1.Checked = True Then
            Mn.処理F = 1
        End If
        If 処理2.Checked = True Then
            Mn.処理F = 2
        End If
        If 処理3.Checked = True Then
            Mn.処理F = 3
        End If
        If 処理4.Checked = True Then
            Mn.処理F = 4
        End If
        If 処理5.Checked = True Then
            Mn.処理F = 5
        End If
        If 処理6.Checked = True Then
            Mn.処理F = 6
        End If
        ' Mn.複保F is set from the 複保 checkbox only here and in 様07022K_Click. The other handlers
        ' only read it.
        If 複保.Checked = True Then         '０：単県　１：複数
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        ' Mn and pm must be stored in Session before the redirect, because the redirect ends this
        ' request.
        Session("JMENU1") = Mn
        ' gmenu names the target submenu and gmenu1 names this page. gmenu2 and gmenu3 are cleared
        ' so that values from an earlier visit do not stay in pm.
        pm.gmenu = "JMENU1_K721.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("JMENU1_K721.aspx")
    End Sub

    ''' <summary>
    ''' Like the other "F" handlers, with the JISY08F21C and JISY08F22C procedures, the J07022F
    ''' methods and print number 56.
    ''' </summary>
    Protected Sub 様070220F_Click(sender As Object, e As EventArgs) Handles 様070220F.Click
        Dim I As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For I = 1 To 36
                    mae.JIS前("JISY08F21C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, Mn.複保F, 1, 887)
                Next
                mae.JIS前("JISY08F22C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07022F更1(0)
                kou.J07022F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07022F画.aspx")
        End If
        '-------------------------------
        '出力設定選択なし
        '-------------------------------
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()                               '印刷
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The pt build for 様式７－２（２）附表 keeps the same order of steps, and a failure skips
                ' both preview and CSV.
                pt.J07022FS1(Mn.複保F)
                pt.J07022FS2(Mn.複保F)
                pt.J07022FS3(Mn.複保F)
                pt.J07022FS4(Mn.複保F)
                pt.J07022FS5()
                pt.J07022FS6()
                pt.J07022FS7()
                pt.J07022FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            PriSelSet(56)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV identifier JY07022F1 and the file name 実様7-2(2)附.csv are specific to this
            ' form.
            CSVFILE_NAME_SET(Mn.複保F, "JY07022F1", "様式７－２（２）附表", "実様7-2(2)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070202F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Single-call form for 様式７－２（２). JIS前 runs once with JISY0812A and 887, and then J07022更 runs.
    ''' </summary>
    Protected Sub 様070220_Click(sender As Object, e As EventArgs) Handles 様070220.Click
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0812A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07022更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07022画.aspx")
        End If
        '-------------------------------
        'プレビュー
        '-------------------------------
        If 処理4.Checked = True Then
            ' Print number 57 selects the print settings for the plain 様式７－２（２), separately from
            ' number 56 used by its 附表.
            PriSelSet(57)                               '印刷
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07022", "様式７－２（２）", "実様7-2(2).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same as 様07021K_Click, except that pm.gmenu and the redirect point to JMENU1_K722.aspx.
    ''' </summary>
    Protected Sub 様07022K_Click(sender As Object, e As EventArgs) Handles 様07022K.Click
        Prs_処理Ctrl()
        Mn.再設F = 1
        ' Same rule as above: among several checked options the last match wins, and with none
        ' checked the previous 処理F stays.
        If 処理1.Checked = True Then
            Mn.処理F = 1
        End If
        If 処理2.Checked = True Then
            Mn.処理F = 2
        End If
        If 処理3.Checked = True Then
            Mn.処理F = 3
        End If
        If 処理4.Checked = True Then
            Mn.処理F = 4
        End If
        If 処理5.Checked = True Then
            Mn.処理F = 5
        End If
        If 処理6.Checked = True Then
            Mn.処理F = 6
        End If
        If 複保.Checked = True Then         '０：単県　１：複数
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        ' Session("JMENU1") and Session("Param") are overwritten on each click, so the submenu
        ' reads only the latest choice.
        Session("JMENU1") = Mn
        pm.gmenu = "JMENU1_K722.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' This redirect ends the request, and no code runs after it.
        Response.Redirect("JMENU1_K722.aspx")
    End Sub

End Class
