' Handles the buttons that prepare, print, export or explain individual report forms for the year
' and insurer held in the page's g fields. Every handler follows the same order: Prs_処理Ctrl, then
' the checkbox-driven branches. 処理2 rebuilds work data through mae.JIS前, then aggregates through
' kou, then redirects to that form's edit page. 処理4 and 処理5 print or export, and each 附表 form
' first runs eight pt preparation steps that both branches share. 処理6 opens a per-year PDF. mae,
' kou and pt are each opened, given the page's key values where needed, and closed in a Finally.
Partial Public Class JMENU2
    Inherits System.Web.UI.Page

#Region "加工統計表印刷処理"
#Region "様式８－３（１）附表"
    ''' <summary>
    ''' 様式８－３（１）附表
    ''' </summary>
    Protected Sub 様080310F_Click(sender As Object, e As EventArgs) Handles 様080310F.Click

        ' s is used only as the JIS前 slot counter in the four loops below.
        Dim s As Integer = 0
        ' This runs before any 処理 checkbox is read, in every handler in this class.
        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            ' When gLock is not 0, both updates are skipped, but the redirect below still happens.
            ' The user still reaches the edit page, with its existing data.
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                ' This is Try/Finally with no Catch. If JIS前 fails, mae is still closed, but the
                ' exception leaves the handler, so the kou update and the redirect are not
                ' reached.
                Try
                ' The four loops pass slots 1–7, 10–16, 19–25 and 28–34. That skips 8–9, 17–18 and
                ' 26–27, for 28 calls with JISY09F31 in total.
                For s = 1 To 7
                    mae.JIS前("JISY09F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next    'ｸﾘｱ
                For s = 10 To 16
                    mae.JIS前("JISY09F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 19 To 25
                    mae.JIS前("JISY09F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 28 To 34
                    mae.JIS前("JISY09F31", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                ' After the 28 slot calls, JISY09F32 is run once with slot 0.
                mae.JIS前("JISY09F32", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                ' kou reads no keys from the page itself, so the year, prefecture and insurer
                ' values are copied in before any update call.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2, and both are given 0.
                kou.J08031F更1(0)
                kou.J08031F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with only a URL ends the current response. When 処理2 is checked,
            ' nothing below in this handler runs.
            Response.Redirect("J08031F画.aspx")
        End If

        ' The preparation runs once when either print or CSV is chosen. Both branches therefore
        ' use the same prepared data.
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' S1 to S8 run in this order, and only S1 to S4 take Mn.複保F. An exception skips the
            ' remaining steps and is shown through JMsgBox, and the print or CSV branch below is
            ' skipped.
            Try
                pt.J08031FS1(Mn.複保F)
                pt.J08031FS2(Mn.複保F)
                pt.J08031FS3(Mn.複保F)
                pt.J08031FS4(Mn.複保F)
                pt.J08031FS5()
                pt.J08031FS6()
                pt.J08031FS7()
                pt.J08031FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式８－３（１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' Each handler passes its own number here, from 141 for this form up to 149 for
            ' 様式６（２）, in the order the handlers appear.
            PriSelSet(141)
            Window_Open("JPRINT.aspx?P=J", "様式８－３（１）附表")
            ' The last three arguments match the ones given to JIS前 for this form. Here they are
            ' Mn.複保F, StHcd組 and 887; the 様式６ handlers pass Mn.複保F, 1 and EdHcd市.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' Both year arguments are CStr(gﾈﾝﾄﾞ), so the logged range starts and ends on the same
            ' value.
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式８－３（１）附表", "")

            ' Prs_状況Set is called only on the print path, not after CSV output or the PDF view.
            Prs_状況Set()
        End If
        ' Each If is tested on its own, so this runs after the print branch whenever 処理5 is also
        ' checked.
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY08031F1", "様式８－３（１）附表", "実様8-3(1)附.csv")
        ' The PDF name is the form code plus gﾈﾝﾄﾞ formatted with "yyyy". This branch needs no
        ' database work.
        If 処理6.Checked Then Window_Open("PDF/J080301F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region

#Region "様式８－３（１）"
    ''' <summary>
    ''' 様式８－３（１）
    ''' </summary>
    Protected Sub 様080310_Click(sender As Object, e As EventArgs) Handles 様080310.Click

        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                Try
                ' For this form, a single JIS前 call with slot 0 replaces the slot loops used by
                ' the 附表 handler.
                mae.JIS前("JISY0913", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08031更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J08031画.aspx")
        End If

        ' This form has no pt preparation, so printing and CSV output work directly on the current
        ' data.
        If 処理4.Checked Then
            PriSelSet(142)
            Window_Open("JPRINT.aspx?P=J", "様式８－３（１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式８－３（１）", "")

            Prs_状況Set()
        End If
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY08031", "様式８－３（１）", "実様8-3(1).csv")
        If 処理6.Checked Then Window_Open("PDF/J080301_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region

#Region "様式８－３（２）附表"
    ''' <summary>
    ''' 様式８－３（２）附表
    ''' </summary>
    Protected Sub 様080320F_Click(sender As Object, e As EventArgs) Handles 様080320F.Click

        Dim s As Integer = 0
        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                Try
                ' These are the same four slot ranges (28 calls) as in the 様式８－３（１）附表 handler,
                ' here with JISY08F211, followed by one JISY08F212 call with slot 0.
                For s = 1 To 7
                    mae.JIS前("JISY08F211", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next    'ｸﾘｱ
                For s = 10 To 16
                    mae.JIS前("JISY08F211", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 19 To 25
                    mae.JIS前("JISY08F211", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 28 To 34
                    mae.JIS前("JISY08F211", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前("JISY08F212", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two J08032F updates run in the same 更1-then-更2 order as the 様式８－３（１）附表
                ' handler.
                kou.J08032F更1(0)
                kou.J08032F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J08032F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' S1 to S4 take Mn.複保F and S5 to S8 take no argument, in the same order as the
            ' 様式８－３（１）附表 steps.
            Try
                pt.J08032FS1(Mn.複保F)
                pt.J08032FS2(Mn.複保F)
                pt.J08032FS3(Mn.複保F)
                pt.J08032FS4(Mn.複保F)
                pt.J08032FS5()
                pt.J08032FS6()
                pt.J08032FS7()
                pt.J08032FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式８－３（２）附表", ex.Message)
                ' Exit Sub also skips the 処理6 PDF branch, not only printing and CSV. pt is still
                ' closed by the Finally below.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            PriSelSet(143)
            Window_Open("JPRINT.aspx?P=J", "様式８－３（２）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式８－３（２）附表", "")

            Prs_状況Set()
        End If
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY08032F1", "様式８－３（２）附表", "実様8-3(2)附.csv")
        If 処理6.Checked Then Window_Open("PDF/J080302F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region

#Region "様式８－３（２）"
    ''' <summary>
    ''' 様式８－３（２）
    ''' </summary>
    Protected Sub 様080320_Click(sender As Object, e As EventArgs) Handles 様080320.Click

        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                Try
                ' This is one JIS前 call with slot 0 and no loops, as in the other non-附表 handlers.
                mae.JIS前("JISY08B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J08032更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J08032画.aspx")
        End If

        If 処理4.Checked Then
            PriSelSet(144)
            Window_Open("JPRINT.aspx?P=J", "様式８－３（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式８－３（２）", "")

            Prs_状況Set()
        End If
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY08032", "様式８－３（２）", "実様8-3(2).csv")
        If 処理6.Checked Then Window_Open("PDF/J080302_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region

#Region "様式８－４附表"
    ''' <summary>
    ''' 様式８－４附表
    ''' </summary>
    Protected Sub 様080400F_Click(sender As Object, e As EventArgs) Handles 様080400F.Click

        Dim s As Integer = 0
        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                Try
                ' These are the same 28 slot calls (1–7, 10–16, 19–25, 28–34) again, here with
                ' JISY09F41, then JISY09F42 once with slot 0.
                For s = 1 To 7
                    mae.JIS前("JISY09F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next    'ｸﾘｱ
                For s = 10 To 16
                    mae.JIS前("JISY09F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 19 To 25
                    mae.JIS前("JISY09F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                For s = 28 To 34
                    mae.JIS前("JISY09F41", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前("JISY09F42", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0804F更1(0)
                kou.J0804F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0804F画.aspx")
        End If

        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' A failure in any of these eight steps is shown through JMsgBox under the 様式８－４附表
                ' title, and ends the handler.
                pt.J0804FS1(Mn.複保F)
                pt.J0804FS2(Mn.複保F)
                pt.J0804FS3(Mn.複保F)
                pt.J0804FS4(Mn.複保F)
                pt.J0804FS5()
                pt.J0804FS6()
                pt.J0804FS7()
                pt.J0804FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式８－４附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            PriSelSet(145)
            Window_Open("JPRINT.aspx?P=J", "様式８－４附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式８－４附表", "")

            Prs_状況Set()
        End If
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY0804F1", "様式８－４附表", "実様8-4附.csv")
        If 処理6.Checked Then Window_Open("PDF/J080400F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region

#Region "様式８－４"
    ''' <summary>
    ''' 様式８－４
    ''' </summary>
    Protected Sub 様080400_Click(sender As Object, e As EventArgs) Handles 様080400.Click

        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                Try
                ' Only JISY0914 with slot 0 is run before the single kou.J0804更 call.
                mae.JIS前("JISY0914", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0804更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J0804画.aspx")
        End If

        If 処理4.Checked Then
            PriSelSet(146)
            Window_Open("JPRINT.aspx?P=J", "様式８－４")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式８－４", "")

            Prs_状況Set()
        End If
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY0804", "様式８－４", "実様8-4.csv")
        If 処理6.Checked Then Window_Open("PDF/J080400_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region
#End Region

#Region "指導訪問状況印刷処理"
#Region "様式６（１）"
    ''' <summary>
    ''' 様式６（１）
    ''' </summary>
    Protected Sub 様060010_Click(sender As Object, e As EventArgs) Handles 様060010.Click

        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                Try
                ' These forms pass 1 and EdHcd市 in place of StHcd組 and 887. JISY07001 runs with
                ' slot 0 and slot 4 around JISY07002; slot 4 is also the only call made by the 続紙
                ' handler.
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                mae.JIS前("JISY07002", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 4, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The CL calls come first, then groups 1x to 4x, each with J06001更ST between its
                ' first update and the rest, then 51 and 52. The Z updates are interleaved.
                ' J06001Z更51 runs twice, once after the first group and once after the second.
                kou.J06001更CL1(0)
                kou.J06001更CL2(0)
                kou.J06001更11(0)
                kou.J06001Z更11(0)
                ' J06001更ST takes no argument and is called four times in this sequence, after
                ' 更11, 更21, 更31 and 更41.
                kou.J06001更ST()
                kou.J06001更12(0)
                kou.J06001更13(0)
                kou.J06001Z更CL1(0)
                kou.J06001Z更12(0)
                kou.J06001Z更13(0)
                kou.J06001Z更51(0)
                kou.J06001更21(0)
                kou.J06001Z更21(0)
                kou.J06001更ST()
                kou.J06001更22(0)
                kou.J06001更23(0)
                kou.J06001Z更22(0)
                kou.J06001Z更23(0)
                kou.J06001Z更51(0)
                kou.J06001更31(0)
                kou.J06001更ST()
                kou.J06001更32(0)
                kou.J06001更33(0)
                kou.J06001更41(0)
                kou.J06001更ST()
                kou.J06001更42(0)
                kou.J06001更43(0)
                kou.J06001更51(0)
                kou.J06001更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06001画.aspx")
        End If

        If 処理4.Checked Then
            PriSelSet(147)
            Window_Open("JPRINT.aspx?P=J", "様式６（１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式６（１）", "")

            Prs_状況Set()
        End If
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY06001", "様式６（１）", "実様6(1).csv")
        If 処理6.Checked Then Window_Open("PDF/J060001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region

#Region "様式６（１）続紙"
    ''' <summary>
    ''' 様式６（１）続紙
    ''' </summary>
    Protected Sub 様060010Z_Click(sender As Object, e As EventArgs) Handles 様060010Z.Click

        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                Try
                ' This uses only the JISY07001 slot 4 call, which the 様式６（１） handler also makes.
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 4, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' This is the single kou update for this form, and it is the same J06001Z更51 call
                ' that 様式６（１） makes twice.
                kou.J06001Z更51(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06001Z画.aspx")
        End If

        If 処理4.Checked Then
            PriSelSet(148)
            Window_Open("JPRINT.aspx?P=J", "様式６（１）続紙")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式６（１）続紙", "")

            Prs_状況Set()
        End If
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY06001Z", "様式６（１）続紙", "実様6(1)続.csv")
        If 処理6.Checked Then Window_Open("PDF/J060001Z_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region

#Region "様式６（２）"
    ''' <summary>
    ''' 様式６（２）
    ''' </summary>
    Protected Sub 様060020_Click(sender As Object, e As EventArgs) Handles 様060020.Click

        Prs_処理Ctrl() '処理制御 

        If 処理2.Checked Then
            If gLock = 0 Then
                'Ｗ振Ｆの更新
                mae.Open()
                Try
                ' Slot 1 is used for both JISY07001 and JISY07002 here, where 様式６（１） uses slot 0.
                mae.JIS前("JISY07001", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, 1, EdHcd市)
                mae.JIS前("JISY07002", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                'Ｋ集計Ｆの更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J06002更CL1(0)
                kou.J06002更CL2(0)
                ' The pattern matches 様式６（１) without the Z calls: CL1 and CL2, then groups 2x and
                ' 3x, each with J06002更ST after its first update, then 51 and 52.
                kou.J06002更21(0)
                kou.J06002更ST()
                kou.J06002更22(0)
                kou.J06002更23(0)
                kou.J06002更31(0)
                kou.J06002更ST()
                kou.J06002更32(0)
                kou.J06002更33(0)
                kou.J06002更51(0)
                kou.J06002更52(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J06002画.aspx")
        End If

        If 処理4.Checked Then
            ' Print number 149 is the last in the 141–149 sequence used in this class.
            PriSelSet(149)
            Window_Open("JPRINT.aspx?P=J", "様式６（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, CStr(gﾈﾝﾄﾞ), CStr(gﾈﾝﾄﾞ), HNM.Text, "実績報告", "印刷処理　様式６（２）", "")

            Prs_状況Set()
        End If
        If 処理5.Checked Then CSVFILE_NAME_SET(Mn.複保F, "JY06002", "様式６（２）", "実様6(2).csv")
        If 処理6.Checked Then Window_Open("PDF/J060002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")

    End Sub
#End Region
#End Region

End Class
