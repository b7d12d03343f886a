' Code-behind for a menu page whose buttons each drive one report form through the same sequence.
' Every handler first calls Prs_処理Ctrl, then acts on whichever of the options 処理2, 処理4, 処理5 and
' 処理6 is checked. 処理2 rebuilds the form's data through mae and then kou, but only when gLock is 0,
' and redirects to that form's edit page. 処理4 sets a print selection, opens the JPRINT window,
' calls jan.JS印, logs the action and refreshes status. 処理5 sets up a CSV download, and 処理6 opens a
' PDF named by year. Handlers whose names end in F or FZ also run an eight-step preparation on pt
' before printing or CSV output, and each helper gets the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and Mn.複保F before use.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles a form with no attached table, so the rebuild makes a single JIS前 call and printing
    ''' needs no pt preparation.
    ''' </summary>
    Protected Sub 様070460_Click(sender As Object, e As EventArgs) Handles 様070460.Click

        ' Called first in every handler, ahead of all the option checks.
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            ' A gLock other than 0 skips the rebuild but still reaches the redirect below, so the
            ' edit page opens on whatever data already exists.
            If gLock = 0 Then
                mae.Open()
                Try
                ' The fifth argument is 0 here, where the looped handlers pass the index s. This
                ' handler passes 1 and EdHcd市 where every other handler passes StHcd組 and 887, and
                ' its JS印 call below uses the same pair.
                mae.JIS前("JISY0834", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                ' Finally releases mae even when JIS前 throws. Because mae is closed before kou
                ' opens, the two are never open at the same time.
                mae.Close()
                End Try
                kou.Open()
                Try
                ' The update call takes only 0, so the year, prefecture and insurer values reach
                ' kou through these three fields, which must be set before J07046更 runs.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07046更(0)
                Finally
                kou.Close()
                End Try

            End If
            ' Response.Redirect(url) ends the response by default, so when 処理2 is checked none of
            ' the print, CSV or PDF branches below are reached.
            Response.Redirect("J07046画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Each handler passes its own value here, running from 133 to 140 in order down the
            ' page.
            PriSelSet(133)
            Window_Open("JPRINT.aspx?P=" & "J", "様式７－４（６）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            ' gﾈﾝﾄﾞ is given for both the second and third arguments, and the action text repeats
            ' the form name used as the window title.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（６）", "")
            Prs_状況Set()

        End If


        If 処理5.Checked = True Then
            ' Passes Mn.複保F, a data key, the form title and the download file name. The key
            ' JY07046 differs from the JISY0834 key used by the rebuild.
            CSVFILE_NAME_SET(Mn.複保F, "JY07046", "様式７－４（６）", "実様7-4(6).csv")
        End If

        If 処理6.Checked = True Then
            ' The file name takes the year of gﾈﾝﾄﾞ through the "yyyy" format, so a value in year
            ' YYYY opens PDF/J070406_YYYY.pdf.
            Window_Open("PDF/J070406_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles an attached-table form. The rebuild calls JIS前 once per sheet index over four
    ''' blocks, and printing or CSV output first requires the eight-step pt preparation.
    ''' </summary>
    Protected Sub 様080100F_Click(sender As Object, e As EventArgs) Handles 様080100F.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The four blocks each hold nine indexes, and their starts are 15 apart: 1–9,
                ' 16–24, 31–39 and 46–54. That makes 36 calls on JISY09F11. Indexes in the gaps,
                ' such as 10–15, are never passed.
                For s = 1 To 9
                    mae.JIS前("JISY09F11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 16 To 24
                    mae.JIS前("JISY09F11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 31 To 39
                    mae.JIS前("JISY09F11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 46 To 54
                    mae.JIS前("JISY09F11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                ' One more call on a second key with index 0 follows the 36 looped ones. It sits
                ' in the same Try, so mae is still closed if any earlier call throws.
                mae.JIS前("JISY09F12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both updates run against the same open kou with the scope fields already set, 更1
                ' first and then 更2.
                kou.J0801F更1(0)
                kou.J0801F更2(0)
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J0801F画.aspx")
        End If
        ' Because of Or, the preparation runs when either output option is checked, and only once
        ' even if both are.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' pt.Open sits outside the Try, so the Finally below closes pt only after Open has
            ' returned.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' Unlike kou, pt also receives gﾈﾝｹﾞﾂ and gdiv.
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Steps S1–S4 take Mn.複保F and S5–S8 take no argument. They run in order, and the
                ' first exception stops the remaining steps.
                pt.J0801FS1(Mn.複保F)
                pt.J0801FS2(Mn.複保F)
                pt.J0801FS3(Mn.複保F)
                pt.J0801FS4(Mn.複保F)
                pt.J0801FS5()
                pt.J0801FS6()
                pt.J0801FS7()
                pt.J0801FS8()
            Catch ex As Exception
                ' On failure the message is shown and Exit Sub skips both printing and CSV.
                ' Finally still closes pt before the handler leaves.
                JMsgBox("準備処理　様式８－１附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            PriSelSet(134)
            Window_Open("JPRINT.aspx?P=" & "J", "様式８－１附表")
            ' StHcd組 and 887 match the pair given to JIS前 during the rebuild, so printing works
            ' from the same scope as the rebuilt data.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－１附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The key JY0801F1 is the CSV key for this table. Its data comes from the pt
            ' preparation above, not from the rebuild.
            CSVFILE_NAME_SET(Mn.複保F, "JY0801F1", "様式８－１附表", "実様8-1附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J080100F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles the main form without a table. It makes a single JIS前 call with index 0 and does no
    ''' pt preparation before printing or CSV.
    ''' </summary>
    Protected Sub 様080100_Click(sender As Object, e As EventArgs) Handles 様080100.Click

        Prs_処理Ctrl()
        If 処理2.Checked = True Then

            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY091", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0801更(0)
                Finally
                kou.Close()
                End Try

            End If
            ' Reached whatever gLock is, and it ends the response, which keeps the later branches
            ' from running when 処理2 is checked.
            Response.Redirect("J0801画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(135)
            Window_Open("JPRINT.aspx?P=" & "J", "様式８－１")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－１", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY0801", "様式８－１", "実様8-1.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J080100_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Has the same shape as 様080100F, using the keys JISY09F21 and JISY09F22, the updates
    ''' J08021F更1 and J08021F更2, and the preparation steps J08021FS1–S8.
    ''' </summary>
    Protected Sub 様080210F_Click(sender As Object, e As EventArgs) Handles 様080210F.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Uses the same four nine-index blocks as the table above, so 36 calls on
                ' JISY09F21 precede the index-0 call on JISY09F22.
                For s = 1 To 9
                    mae.JIS前("JISY09F21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 16 To 24
                    mae.JIS前("JISY09F21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 31 To 39
                    mae.JIS前("JISY09F21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 46 To 54
                    mae.JIS前("JISY09F21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前("JISY09F22", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08021F更1(0)
                kou.J08021F更2(0)
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J08021F画.aspx")
        End If
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J08021FS1(Mn.複保F)
                pt.J08021FS2(Mn.複保F)
                pt.J08021FS3(Mn.複保F)
                pt.J08021FS4(Mn.複保F)
                pt.J08021FS5()
                pt.J08021FS6()
                pt.J08021FS7()
                pt.J08021FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式８－２（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            PriSelSet(136)
            Window_Open("JPRINT.aspx?P=" & "J", "様式８－２（１）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（１）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY08021F1", "様式８－２（１）附表", "実様8-2(1)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J080201F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles a continuation sheet. Its looped calls use mae.JIS前08 instead of JIS前, but the
    ''' closing index-0 call on JISY09F22B still uses JIS前.
    ''' </summary>
    Protected Sub 様080210FZ_Click(sender As Object, e As EventArgs) Handles 様080210FZ.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' These are 36 calls over the blocks 1–9, 16–24, 31–39 and 46–54, each passing key
                ' JISY09F21B to JIS前08.
                For s = 1 To 9
                    mae.JIS前08("JISY09F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 16 To 24
                    mae.JIS前08("JISY09F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 31 To 39
                    mae.JIS前08("JISY09F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 46 To 54
                    mae.JIS前08("JISY09F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前("JISY09F22B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08021FZ更1(0)
                kou.J08021FZ更2(0)
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J08021FZ画.aspx")
        End If
        ' The preparation uses the FZ step series, and its error title names the continuation
        ' sheet so that a failure can be told apart from the table's.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J08021FZS1(Mn.複保F)
                pt.J08021FZS2(Mn.複保F)
                pt.J08021FZS3(Mn.複保F)
                pt.J08021FZS4(Mn.複保F)
                pt.J08021FZS5()
                pt.J08021FZS6()
                pt.J08021FZS7()
                pt.J08021FZS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式８－２（１）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            PriSelSet(137)
            Window_Open("JPRINT.aspx?P=" & "J", "様式８－２（１）附表続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（１）附表続紙", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY08021FZ1", "様式８－２（１）附表続紙", "実様8-2(1)附続.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J080201FZ_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles the main form with one JIS前 call on JISY0912 with index 0. Printing and CSV proceed
    ''' directly without preparation.
    ''' </summary>
    Protected Sub 様080210_Click(sender As Object, e As EventArgs) Handles 様080210.Click

        Prs_処理Ctrl()
        If 処理2.Checked = True Then

            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0912", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08021更(0)
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J08021画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(138)
            Window_Open("JPRINT.aspx?P=" & "J", "様式８－２（１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（１）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY08021", "様式８－２（１）", "実様8-2(1).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J080201_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Its four blocks are shorter than the other tables', so the rebuild loop bounds must stay in
    ''' step with this form's layout.
    ''' </summary>
    Protected Sub 様080220F_Click(sender As Object, e As EventArgs) Handles 様080220F.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Each block holds seven indexes, and their starts are 9 apart: 1–7, 10–16, 19–25
                ' and 28–34. That gives 28 calls on JISY09F21A before the index-0 call on
                ' JISY09F22A.
                For s = 1 To 7
                    mae.JIS前("JISY09F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 10 To 16
                    mae.JIS前("JISY09F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 19 To 25
                    mae.JIS前("JISY09F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 28 To 34
                    mae.JIS前("JISY09F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前("JISY09F22A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08022F更1(0)
                kou.J08022F更2(0)
                Finally
                kou.Close()
                End Try

            End If
            Response.Redirect("J08022F画.aspx")
        End If
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J08022FS1(Mn.複保F)
                pt.J08022FS2(Mn.複保F)
                pt.J08022FS3(Mn.複保F)
                pt.J08022FS4(Mn.複保F)
                pt.J08022FS5()
                pt.J08022FS6()
                pt.J08022FS7()
                pt.J08022FS8()
            Catch ex As Exception
                ' As in the other preparations, a failure skips both printing and CSV for this
                ' click, and pt is still closed.
                JMsgBox("準備処理　様式８－２（２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked = True Then
            PriSelSet(139)
            Window_Open("JPRINT.aspx?P=" & "J", "様式８－２（２）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（２）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY08022F1", "様式８－２（２）附表", "実様8-2(2)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J080202F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles the main form with one JIS前 call on JISY0912A with index 0. There is no pt
    ''' preparation, so printing and CSV follow the rebuilt data directly.
    ''' </summary>
    Protected Sub 様080220_Click(sender As Object, e As EventArgs) Handles 様080220.Click

        Prs_処理Ctrl()
        If 処理2.Checked = True Then

            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0912A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08022更(0)
                Finally
                kou.Close()
                End Try

            End If
            ' Ends the response, so this handler's print, CSV and PDF branches only run when 処理2
            ' is not checked.
            Response.Redirect("J08022画.aspx")
        End If


        If 処理4.Checked = True Then
            PriSelSet(140)
            Window_Open("JPRINT.aspx?P=" & "J", "様式８－２（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式８－２（２）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY08022", "様式８－２（２）", "実様8-2(2).csv")
        End If

        If 処理6.Checked = True Then
            ' The PDF name follows the same year pattern, giving PDF/J080202_YYYY.pdf for a gﾈﾝﾄﾞ
            ' in year YYYY.
            Window_Open("PDF/J080202_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

End Class
