' Click handlers for the JMENU2 page. Each handler covers one form and acts on whichever 処理 option
' boxes are checked after Prs_処理Ctrl runs. With 処理2, and when gLock is 0, a handler runs mae.JIS前
' and then kou's update methods, each object opened and closed in its own Try/Finally, and then
' redirects to the form's edit page. With 処理4 or 処理5, the F handlers first run pt's eight
' preparation steps and stop with a message if one throws; 処理4 then prints and logs, 処理5 sets up a
' CSV export, and 処理6 opens a PDF chosen by year. The options are tested in separate If blocks, so
' several checked options run in order unless a redirect ends the request first.
Imports System.Data.SqlClient

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The key values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ reach mae and jan as arguments, but
    ''' reach kou and pt only through their fields, which are assigned just before those objects'
    ''' calls.
    ''' </summary>
    Protected Sub 様070360F_Click(sender As Object, e As EventArgs) Handles 様070360F.Click
        ' Loop counter for the JIS前 loop; its value is passed in the fifth argument slot.
        Dim s As Integer = 0

        ' Runs before any 処理 box is read, so anything it changes about those boxes affects every
        ' branch below.
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            ' When gLock is not 0, both the mae and kou passes are skipped, but the redirect below
            ' still happens and the edit page opens without them.
            If gLock = 0 Then
                mae.Open()
                Try
                    ' JIS前 gets the 31B name once for each s from 1 to 36, then the 32B name once
                    ' with 0 in that slot. If any call throws, Finally closes mae and the
                    ' exception leaves the handler before kou is opened.
                    For s = 1 To 36
                        mae.JIS前("JISY08F31B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                    Next
                    mae.JIS前("JISY08F32B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                    mae.Close()
                End Try

                ' kou takes its key only from fields, so these three assignments must follow Open
                ' and come before the update calls. 更1 runs before 更2, and both are given 0.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07036F更1(0)
                kou.J07036F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with one argument ends the current response, so the print, CSV and
            ' PDF branches below do not run on this request even if checked.
            Response.Redirect("J07036F画.aspx")
        End If

        ' 処理4 and 処理5 share one preparation pass. If both are checked, pt runs once, and then both
        ' the print branch and the CSV branch use its result.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' S1 to S4 take Mn.複保F and S5 to S8 take no argument; they run strictly in this order.
            ' On any exception the message is shown with ex.Message and Exit Sub skips printing
            ' and CSV, while Finally still closes pt first.
            Try
                pt.J07036FS1(Mn.複保F)
                pt.J07036FS2(Mn.複保F)
                pt.J07036FS3(Mn.複保F)
                pt.J07036FS4(Mn.複保F)
                pt.J07036FS5()
                pt.J07036FS6()
                pt.J07036FS7()
                pt.J07036FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()

            End Try
        End If

        ' Print sequence: select the print number, open JPRINT.aspx, call jan.JS印 with the same
        ' key and EdHcd市 used in the 処理2 pass, write a log entry, then call Prs_状況Set.
        If 処理4.Checked = True Then
            ' Each print branch in this class passes its own number here, so a new form needs a
            ' number of its own.
            PriSelSet(112)

            Window_Open("JPRINT.aspx?P=J", "様式７－３（６）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            ' The log text names the form; gﾈﾝﾄﾞ fills two argument slots.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（６）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' Arguments are Mn.複保F, the export ID, the title, and the CSV file name offered for
            ' this form.
            CSVFILE_NAME_SET(Mn.複保F, "JY07036F1", "様式７－３（６）附表", "実様7-3(6)附.csv")

        End If

        If 処理6.Checked = True Then
            ' The PDF path is the form prefix, then gﾈﾝﾄﾞ's year formatted as four digits by
            ' "yyyy", then .pdf, so one PDF exists per year per form.
            Window_Open("PDF/J070306F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Plain version of 様式７－３（６）. JIS前 is called once with 0 in the counter slot, kou has one
    ''' update method, and 処理4 prints with no pt preparation, so 処理5 here only sets up the CSV.
    ''' </summary>
    Protected Sub 様070360_Click(sender As Object, e As EventArgs) Handles 様070360.Click

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0833", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07036更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' As in the other handlers, this redirect ends the request before any later option is
            ' handled.
            Response.Redirect("J07036画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number for this form's plain version, one above the 附表 version's number.
            PriSelSet(113)

            Window_Open("JPRINT.aspx?P=J", "様式７－３（６）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（６）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07036", "様式７－３（６）", "実様7-3(6).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J070306_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 様式７－３（６）附表 handler, using the 41 and 42 table names. The last JIS前 and JS印
    ''' argument here is the literal 887 rather than EdHcd市.
    ''' </summary>
    Protected Sub 様070410F_Click(sender As Object, e As EventArgs) Handles 様070410F.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 36
                    ' 36 calls with s from 1 to 36, then one 42 call with 0, all within a single
                    ' Open/Close of mae.
                    mae.JIS前("JISY08F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, 887)
                Next
                mae.JIS前("JISY08F42", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 and then 更2, both given 0, with the key already placed in kou's fields.
                kou.J07041F更1(0)
                kou.J07041F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07041F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Eight preparation steps in fixed order; if one throws, the message is shown and
                ' printing and CSV are skipped.
                pt.J07041FS1(Mn.複保F)
                pt.J07041FS2(Mn.複保F)
                pt.J07041FS3(Mn.複保F)
                pt.J07041FS4(Mn.複保F)
                pt.J07041FS5()
                pt.J07041FS6()
                pt.J07041FS7()
                pt.J07041FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()

            End Try
        End If

        If 処理4.Checked = True Then
            PriSelSet(114)

            Window_Open("JPRINT.aspx?P=J", "様式７－４（１）附表")

            ' The literal 887 matches the value passed to JIS前 above, so the printed key is
            ' consistent with the prepared one.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07041F1", "様式７－４（１）附表", "実様7-4(1)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J070401F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain 様式７－４（１）: a single JIS前 call and a single kou update, then a redirect. As in the 附表
    ''' handler, the literal 887 is passed.
    ''' </summary>
    Protected Sub 様070410_Click(sender As Object, e As EventArgs) Handles 様070410.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0814", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07041更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07041画.aspx")
        End If

        If 処理4.Checked = True Then
            ' This print branch runs without a pt preparation pass.
            PriSelSet(115)

            Window_Open("JPRINT.aspx?P=J", "様式７－４（１）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07041", "様式７－４（１）", "実様7-4(1).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J070401_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Handles the 様07041K button. Rather than running any processing here, it records the chosen
    ''' options in Mn and the menu chain in pm, then moves to JMENU2_K741.aspx.
    ''' </summary>
    Protected Sub 様07041K_Click(sender As Object, e As EventArgs) Handles 様07041K.Click
        Prs_処理Ctrl()

        ' 再設F is set to 1 before the options are copied.
        Mn.再設F = 1

        ' Each checked box overwrites 処理F in turn, so the highest-numbered checked box wins. For
        ' example, with 処理2 and 処理4 both checked, the checks give 2 and then 4, and 4 is kept. If
        ' none is checked, 処理F keeps its earlier value.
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

        ' 複保F is always rewritten here: 1 when the box is checked, otherwise 0.
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        ' Mn is stored back in Session under "JMENU2" so the values just set are there on the next
        ' request.
        Session("JMENU2") = Mn

        ' gmenu names the target page and gmenu1 this page; gmenu2 and gmenu3 are cleared so older
        ' values are not carried over.
        pm.gmenu = "JMENU2_K741.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session.Item("Param") = pm

        ' The redirect ends the response here, after both Session items have been written.
        Response.Redirect("JMENU2_K741.aspx")
    End Sub

    ''' <summary>
    ''' 様式７－４（３）附表 handler, using the C-suffixed 41 and 42 table names and EdHcd市 as the last
    ''' argument.
    ''' </summary>
    Protected Sub 様070430F_Click(sender As Object, e As EventArgs) Handles 様070430F.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 36
                    ' Called once for each s from 1 to 36, followed by one 42C call with 0.
                    mae.JIS前("JISY08F41C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next s
                mae.JIS前("JISY08F42C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07043F更1(0)
                kou.J07043F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07043F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Same eight-step preparation pattern, using the J07043F methods.
                pt.J07043FS1(Mn.複保F)
                pt.J07043FS2(Mn.複保F)
                pt.J07043FS3(Mn.複保F)
                pt.J07043FS4(Mn.複保F)
                pt.J07043FS5()
                pt.J07043FS6()
                pt.J07043FS7()
                pt.J07043FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()

            End Try
        End If

        If 処理4.Checked = True Then
            PriSelSet(128)

            Window_Open("JPRINT.aspx?P=J", "様式７－４（３）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（３）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07043F1", "様式７－４（３）附表", "実様7-4(3)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J070403F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain 様式７－４（３）: a single JIS前 call using the JISY093 name, then J07043更 with 0, before the
    ''' redirect.
    ''' </summary>
    Protected Sub 様070430_Click(sender As Object, e As EventArgs) Handles 様070430.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY093", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07043更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07043画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number for this form, one above the 附表 version's 128.
            PriSelSet(129)

            Window_Open("JPRINT.aspx?P=J", "様式７－４（３）")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（３）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07043", "様式７－４（３）", "実様7-4(3).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J070403_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式７－４（５）附表 handler, using the A-suffixed 41 and 42 table names.
    ''' </summary>
    Protected Sub 様070450F_Click(sender As Object, e As EventArgs) Handles 様070450F.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 36
                    ' Called once for each s from 1 to 36, followed by one 42A call with 0, all
                    ' inside a single Open/Close of mae.
                    mae.JIS前("JISY08F41A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F42A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07045F更1(0)
                kou.J07045F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07045F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Eight-step preparation using the J07045F methods. On failure the message is
                ' shown and the handler exits.
                pt.J07045FS1(Mn.複保F)
                pt.J07045FS2(Mn.複保F)
                pt.J07045FS3(Mn.複保F)
                pt.J07045FS4(Mn.複保F)
                pt.J07045FS5()
                pt.J07045FS6()
                pt.J07045FS7()
                pt.J07045FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()

            End Try
        End If

        If 処理4.Checked = True Then
            PriSelSet(130)

            Window_Open("JPRINT.aspx?P=J", "様式７－４（５）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（５）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07045F1", "様式７－４（５）附表", "実様7-4(5)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J070405F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain 様式７－４（５）: a single JIS前 call with 0, one kou update, and a print branch with no pt
    ''' preparation.
    ''' </summary>
    Protected Sub 様070450_Click(sender As Object, e As EventArgs) Handles 様070450.Click
        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0824", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07045更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07045画.aspx")
        End If

        If 処理4.Checked = True Then
            ' Print number, log entry and status update follow the same order as the other print
            ' branches.
            PriSelSet(131)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（５）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（５）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07045", "様式７－４（５）", "実様7-4(5).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J070405_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 様式７－４（６）附表 handler, using the B-suffixed 41 and 42 names, whereas 様式７－３（６）附表 uses the
    ''' B-suffixed 31 and 32 names.
    ''' </summary>
    Protected Sub 様070460F_Click(sender As Object, e As EventArgs) Handles 様070460F.Click
        Dim s As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 36
                    ' Called once for each s from 1 to 36, followed by one 42B call with 0.
                    mae.JIS前("JISY08F41B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F42B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07046F更1(0)
                kou.J07046F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07046F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' Eight-step preparation using the J07046F methods, with Mn.複保F passed to the
                ' first four steps.
                pt.J07046FS1(Mn.複保F)
                pt.J07046FS2(Mn.複保F)
                pt.J07046FS3(Mn.複保F)
                pt.J07046FS4(Mn.複保F)
                pt.J07046FS5()
                pt.J07046FS6()
                pt.J07046FS7()
                pt.J07046FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－４（６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()

            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number for this form; each print branch uses a different number.
            PriSelSet(132)

            Window_Open("JPRINT.aspx?P=J", "様式７－４（６）附表")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（６）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07046F1", "様式７－４（６）附表", "実様7-4(6)附.csv")
        End If

        If 処理6.Checked = True Then
            ' PDF path built from the J070406F prefix and gﾈﾝﾄﾞ's four-digit year.
            Window_Open("PDF/J070406F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
End Class
