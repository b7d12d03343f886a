' Handles the clicks of eight buttons on the JMENU2 page, and every handler follows one pattern:
' Prs_処理Ctrl runs first, then separate checks on 処理2, 処理4, 処理5 and 処理6 choose the work. On 処理2,
' when gLock is 0, mae is opened, runs JIS前 (or JIS前08) for the form's keys and is closed. Then
' kou is opened, given gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, runs its update calls and is
' closed, and the user is redirected to the form's edit page. On 処理4 a print number is set,
' JPRINT.aspx is opened, jan.JS印 runs, the print is logged and Prs_状況Set is called; 処理5 hands a
' CSV id and file name to CSVFILE_NAME_SET, and 処理6 opens a PDF named by year. For the four
' buttons whose names end in F or FZ, pt first runs eight preparation steps whenever 処理4 or 処理5 is
' checked, and a failure there ends the handler. All handlers read page-level fields such as gﾈﾝﾄﾞ
' and Mn.複保F instead of taking arguments.
Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    Protected Sub 様070460_Click(sender As Object, e As EventArgs) Handles 様070460.Click
        ' This runs before any of 処理2 to 処理6 or gLock is read, in every handler. New handlers
        ' should keep that order.
        Call Prs_処理Ctrl()
        ' The options are tested in a fixed order, 2, 4, 5 and then 6, each in its own If rather
        ' than ElseIf. So if more than one of 処理4 to 処理6 is checked, each of their blocks runs in
        ' turn in the same click.
        If 処理2.Checked = True Then
            ' When gLock is not 0, the rebuild is skipped but the redirect still happens, so the
            ' edit page opens on the data already stored.
            If gLock = 0 Then
                ' If JIS前 throws, Finally still closes mae, but the exception leaves the handler.
                ' kou is then never opened and no redirect happens.
                mae.Open()
                Try
                ' Only this form passes 1 and EdHcd市 as the last two arguments. The other seven
                ' handlers pass StHcd組 and 887, and the print call below follows the same split.
                Call mae.JIS前("JISY0834", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                ' kou gets the same year and number fields that mae.JIS前 received, and they are
                ' set before the update call.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The update runs only after all three key fields are set, because assigning them
                ' after this call would leave kou using whatever values it held before.
                Call kou.J07046更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the response here, so no print, CSV or PDF step below runs
            ' after an edit choice.
            Response.Redirect("J07046画.aspx")
        End If
        If 処理4.Checked = True Then
            ' This form has no pt preparation step, so printing starts straight away with
            ' PriSelSet.
            Call PriSelSet(133)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－４（６）")
            ' jan.JS印 takes the same year, prefecture and insurer fields and the same trailing
            ' pair, 1 and EdHcd市, as the JIS前 call above.
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' The print is logged under guserid and HNM.Text, with gﾈﾝﾄﾞ filling both period
            ' arguments.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（６）", "")
            ' Prs_状況Set runs last in the print block, after the log entry has been written.
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' Mn.複保F comes first, then a CSV id, the form title and the .csv file name offered to
            ' the user.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07046", "様式７－４（６）", "実様7-4(6).csv")
        End If
        If 処理6.Checked Then
            ' The file name carries the four year digits of gﾈﾝﾄﾞ, giving PDF/J070406_yyyy.pdf, so
            ' each year needs its own PDF.
            Call Window_Open("PDF/J070406_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様080100F_Click(sender As Object, e As EventArgs) Handles 様080100F.Click
        ' The starting value 0 is never passed anywhere, because s is set to 1 before the first
        ' loop begins.
        Dim s As Integer = 0

        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                s = 1
                ' The s values run 1–9, 16–24, 31–39 and 46–54. That is four blocks of nine, 36
                ' calls, and 10–15, 25–30 and 40–45 are never passed. Do...Loop Until tests after
                ' the body, so each block always makes at least one call.
                Do
                    Call mae.JIS前("JISY09F11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    ' After the call with 9, s becomes 10 and the Until test ends the block. s is
                    ' then reset, so no value carries over into the next block.
                    s += 1
                Loop Until s > 9
                s = 16
                Do
                    Call mae.JIS前("JISY09F11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 24
                s = 31
                Do
                    Call mae.JIS前("JISY09F11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 39
                s = 46
                Do
                    Call mae.JIS前("JISY09F11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 54
                ' The F12 call comes only after every F11 call and passes s = 0, like the
                ' single-call forms.
                Call mae.JIS前("JISY09F12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                ' This closes mae even when one of the 37 calls throws partway through. The
                ' exception then skips kou and the redirect.
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two update calls run in order, 更1 before 更2, both with 0 and with kou still
                ' open.
                Call kou.J0801F更1(0)
                Call kou.J0801F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' This redirect runs whether or not gLock allowed the rebuild above.
            Response.Redirect("J0801F画.aspx")
        End If
        ' Both printing and CSV export need pt's eight preparation steps first. Steps 1–4 take
        ' Mn.複保F and steps 5–8 do not.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' pt is opened before its fields are set. It receives gﾈﾝｹﾞﾂ and gdiv as well, two
            ' fields that kou is never given.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' If one step throws, the later steps are skipped and the message goes to JMsgBox.
            ' Finally still closes pt, and the print and CSV blocks below are skipped.
            Try
                ' The eight steps run strictly in the order 1 to 8 on the same open pt.
                Call pt.J0801FS1(Mn.複保F)
                Call pt.J0801FS2(Mn.複保F)
                Call pt.J0801FS3(Mn.複保F)
                Call pt.J0801FS4(Mn.複保F)
                Call pt.J0801FS5()
                Call pt.J0801FS6()
                Call pt.J0801FS7()
                Call pt.J0801FS8()
            Catch ex As Exception
                Call JMsgBox("準備処理　様式８－１附表", ex.Message)
                ' Exit Sub inside Catch still runs the Finally below before the handler returns.
                ' The PDF block at the end is skipped too, even when 処理6 is checked.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        ' When only 処理5 is checked, the preparation above still runs but this block does nothing.
        If 処理4.Checked = True Then
            ' Each handler passes its own number to PriSelSet, 133 to 140 on this page.
            Call PriSelSet(134)
            Call Window_Open("JPRINT.aspx?P=J", "様式８－１附表")
            ' This call passes the same StHcd組 and 887 pair as the JIS前 calls of this form.
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－１附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV id JY0801F1 ends in 1, unlike the id of the plain 様080100 form.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY0801F1", "様式８－１附表", "実様8-1附.csv")
        End If
        If 処理6.Checked Then
            ' The PDF prefix is J080100F, so a new year needs a file named J080100F_ plus its four
            ' year digits in the PDF folder.
            Call Window_Open("PDF/J080100F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様080100_Click(sender As Object, e As EventArgs) Handles 様080100.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' This form is rebuilt with one JIS前 call, passing 0 in the position that the F
                ' forms fill with s.
                Call mae.JIS前("JISY091", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' There is a single update call here, where the F forms make two.
                Call kou.J0801更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0801画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(135)
            Call Window_Open("JPRINT.aspx?P=J", "様式８－１")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' The log text repeats the title passed to Window_Open, so the two should be kept in
            ' step when a title changes.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－１", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY0801", "様式８－１", "実様8-1.csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J080100_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様080210F_Click(sender As Object, e As EventArgs) Handles 様080210F.Click
        Dim s As Integer = 0

        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                s = 1
                ' These are the same four blocks of nine as in 様080100F, 36 calls in all.
                Do
                    ' Only the table id differs from 様080100F: JISY09F21 in the loop, then
                    ' JISY09F22 once afterwards.
                    Call mae.JIS前("JISY09F21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 9
                s = 16
                Do
                    Call mae.JIS前("JISY09F21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 24
                s = 31
                Do
                    Call mae.JIS前("JISY09F21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 39
                s = 46
                Do
                    Call mae.JIS前("JISY09F21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 54
                Call mae.JIS前("JISY09F22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2, with both on the same open kou.
                Call kou.J08021F更1(0)
                Call kou.J08021F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J08021F画.aspx")
        End If
        ' The preparation, error handling and close follow the same rules as in 様080100F.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                Call pt.J08021FS1(Mn.複保F)
                Call pt.J08021FS2(Mn.複保F)
                Call pt.J08021FS3(Mn.複保F)
                Call pt.J08021FS4(Mn.複保F)
                Call pt.J08021FS5()
                Call pt.J08021FS6()
                Call pt.J08021FS7()
                Call pt.J08021FS8()
            Catch ex As Exception
                ' The message title names this form's preparation step, so an error can be told
                ' apart from the other F forms.
                Call JMsgBox("準備処理　様式８－２（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(136)
            Call Window_Open("JPRINT.aspx?P=J", "様式８－２（１）附表")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（１）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY08021F1", "様式８－２（１）附表", "実様8-2(1)附.csv")
        End If
        If 処理6.Checked Then
            ' The PDF prefix here is J080201F, which is not the digit run in the button name
            ' 様080210F.
            Call Window_Open("PDF/J080201F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様080210FZ_Click(sender As Object, e As EventArgs) Handles 様080210FZ.Click
        Dim s As Integer = 0

        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                s = 1
                ' These are the same four blocks of nine, with the loop calling JIS前08 and the
                ' closing F22B call using JIS前.
                Do
                    ' The four blocks again cover 1–9, 16–24, 31–39 and 46–54, and each call goes
                    ' to JIS前08 with the id JISY09F21B.
                    Call mae.JIS前08("JISY09F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 9
                s = 16
                Do
                    Call mae.JIS前08("JISY09F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 24
                s = 31
                Do
                    Call mae.JIS前08("JISY09F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 39
                s = 46
                Do
                    Call mae.JIS前08("JISY09F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 54
                ' The closing call with s = 0 uses JIS前 and the B id, the same method as the other
                ' forms' single calls.
                Call mae.JIS前("JISY09F22B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The FZ update pair runs in the same 更1 then 更2 order as the F forms.
                Call kou.J08021FZ更1(0)
                Call kou.J08021FZ更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J08021FZ画.aspx")
        End If
        ' The preparation, error handling and close follow the same rules as in 様080100F.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                Call pt.J08021FZS1(Mn.複保F)
                Call pt.J08021FZS2(Mn.複保F)
                Call pt.J08021FZS3(Mn.複保F)
                Call pt.J08021FZS4(Mn.複保F)
                Call pt.J08021FZS5()
                Call pt.J08021FZS6()
                Call pt.J08021FZS7()
                Call pt.J08021FZS8()
            Catch ex As Exception
                ' On failure the handler ends here, so neither the print for 処理4 nor the CSV for
                ' 処理5 is produced.
                Call JMsgBox("準備処理　様式８－２（１）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(137)
            Call Window_Open("JPRINT.aspx?P=J", "様式８－２（１）附表続紙")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（１）附表続紙", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY08021FZ1", "様式８－２（１）附表続紙", "実様8-2(1)附続.csv")
        End If
        If 処理6.Checked Then
            ' The PDF name uses the J080201FZ_ prefix plus the four year digits of gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J080201FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様080210_Click(sender As Object, e As EventArgs) Handles 様080210.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' This is a single rebuild call with id JISY0912 and 0 in the s position.
                Call mae.JIS前("JISY0912", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Call kou.J08021更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect goes to the plain 8-2(1) edit page, J08021画.aspx, not to the F or FZ
            ' pages.
            Response.Redirect("J08021画.aspx")
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(138)
            Call Window_Open("JPRINT.aspx?P=J", "様式８－２（１）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY08021", "様式８－２（１）", "実様8-2(1).csv")
        End If
        If 処理6.Checked Then
            ' The PDF prefix for this form is J080201.
            Call Window_Open("PDF/J080201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様080220F_Click(sender As Object, e As EventArgs) Handles 様080220F.Click
        Dim s As Integer = 0

        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                s = 1
                ' This form uses shorter blocks: 1–7, 10–16, 19–25 and 28–34. That is four blocks
                ' of seven, 28 calls, and 8–9, 17–18 and 26–27 are never passed.
                Do
                    Call mae.JIS前("JISY09F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    ' After the call with 7, s becomes 8 and the block ends, so 8 is never passed.
                    ' The next block restarts at 10.
                    s += 1
                Loop Until s > 7
                ' Each block starts three above the previous start, at 1, 10, 19 and 28, and stops
                ' after seven values.
                s = 10
                Do
                    Call mae.JIS前("JISY09F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 16
                s = 19
                Do
                    Call mae.JIS前("JISY09F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 25
                s = 28
                Do
                    Call mae.JIS前("JISY09F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                    s += 1
                Loop Until s > 34
                ' The F22A call runs once, after all F21A calls, with s = 0.
                Call mae.JIS前("JISY09F22A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two updates run in order, 更1 before 更2.
                Call kou.J08022F更1(0)
                Call kou.J08022F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J08022F画.aspx")
        End If
        ' The preparation, error handling and close follow the same rules as in 様080100F.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                Call pt.J08022FS1(Mn.複保F)
                Call pt.J08022FS2(Mn.複保F)
                Call pt.J08022FS3(Mn.複保F)
                Call pt.J08022FS4(Mn.複保F)
                Call pt.J08022FS5()
                Call pt.J08022FS6()
                Call pt.J08022FS7()
                Call pt.J08022FS8()
            Catch ex As Exception
                ' As in the other F forms, any exception from the eight steps is shown through
                ' JMsgBox and ends the handler after pt is closed.
                Call JMsgBox("準備処理　様式８－２（２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            Call PriSelSet(139)
            Call Window_Open("JPRINT.aspx?P=J", "様式８－２（２）附表")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（２）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY08022F1", "様式８－２（２）附表", "実様8-2(2)附.csv")
        End If
        If 処理6.Checked Then
            ' The PDF prefix is J080202F, combined with the year digits of gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J080202F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様080220_Click(sender As Object, e As EventArgs) Handles 様080220.Click
        Call Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' This form rebuilds with the single id JISY0912A and 0 in the s position.
                Call mae.JIS前("JISY0912A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                Call kou.J08022更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Like every handler here, this path leaves the page, so 処理4 to 処理6 are never reached
            ' after an edit choice.
            Response.Redirect("J08022画.aspx")
        End If
        If 処理4.Checked = True Then
            ' 140 is the highest print number on this page.
            Call PriSelSet(140)
            Call Window_Open("JPRINT.aspx?P=J", "様式８－２（２）")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY08022", "様式８－２（２）", "実様8-2(2).csv")
        End If
        If 処理6.Checked Then
            ' The PDF prefix is J080202, with no F suffix.
            Call Window_Open("PDF/J080202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
