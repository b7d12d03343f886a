' Drives one menu page's buttons for a set of report forms (the 様式７－２ (3)–(6) forms and 様式７－３ (1),
' each in a plain and an 附表 variant); each click handler reads the page's option boxes and acts on
' them in a fixed order. Option 2 regenerates working data through mae and then kou and redirects
' to that form's edit page. Options 4 and 5 share one preparation pass through pt on the 附表
' variants before printing or CSV setup, and option 6 opens a year-specific PDF. The year,
' prefecture and insurer codes, gﾈﾝｹﾞﾂ, gdiv and Mn.複保F are page-level state copied into each
' component after Open and before its work methods, and every component is closed in a Finally.
Imports System.Math

Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '↓ログインユーザーデータ取得用

    '年月日・市町村情報取得用

    '**********************************************************

    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070230F_Click(sender As Object, e As EventArgs) Handles 様070230F.Click

        ' Index handed to JIS前 as its fifth argument; it runs 1 to 36 in the regeneration loop and
        ' is not used otherwise.
        Dim ss As Integer = 0
        ' Called first in every handler in this class, before any option box is read.
        Prs_処理Ctrl()
        ' The regeneration calls run only when gLock is 0, but the redirect below happens whenever
        ' option 2 is checked, locked or not.
        If 処理2.Checked = True Then
            If gLock = 0 Then
                ' No Catch here: if a JIS前 call throws, Finally closes mae and the exception
                ' leaves the handler, so kou is never opened and no redirect happens.
                mae.Open()
                Try
                ' Thirty-six calls under the 21D key with index 1 to 36, then one call under the
                ' 22D key with index 0, so 37 calls in all, the single call always last.
                For ss = 1 To 36
                    mae.JIS前("JISY08F21D", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ss, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F22D", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae is closed, so the two are never open together.
                kou.Open()
                Try
                ' kou gets only the year and the two codes, not gﾈﾝｹﾞﾂ or gdiv, which pt receives
                ' below.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2, both with argument 0; an exception in 更1 skips 更2 and the
                ' redirect.
                kou.J07023F更1(0)
                kou.J07023F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with a single argument ends the response, so when option 2 is
            ' checked none of the option 4, 5 or 6 blocks below run in this request.
            Response.Redirect("J07023F画.aspx")
        End If

        ' Preparation runs once when either box is checked, so printing and CSV output both read
        ' the same freshly prepared data.
        If 処理4.Checked = True Or 処理5.Checked = True Then

            ' Open sits outside the Try, so a failure to open propagates without the message box;
            ' once open, Finally closes pt on every path, the Exit Sub included.
            pt.Open()

            ' All five values must be set before the first step; steps 1 to 4 also take Mn.複保F,
            ' while steps 5 to 8 take no argument.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' The eight steps run in numbered order, and an exception in any step stops the
                ' remaining ones.
                pt.J07023FS1(Mn.複保F)
                pt.J07023FS2(Mn.複保F)
                pt.J07023FS3(Mn.複保F)
                pt.J07023FS4(Mn.複保F)
                pt.J07023FS5()
                pt.J07023FS6()
                pt.J07023FS7()
                pt.J07023FS8()
            Catch ex As Exception
                ' The error is shown under this form's preparation title and the handler exits, so
                ' neither printing nor CSV setup runs on partly prepared data.
                JMsgBox("準備処理　様式７－２（３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        ' The print path runs in this order: PriSelSet with a per-form number, the print window
        ' request, JS印, the log entry, then Prs_状況Set.
        If 処理4.Checked = True Then

            ' Each print path in this class passes its own number, 70 through 78, one per form
            ' variant.
            PriSelSet(70)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（３）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            ' Written only after JS印 returns, so a failure in JS印 leaves no log entry; gﾈﾝﾄﾞ fills
            ' both the second and third parameters.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（３）附表", "")
            Prs_状況Set()
        End If
        ' Checked independently of option 4, so with both boxes checked the page prints and also
        ' sets up the CSV after a single preparation.
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07023F1", "様式７－２（３）附表", "実様7-2(3)附.csv")
        End If
        ' ToString("yyyy") keeps only the four-digit year of gﾈﾝﾄﾞ, so the path is PDF/J070203F_
        ' plus that year plus .pdf; this option needs no preparation.
        If 処理6.Checked = True Then
            Window_Open("PDF/J070203F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070230_Click(sender As Object, e As EventArgs) Handles 様070230.Click

        ' The plain form follows the same option flow as its 附表 counterpart but has no pt
        ' preparation stage.
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' A single JIS前 call with index 0; this form has no per-index loop.
                mae.JIS前("JISY0922", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update call with argument 0, where the 附表 variant makes two.
                kou.J07023更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Ends the response as in the 附表 handler, so later options are not reached.
            Response.Redirect("J07023画.aspx")
        End If

        ' Printing goes straight to PriSelSet and JS印, because this plain form has no preparation
        ' stage.
        If 処理4.Checked = True Then

            PriSelSet(71)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（３）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（３）", "")
            Prs_状況Set()

        End If
        If 処理5.Checked = True Then
            ' The data key JY07023 differs from the 附表 key only by the F1 suffix, and the file
            ' name by 附.
            CSVFILE_NAME_SET(Mn.複保F, "JY07023", "様式７－２（３）", "実様7-2(3).csv")
        End If
        If 処理6.Checked = True Then
            ' Built like the 附表 path but without the F, so the two PDFs are separate files for the
            ' same year.
            Window_Open("PDF/J070203_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070240F_Click(sender As Object, e As EventArgs) Handles 様070240F.Click

        ' Index for the 36-call loop, as in the other 附表 handlers.
        Dim ss As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For ss = 1 To 36
                    ' Same 37-call pattern as 様070230F, under the 21E and 22E keys.
                    mae.JIS前("JISY08F21E", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ss, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F22E", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Two updates in order, 更1 then 更2.
                kou.J07024F更1(0)
                kou.J07024F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect target follows the form number, here the 7-2(4) 附表 edit page.
            Response.Redirect("J07024F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' Same eight-step order as the other 附表 handlers, with the 07024 steps.
                pt.J07024FS1(Mn.複保F)
                pt.J07024FS2(Mn.複保F)
                pt.J07024FS3(Mn.複保F)
                pt.J07024FS4(Mn.複保F)
                pt.J07024FS5()
                pt.J07024FS6()
                pt.J07024FS7()
                pt.J07024FS8()
            Catch ex As Exception
                ' The error title names 様式７－２（４）附表 so the user can tell which form's preparation
                ' failed.
                JMsgBox("準備処理　様式７－２（４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If
        If 処理4.Checked = True Then

            ' Number 72 belongs to this 附表 print.
            PriSelSet(72)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（４）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（４）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The key, title and file name all carry the (4) and 附表 markers.
            CSVFILE_NAME_SET(Mn.複保F, "JY07024F1", "様式７－２（４）附表", "実様7-2(4)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The year comes from gﾈﾝﾄﾞ as in the other PDF paths.
            Window_Open("PDF/J070204F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070240_Click(sender As Object, e As EventArgs) Handles 様070240.Click

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' One call under the 0923 key with index 0.
                mae.JIS前("JISY0923", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update with argument 0.
                kou.J07024更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07024画.aspx")
        End If
        If 処理4.Checked = True Then

            ' Number 73 belongs to this plain form.
            PriSelSet(73)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（４）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（４）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' Uses the plain key JY07024 without the F1 suffix.
            CSVFILE_NAME_SET(Mn.複保F, "JY07024", "様式７－２（４）", "実様7-2(4).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070204_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070250F_Click(sender As Object, e As EventArgs) Handles 様070250F.Click

        ' Index for the 36-call loop.
        Dim ss As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For ss = 1 To 36
                    ' Same 37-call pattern under the 21A and 22A keys, the single 22A call after
                    ' the loop.
                    mae.JIS前("JISY08F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ss, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F22A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 then 更2, as in the other 附表 handlers.
                kou.J07025F更1(0)
                kou.J07025F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07025F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            ' Open sits outside the Try here as well, so an open failure is not shown in the
            ' message box.
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' The 07025 steps, in numbered order.
                pt.J07025FS1(Mn.複保F)
                pt.J07025FS2(Mn.複保F)
                pt.J07025FS3(Mn.複保F)
                pt.J07025FS4(Mn.複保F)
                pt.J07025FS5()
                pt.J07025FS6()
                pt.J07025FS7()
                pt.J07025FS8()
            Catch ex As Exception
                ' On failure this handler stops before any print or CSV step.
                JMsgBox("準備処理　様式７－２（５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If
        If 処理4.Checked = True Then

            ' Number 74 belongs to this 附表 print.
            PriSelSet(74)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（５）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（５）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV is set up only after a successful preparation.
            CSVFILE_NAME_SET(Mn.複保F, "JY07025F1", "様式７－２（５）附表", "実様7-2(5)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070205F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070250_Click(sender As Object, e As EventArgs) Handles 様070250.Click

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' A single call under the 0822 key with index 0.
                mae.JIS前("JISY0822", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update with argument 0.
                kou.J07025更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07025画.aspx")
        End If
        If 処理4.Checked = True Then

            ' Number 75 belongs to this plain form.
            PriSelSet(75)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（５）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（５）", "")
            Prs_状況Set()

        End If
        If 処理5.Checked = True Then
            ' Uses the plain key JY07025.
            CSVFILE_NAME_SET(Mn.複保F, "JY07025", "様式７－２（５）", "実様7-2(5).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070205_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070260F_Click(sender As Object, e As EventArgs) Handles 様070260F.Click

        ' Index for the 36-call loop.
        Dim ss As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For ss = 1 To 36
                    ' Same 37-call pattern under the 21B and 22B keys.
                    mae.JIS前("JISY08F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ss, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F22B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 then 更2 with argument 0.
                kou.J07026F更1(0)
                kou.J07026F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07026F画.aspx")
        End If

        ' One preparation pass serves both printing and CSV output.
        If 処理4.Checked = True Or 処理5.Checked = True Then

            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' The 07026 steps, in numbered order.
                pt.J07026FS1(Mn.複保F)
                pt.J07026FS2(Mn.複保F)
                pt.J07026FS3(Mn.複保F)
                pt.J07026FS4(Mn.複保F)
                pt.J07026FS5()
                pt.J07026FS6()
                pt.J07026FS7()
                pt.J07026FS8()
            Catch ex As Exception
                ' The error title names 様式７－２（６）附表.
                JMsgBox("準備処理　様式７－２（６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If
        If 処理4.Checked = True Then

            ' Number 76 belongs to this 附表 print.
            PriSelSet(76)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（６）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（６）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The key, title and file name carry the (6) and 附表 markers.
            CSVFILE_NAME_SET(Mn.複保F, "JY07026F1", "様式７－２（６）附表", "実様7-2(6)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070206F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070260_Click(sender As Object, e As EventArgs) Handles 様070260.Click

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' A single call under the 0832 key with index 0.
                mae.JIS前("JISY0832", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update with argument 0.
                kou.J07026更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07026画.aspx")
        End If
        If 処理4.Checked = True Then

            ' Number 77 belongs to this plain form.
            PriSelSet(77)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（６）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（６）", "")
            Prs_状況Set()

        End If
        If 処理5.Checked = True Then
            ' Uses the plain key JY07026.
            CSVFILE_NAME_SET(Mn.複保F, "JY07026", "様式７－２（６）", "実様7-2(6).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J070206_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    '********************************************************************************
    '
    '********************************************************************************
    Protected Sub 様070310F_Click(sender As Object, e As EventArgs) Handles 様070310F.Click

        ' Index for the 36-call loop; named s here rather than ss.
        Dim s As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try

                For s = 1 To 36
                    ' Unlike the 7-2 handlers, the last argument is the fixed value 887, not
                    ' EdHcd市; the 32-key call and JS印 below use the same value, so all three must
                    ' change together.
                    mae.JIS前("JISY08F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, 887)
                Next
                mae.JIS前("JISY08F32", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try

                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 then 更2, matching the 7-2 附表 handlers.
                kou.J07031F更1(0)
                kou.J07031F更2(0)

                Finally
                kou.Close()
                End Try
            End If
            ' Ends the response, so options 4 to 6 are not reached in this request.
            Response.Redirect("J07031F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then

            ' Same preparation setup as the 7-2 附表 handlers, with the 07031 steps.
            pt.Open()

            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv

            Try
                ' Steps 1 to 4 take Mn.複保F; steps 5 to 8 take no argument.
                pt.J07031FS1(Mn.複保F)
                pt.J07031FS2(Mn.複保F)
                pt.J07031FS3(Mn.複保F)
                pt.J07031FS4(Mn.複保F)
                pt.J07031FS5()
                pt.J07031FS6()
                pt.J07031FS7()
                pt.J07031FS8()
            Catch ex As Exception
                ' The error title names 様式７－３（１）附表.
                JMsgBox("準備処理　様式７－３（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If
        If 処理4.Checked = True Then

            ' Number 78, the highest print number in this class.
            PriSelSet(78)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１）附表印刷")
            ' Passes 887 where the 7-2 handlers pass EdHcd市, matching the regeneration calls
            ' above.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked = True Then
            ' The CSV setup keys off JY07031F1 with the 7-3(1) 附表 file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY07031F1", "様式７－３（１）附表", "実様7-3(1)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The PDF path is J070301F plus the year of gﾈﾝﾄﾞ.
            Window_Open("PDF/J070301F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
End Class
