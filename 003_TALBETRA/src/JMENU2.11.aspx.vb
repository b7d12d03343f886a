' Drives the menu buttons for the 様式７－２（３）–（６） and 様式７－３（１） reports, with a 附表 handler (suffix F)
' per form and a main handler for each 7-2 form. Every handler calls Prs_処理Ctrl, then acts on
' whichever of 処理2, 処理4, 処理5 and 処理6 is checked: 処理2 runs mae then kou steps and opens an edit
' page, 処理4 starts printing, 処理5 sets a CSV file name and 処理6 opens a formula PDF. The F handlers
' run eight pt steps before printing or CSV. Page fields such as gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are copied into each helper object before its calls.
Partial Public Class JMENU2
    Inherits System.Web.UI.Page

#Region "様070230"
    ''' <summary>
    ''' Handler for the 様式７－２（３）附表. The option checks are separate Ifs rather than ElseIf, so
    ''' several can act in one click, except that 処理2 leaves through a redirect and a preparation
    ''' failure exits early.
    ''' </summary>
    Protected Sub 様070230F_Click(sender As Object, e As EventArgs) Handles 様070230F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked Then
            ' When gLock is non-zero the mae and kou steps are skipped entirely, but the redirect
            ' below still happens, so the edit page opens without these steps being run.
            If gLock = 0 Then
                mae.Open()
                Try
                    ' Calls JIS前 with JISY08F21D once for each i from 1 to 36, then once more
                    ' below with JISY08F22D and 0, 37 calls on one open mae; if any call throws,
                    ' the rest and the kou steps are not reached, and the Finally still closes
                    ' mae.
                    For i = 1 To 36
                        mae.JIS前("JISY08F21D", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, EdHcd市)
                    Next i
                    mae.JIS前("JISY08F22D", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                    mae.Close()
                End Try
                ' kou is opened only after mae is closed, and its three fields are assigned before
                ' J07023F更1 and J07023F更2, which run in that order and both receive 0.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07023F更1(0)
                kou.J07023F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with only a URL ends the current response, so once 処理2 is checked
            ' none of the later option checks run in this click.
            Response.Redirect("J07023F画.aspx")
        End If

        ' Preparation shared by printing and CSV output; if both options are checked the eight
        ' steps still run only once.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The steps run in this fixed order; the first four take Mn.複保F, the last four
                ' take no argument, and a throw at any step stops the remaining ones.
                pt.J07023FS1(Mn.複保F)
                pt.J07023FS2(Mn.複保F)
                pt.J07023FS3(Mn.複保F)
                pt.J07023FS4(Mn.複保F)
                pt.J07023FS5()
                pt.J07023FS6()
                pt.J07023FS7()
                pt.J07023FS8()
            Catch ex As Exception
                ' A failing step is reported through JMsgBox and not rethrown, and the print or CSV
                ' branch below is skipped.
                JMsgBox("準備処理　様式７－２（３）附表", ex.Message)
                ' This early exit also skips the 処理6 check further down, and the Finally below
                ' still closes pt.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            ' Printing passes this handler's own PriSelSet value (70 here; the nine handlers use
            ' 70 to 78 in order), opens JPRINT.aspx, calls jan.JS印 with the same arguments given
            ' to the mae steps, writes a log entry through cm.Log_Put and ends with Prs_状況Set.
            PriSelSet(70)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（３）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（３）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' Reached only after all eight preparation steps succeeded, since a failure exits the
            ' Sub first; the code JY07023F1 and the file name ending in 附.csv mark the 附表 output.
            CSVFILE_NAME_SET(Mn.複保F, "JY07023F1", "様式７－２（３）附表", "実様7-2(3)附.csv")
        End If

        If 処理6.Checked Then
            ' The path joins J070203F_ with gﾈﾝﾄﾞ formatted by "yyyy", so a gﾈﾝﾄﾞ in 2023 opens
            ' PDF/J070203F_2023.pdf; this branch calls no mae, kou or pt step.
            Window_Open("PDF/J070203F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Main 様式７－２（３） handler: it makes one JIS前 call and one kou update, and prints or exports
    ''' without any pt preparation.
    ''' </summary>
    Protected Sub 様070230_Click(sender As Object, e As EventArgs) Handles 様070230.Click
        Prs_処理Ctrl()

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' A single JIS前 call with JISY0922 and 0 as the fourth argument, where the 附表
                ' handler loops i from 1 to 36.
                mae.JIS前("JISY0922", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07023更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' As in the 附表 handler, this redirect is reached whether or not gLock allowed the data
            ' steps.
            Response.Redirect("J07023画.aspx")
        End If

        If 処理4.Checked Then
            ' Value 71 here; jan.JS印 receives the same arguments as in the 附表 handler, so the two
            ' forms differ only in the PriSelSet value and titles.
            PriSelSet(71)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（３）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（３）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            ' Code JY07023 has no F1 suffix, which keeps this CSV apart from the 附表 export.
            CSVFILE_NAME_SET(Mn.複保F, "JY07023", "様式７－２（３）", "実様7-2(3).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J070203_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
#End Region

#Region "様070240"
    ''' <summary>
    ''' Same flow as the 様式７－２（３）附表 handler, with E-suffixed JIS codes, J07024F steps and PriSelSet
    ''' value 72; each handler repeats the sequence instead of sharing it, so codes, step names and
    ''' titles must be edited per handler.
    ''' </summary>
    Protected Sub 様070240F_Click(sender As Object, e As EventArgs) Handles 様070240F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    mae.JIS前("JISY08F21E", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, EdHcd市)
                Next i
                mae.JIS前("JISY08F22E", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07024F更1(0)
                kou.J07024F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07024F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07024FS1(Mn.複保F)
                pt.J07024FS2(Mn.複保F)
                pt.J07024FS3(Mn.複保F)
                pt.J07024FS4(Mn.複保F)
                pt.J07024FS5()
                pt.J07024FS6()
                pt.J07024FS7()
                pt.J07024FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（４）附表", ex.Message)
                ' As in the 7-2(3) 附表 handler, this exit also skips 処理6 while the Finally still
                ' closes pt.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            PriSelSet(72)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（４）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（４）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07024F1", "様式７－２（４）附表", "実様7-2(4)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J070204F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the main 様式７－２（３） handler with code JISY0923, update J07024更 and PriSelSet value 73.
    ''' </summary>
    Protected Sub 様070240_Click(sender As Object, e As EventArgs) Handles 様070240.Click
        Prs_処理Ctrl()

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0923", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07024更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07024画.aspx")
        End If

        If 処理4.Checked Then
            PriSelSet(73)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（４）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（４）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07024", "様式７－２（４）", "実様7-2(4).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J070204_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region

#Region "様070250"
    ''' <summary>
    ''' 附表 handler for 様式７－２（５）: the 36-plus-one JIS前 sequence uses the A-suffixed codes JISY08F21A
    ''' and JISY08F22A, and PriSelSet gets 74.
    ''' </summary>
    Protected Sub 様070250F_Click(sender As Object, e As EventArgs) Handles 様070250F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    mae.JIS前("JISY08F21A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, EdHcd市)
                Next i
                mae.JIS前("JISY08F22A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07025F更1(0)
                kou.J07025F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07025F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07025FS1(Mn.複保F)
                pt.J07025FS2(Mn.複保F)
                pt.J07025FS3(Mn.複保F)
                pt.J07025FS4(Mn.複保F)
                pt.J07025FS5()
                pt.J07025FS6()
                pt.J07025FS7()
                pt.J07025FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            PriSelSet(74)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（５）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（５）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07025F1", "様式７－２（５）附表", "実様7-2(5)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J070205F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Main 様式７－２（５） handler; its JIS前 code JISY0822 follows a different pattern from the JISY092x
    ''' codes of the (3) and (4) handlers, so codes cannot be derived from the form number.
    ''' </summary>
    Protected Sub 様070250_Click(sender As Object, e As EventArgs) Handles 様070250.Click
        Prs_処理Ctrl()

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY0822", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07025更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07025画.aspx")
        End If

        If 処理4.Checked Then
            PriSelSet(75)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（５）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（５）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07025", "様式７－２（５）", "実様7-2(5).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J070205_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
#End Region

#Region "様070260"
    ''' <summary>
    ''' 附表 handler for 様式７－２（６） with B-suffixed JIS codes, J07026F steps and PriSelSet value 76.
    ''' </summary>
    Protected Sub 様070260F_Click(sender As Object, e As EventArgs) Handles 様070260F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    mae.JIS前("JISY08F21B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, EdHcd市)
                Next i
                mae.JIS前("JISY08F22B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07026F更1(0)
                kou.J07026F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07026F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07026FS1(Mn.複保F)
                pt.J07026FS2(Mn.複保F)
                pt.J07026FS3(Mn.複保F)
                pt.J07026FS4(Mn.複保F)
                pt.J07026FS5()
                pt.J07026FS6()
                pt.J07026FS7()
                pt.J07026FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－２（６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            PriSelSet(76)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（６）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（６）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07026F1", "様式７－２（６）附表", "実様7-2(6)附.csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J070206F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    Protected Sub 様070260_Click(sender As Object, e As EventArgs) Handles 様070260.Click
        Prs_処理Ctrl()

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' Code JISY0832 here, again not derivable from the form number.
                mae.JIS前("JISY0832", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07026更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07026画.aspx")
        End If

        If 処理4.Checked Then
            PriSelSet(77)
            Window_Open("JPRINT.aspx?P=J", "様式７－２（６）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（６）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07026", "様式７－２（６）", "実様7-2(6).csv")
        End If

        If 処理6.Checked Then
            Window_Open("PDF/J070206_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region

#Region "様070310"
    ''' <summary>
    ''' 附表 handler for 様式７－３（１）; unlike the 7-2 handlers it passes the fixed number 887 as the last
    ''' argument to every JIS前 and jan.JS印 call instead of EdHcd市, so EdHcd市 has no effect on this
    ''' form.
    ''' </summary>
    Protected Sub 様070310F_Click(sender As Object, e As EventArgs) Handles 様070310F.Click
        Dim i As Integer = 0

        Prs_処理Ctrl()

        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    ' Same 36 looped calls plus the one below, all with 887 last; the codes
                    ' JISY08F31 and JISY08F32 carry no letter suffix.
                    mae.JIS前("JISY08F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, Mn.複保F, 1, 887)
                Next i
                mae.JIS前("JISY08F32", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07031F更1(0)
                kou.J07031F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Reached whether or not gLock allowed the steps above, as in every handler.
            Response.Redirect("J07031F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07031FS1(Mn.複保F)
                pt.J07031FS2(Mn.複保F)
                pt.J07031FS3(Mn.複保F)
                pt.J07031FS4(Mn.複保F)
                pt.J07031FS5()
                pt.J07031FS6()
                pt.J07031FS7()
                pt.J07031FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked Then
            PriSelSet(78)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked Then
            CSVFILE_NAME_SET(Mn.複保F, "JY07031F1", "様式７－３（１）附表", "実様7-3(1)附.csv")
        End If

        If 処理6.Checked Then
            ' The prefix J070301F_ uses J0703 where the 7-2 forms use J0702, with the same "yyyy"
            ' suffix from gﾈﾝﾄﾞ.
            Window_Open("PDF/J070301F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
#End Region

End Class
