' Drives the menu page for forms 7-2 (2-6) to 7-2 (2-10) and their 附表 (supplementary) variants,
' with one click handler per form. Each form handler first passes its form code to Prs_処理Ctrl and
' then tests the 処理2, 処理4, 処理5 and 処理6 checks in that order. 処理2 refreshes data through mae and
' kou and redirects to an edit screen. 処理4 prints, 処理5 sets up a CSV file and 処理6 opens a formula
' PDF. Shared page state such as gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn and StHcd組 is read
' throughout, and the settings buttons hand state to other pages through Session.
Imports System
Imports System.Web.UI

Partial Public Class JMENU1_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Handles form 7-2 (2-6), code "7226". Its flow is the same as the other non-附表 handlers; only
    ''' the code, the print number and the CSV names differ.
    ''' </summary>
    Protected Sub 様070226_Click(sender As Object, e As EventArgs) Handles 様070226.Click

        ' Runs before every check so the form code is passed in first; the settings and bulk
        ' buttons pass an empty string instead.
        Call Prs_処理Ctrl("7226")

        ' The edit branch ends with a redirect, so any branch below it runs only when 処理2 is not
        ' checked.
        If 処理2.Checked = True Then
            ' The data refresh runs only while gLock is 0, but the redirect below still happens
            ' for any other gLock value, so a locked user reaches the edit screen without a
            ' refresh.
            If gLock = 0 Then
                mae.Open()
                Try
                ' Single call with the "JISY08K7" key and a zero index; the 附表 handlers instead
                ' loop the index from 1 to 36.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7226", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae has been closed. If JIS前07 throws, Finally closes
                ' mae, the exception propagates, and both the kou update and the redirect are
                ' skipped.
                kou.Open()
                Try
                ' The year and the two numbers are copied onto kou before the update call, so the
                ' update runs against the current page's values.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7226")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with no endResponse argument ends the current request, so none of
            ' the 処理4, 処理5 or 処理6 blocks run after it.
            Response.Redirect("J070221画.aspx")
        End If

        ' Print branch. PriSelSet receives a number chosen per form (69 here), and it is called
        ' before the JPRINT window is requested and before JS印 runs.
        If 処理4.Checked = True Then
            Call PriSelSet(69)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－６）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' Writes a log entry with the user id, year and HNM text, tagged with the form's print
            ' label.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－６）", "")
            Call Prs_状況Set()
        End If

        ' CSV branch. Unlike the 附表 handlers, no pt preparation runs before it.
        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070226", "様式７－２（２－６）", "実様7-2(2-6).csv")
        End If

        If 処理6.Checked = True Then
            ' The file name takes the four-digit year from the Date in gﾈﾝﾄﾞ: a year N gives
            ' "PDF/J0702021_N.pdf". All non-附表 handlers open this same file name.
            Call Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles the 附表 of form 7-2 (2-7), code "7227". It differs from the plain handler in its
    ''' refresh loop, its two kou updates, and a pt preparation step before print or CSV.
    ''' </summary>
    Protected Sub 様070227F_Click(sender As Object, e As EventArgs) Handles 様070227F.Click
        Dim ks As Integer = 0

        Call Prs_処理Ctrl("7227")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' ks runs from 1 to 36 inclusive, giving 36 "JISY08KF721" calls, each with its own
                ' index. With the call below, mae makes 37 calls before it is closed.
                For ks = 1 To 36
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ks, "7227", Mn.複保F, StHcd組, 887)
                Next ks
                ' The "JISY08KF722" call comes after the loop and uses index 0.
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7227", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2 on the same open kou. If 更1 throws, 更2 is skipped and Finally
                ' closes kou.
                kou.J070221F更1(0, "7227")
                kou.J070221F更2(0, "7227")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221F画.aspx")
        End If

        ' One preparation pass serves both print and CSV, so it runs once even when both checks
        ' are set.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ' pt receives gﾈﾝｹﾞﾂ and gdiv as well as the three values kou gets, and all five are
            ' set before any FS step runs.
            pt.gdiv = gdiv

            ' A failure in any FS step is shown through JMsgBox and skips the remaining steps. It
            ' also skips the print or CSV branch below. Finally closes pt on every path,
            ' including after an error.
            Try
                ' FS1 to FS4 take Mn.複保F and the form code, while FS5 to FS8 take only the form
                ' code.
                pt.J070221FS1(Mn.複保F, "7227")
                pt.J070221FS2(Mn.複保F, "7227")
                pt.J070221FS3(Mn.複保F, "7227")
                pt.J070221FS4(Mn.複保F, "7227")
                pt.J070221FS5("7227")
                pt.J070221FS6("7227")
                pt.J070221FS7("7227")
                pt.J070221FS8("7227")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（２－７）附表", ex.Message)
                ' Leaving here also skips the 処理6 PDF branch, not only print and CSV.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number 208 is used for this 附表, and 209 for the plain 7-2 (2-7) form.
            Call PriSelSet(208)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－７）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－７）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070227F1", "様式７－２（２－７）附表", "実様7-2(2-7)附.csv")
        End If

        If 処理6.Checked = True Then
            ' The 附表 handlers open the "J0702021F_" file for the year instead of "J0702021_".
            Call Window_Open("PDF/J0702021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles form 7-2 (2-7), code "7227". It uses the same "JISY08K7" refresh and J070221更 update
    ''' as the 2-6 handler.
    ''' </summary>
    Protected Sub 様070227_Click(sender As Object, e As EventArgs) Handles 様070227.Click

        Call Prs_処理Ctrl("7227")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7227", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7227")
                Finally
                kou.Close()
                End Try
            End If
            ' The plain handlers redirect to J070221画.aspx, and the 附表 handlers to J070221F画.aspx.
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(209)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－７）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－７）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070227", "様式７－２（２－７）", "実様7-2(2-7).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles the 附表 of form 7-2 (2-8), code "7228", with the same 37-call refresh and eight FS
    ''' steps as the other 附表 handlers.
    ''' </summary>
    Protected Sub 様070228F_Click(sender As Object, e As EventArgs) Handles 様070228F.Click
        Dim ks As Integer = 0

        Call Prs_処理Ctrl("7228")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For ks = 1 To 36
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ks, "7228", Mn.複保F, StHcd組, 887)
                Next ks
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7228", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7228")
                kou.J070221F更2(0, "7228")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221F画.aspx")
        End If

        ' When neither print nor CSV is checked, pt is never opened.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070221FS1(Mn.複保F, "7228")
                pt.J070221FS2(Mn.複保F, "7228")
                pt.J070221FS3(Mn.複保F, "7228")
                pt.J070221FS4(Mn.複保F, "7228")
                pt.J070221FS5("7228")
                pt.J070221FS6("7228")
                pt.J070221FS7("7228")
                pt.J070221FS8("7228")
            Catch ex As Exception
                ' The message title names the failing form, so the wording is different in each
                ' handler.
                Call JMsgBox("準備処理　様式７－２（２－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' Print number 210 for this 附表; the plain 2-8 form uses 211.
            Call PriSelSet(210)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－８）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－８）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070228F1", "様式７－２（２－８）附表", "実様7-2(2-8)附.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles form 7-2 (2-8), code "7228".
    ''' </summary>
    Protected Sub 様070228_Click(sender As Object, e As EventArgs) Handles 様070228.Click

        Call Prs_処理Ctrl("7228")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7228", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7228")
                Finally
                kou.Close()
                End Try
            End If
            ' As in the other handlers, the redirect is reached whether or not gLock allowed the
            ' refresh.
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(211)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－８）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－８）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070228", "様式７－２（２－８）", "実様7-2(2-8).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles the 附表 of form 7-2 (2-9), code "7229". Print number 212 and CSV id "JY070229F1" are
    ''' the values that set it apart.
    ''' </summary>
    Protected Sub 様070229F_Click(sender As Object, e As EventArgs) Handles 様070229F.Click
        Dim ks As Integer = 0

        Call Prs_処理Ctrl("7229")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For ks = 1 To 36
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ks, "7229", Mn.複保F, StHcd組, 887)
                Next ks
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7229", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "7229")
                kou.J070221F更2(0, "7229")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221F画.aspx")
        End If

        ' pt is opened before the Try, so a failure in Open itself is not caught by this Catch and
        ' does not reach Finally.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070221FS1(Mn.複保F, "7229")
                pt.J070221FS2(Mn.複保F, "7229")
                pt.J070221FS3(Mn.複保F, "7229")
                pt.J070221FS4(Mn.複保F, "7229")
                pt.J070221FS5("7229")
                pt.J070221FS6("7229")
                pt.J070221FS7("7229")
                pt.J070221FS8("7229")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（２－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(212)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－９）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－９）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070229F1", "様式７－２（２－９）附表", "実様7-2(2-9)附.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles form 7-2 (2-9), code "7229", with print number 213.
    ''' </summary>
    Protected Sub 様070229_Click(sender As Object, e As EventArgs) Handles 様070229.Click

        Call Prs_処理Ctrl("7229")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7229", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7229")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(213)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－９）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－９）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070229", "様式７－２（２－９）", "実様7-2(2-9).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles the 附表 of form 7-2 (2-10). Its code is "722A" rather than a fifth digit, and the CSV
    ''' id and handler name follow that pattern.
    ''' </summary>
    Protected Sub 様07022AF_Click(sender As Object, e As EventArgs) Handles 様07022AF.Click
        Dim ks As Integer = 0

        Call Prs_処理Ctrl("722A")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For ks = 1 To 36
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ks, "722A", Mn.複保F, StHcd組, 887)
                Next ks
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "722A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221F更1(0, "722A")
                kou.J070221F更2(0, "722A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070221FS1(Mn.複保F, "722A")
                pt.J070221FS2(Mn.複保F, "722A")
                pt.J070221FS3(Mn.複保F, "722A")
                pt.J070221FS4(Mn.複保F, "722A")
                pt.J070221FS5("722A")
                pt.J070221FS6("722A")
                pt.J070221FS7("722A")
                pt.J070221FS8("722A")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（２－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(243)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－１０）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－１０）附表", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' The CSV id ends in "F1" for every 附表, while the file name uses "附" and the form
            ' number written out as 2-10.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07022AF1", "様式７－２（２－１０）附表", "実様7-2(2-10)附.csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Handles form 7-2 (2-10), code "722A", with print number 244.
    ''' </summary>
    Protected Sub 様07022A_Click(sender As Object, e As EventArgs) Handles 様07022A.Click

        Call Prs_処理Ctrl("722A")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "722A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "722A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(244)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（２－１０）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－１０）", "")
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07022A", "様式７－２（２－１０）", "実様7-2(2-10).csv")
        End If

        If 処理6.Checked = True Then
            Call Window_Open("PDF/J0702021_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click

        ' The help PDF is chosen by year in the same way as the formula PDFs, for example
        ' "PDF/HELP_KJ1_N.pdf" for year N.
        Call Window_Open("PDF/HELP_KJ1_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "ヘルプ")

    End Sub

    ''' <summary>
    ''' Sends the user to the 附表 settings page, passing menu page names through Session("Param") on
    ''' pm.
    ''' </summary>
    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        ' An empty code is passed because no single form applies to this action.
        Call Prs_処理Ctrl("")
        pm.gmenu = "JMENU1_K722.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        ' pm is stored only after all four fields are set. The redirect ends the request, so the
        ' session entry is the only way the values reach the next page.
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")
    End Sub

    ''' <summary>
    ''' Opens the multiple-insurer selection page. It stores the same menu names as 事業名設定 and also
    ''' hands Mn back through Session.
    ''' </summary>
    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Call Prs_処理Ctrl("")
        pm.gmenu = "JMENU1_K722.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' 再設F is set to 1 on Mn before Mn is stored in Session("JMENU1"), so the next page sees
        ' the updated value.
        Mn.再設F = 1
        Session("JMENU1") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub

    ''' <summary>
    ''' Bulk action button. It acts only on the print check; 処理2, 処理5 and 処理6 have no effect here.
    ''' </summary>
    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click

        Dim bﾌｧｲﾙ複保F As Boolean = 複保.Checked

        Call Prs_処理Ctrl("")

        If 処理4.Checked = True Then
            ' When SelStatus is True, print number 999 and a "選択" log entry are used. Otherwise it
            ' is 0 with an "一括" entry.
            If SelStatus() = True Then
                Call PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else
                Call PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If
            Window_Open("JPRINT.aspx?P=J", "一括印刷")
            ' Unlike the per-form handlers, this passes the constant 1 where they pass StHcd組.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call Prs_状況Set()
        End If

    End Sub

End Class
