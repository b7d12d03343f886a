' Runs one menu page for the 様式７－２ forms (１－１), (１－２) and (１－３), each as the form itself, its 附表
' and its 附表続紙. The page has the insurer number box and one click handler per form. Each handler
' calls Prs_処理Ctrl with its form code first, then acts on whichever 処理 options are checked. 処理2
' rebuilds data through mae and then kou and redirects to an edit page. 処理4 and 処理5 fill report
' data through pt, then print through jan or set up a CSV, and 処理6 opens a formula PDF. All
' handlers read the shared year, prefecture and insurer values, and HCD_TextChanged keeps the
' insurer value in step with the session.
Imports System.Web.UI

Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The same value is passed to every JIS前07 and JS印 call on this page.
    ''' </summary>
    Private Const StHcd組 As Integer = 300 '請求書交付年月の帳票出力用FLG

    ''' <summary>
    ''' Runs when the insurer number box changes. It normalises the entry, stores it in the page
    ''' global and in the session parameter object, then refreshes the insurer name and the displays
    ''' that depend on it.
    ''' </summary>
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged
        ' Text that is not numeric, or a number beyond the Integer range, is replaced by the last
        ' accepted insurer number, so the lookup below never runs on bad input.
        If Not IsNumeric(HCD.Text) OrElse Math.Round(CDbl(HCD.Text)) > Integer.MaxValue OrElse Math.Round(CDbl(HCD.Text)) < Integer.MinValue Then
            HCD.Text = CStr(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        End If
        ' For example, "12.6" passes the check above and CInt rounds it to 13. Text like "abc" has
        ' already been replaced by the previous number, so this conversion does not fail.
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        ' The number is kept in two places: the page global, which every click handler reads, and
        ' pm, which is saved to the session next.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CInt(HCD.Text)
        ' Writing pm back to the session lets the new insurer number outlive this request.
        Session("Param") = pm
        ' Redisplays the number with at least three digits, so 5 becomes "005", and the lookup
        ' below uses this padded text.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
        ' The filter is built from the normalised number and the current prefecture, e.g. "HCD =
        ' 005 and TCD = 13" when the prefecture number is 13.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        ' These three refresh calls come after the name lookup, so they see the updated insurer
        ' number and name.
        Prs_有無Set()
        Prs_状況Set()
        Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Handles 様式７－２（１－１）附表 with form code "7211", and the same code is passed to every call below.
    ''' </summary>
    Protected Sub 様070211F_Click(sender As Object, e As EventArgs) Handles 様070211F.Click
        Dim 施設号 As Integer = 0
        ' Called before any option is examined.
        Prs_処理Ctrl("7211")
        If 処理2.Checked Then
            ' When gLock is not 0 the rebuild is skipped, but the redirect below still happens.
            If gLock = 0 Then
                mae.Open()
                Try
                ' JIS前07 runs once for each facility number from 1 to 60 with "JISY08KF721", then
                ' once more with "JISY08KF722" and facility number 0. All 61 calls share one mae
                ' open and close.
                For 施設号 = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 施設号, "7211", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7211", Mn.複保F, StHcd組, 887)
                Finally
                ' Finally closes mae even if a call throws. The exception then leaves the handler,
                ' so the kou step does not run.
                mae.Close()
                End Try
                ' kou is opened only after mae is closed. It takes year, prefecture and insurer
                ' from properties, which must be set before the update calls.
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' 更1 runs before 更2, and both get 0 and the form code.
                kou.J070211F更1(0, "7211")
                kou.J070211F更2(0, "7211")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the request, so when 処理2 is checked none of the print, CSV or
            ' PDF blocks below run.
            Response.Redirect("J070211F画.aspx")
        End If
        ' One pt preparation serves both printing and CSV output, and it runs once even when both
        ' options are checked.
        If 処理4.Checked Or 処理5.Checked Then
            ' Unlike mae and kou, pt also receives the month and gdiv before the preparation
            ' steps.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' FS1 to FS4 take Mn.複保F and the code, while FS5 to FS8 take only the code. They
                ' run in this order, and a throw stops the remaining steps.
                pt.J070211FS1(Mn.複保F, "7211")
                pt.J070211FS2(Mn.複保F, "7211")
                pt.J070211FS3(Mn.複保F, "7211")
                pt.J070211FS4(Mn.複保F, "7211")
                pt.J070211FS5("7211")
                pt.J070211FS6("7211")
                pt.J070211FS7("7211")
                pt.J070211FS8("7211")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（１－１）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            ' The eight handlers on this page each pass their own print selection number, from 38
            ' to 45.
            PriSelSet(38) '印刷指定(帳票別)用
            ' The print window is requested before JS印 and the log entry, and all three run in the
            ' same request.
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１）附表印刷")
            ' JS印 gets the same year, prefecture, insurer, Mn.複保F, StHcd組 and 887 arguments as the
            ' JIS前07 calls above.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Runs after the pt preparation above, with this form's own table name, title and
            ' download file name.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070211F1", "様式７－２（１－１）附表", "実様7-2(1-1)附.csv")
        End If
        If 処理6.Checked Then
            ' gﾈﾝﾄﾞ is formatted with "yyyy", so the PDF name ends in the four-digit year of that
            ' value.
            Call Window_Open("PDF/J0702011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示") '2021/04/13
        End If
    End Sub
    ''' <summary>
    ''' The 附表続紙 of (１－１) follows the same steps as 様070211F_Click, but uses code "7211Z", the FZ
    ''' update routines and edit page, print number 39 and its own CSV names.
    ''' </summary>
    Protected Sub 様070211FZ_Click(sender As Object, e As EventArgs) Handles 様070211FZ.Click
        Dim 施設号 As Integer = 0
        Prs_処理Ctrl("7211Z")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For 施設号 = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 施設号, "7211Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7211Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' These are the Z update routines. The loop above still uses "JISY08KF721" and
                ' "JISY08KF722", and the form code tells the two apart.
                kou.J070211FZ更1(0, "7211Z")
                kou.J070211FZ更2(0, "7211Z")
                Finally
                kou.Close()
                End Try
            End If
            ' All three 附表続紙 handlers in this class redirect to this page.
            Response.Redirect("J070211FZ画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7211Z")
                pt.J070211FS2(Mn.複保F, "7211Z")
                pt.J070211FS3(Mn.複保F, "7211Z")
                pt.J070211FS4(Mn.複保F, "7211Z")
                pt.J070211FS5("7211Z")
                pt.J070211FS6("7211Z")
                pt.J070211FS7("7211Z")
                pt.J070211FS8("7211Z")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（１－１）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            Call PriSelSet(39) '印刷指定(帳票別)用
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１）附表続紙", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070211FZ1", "様式７－２（１－１）附表続紙", "実様7-2(1-1)附続.csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0702011FZ_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示") '2021/04/13
        End If
    End Sub
    ''' <summary>
    ''' Handles the (１－１) form itself. It makes one JIS前07 call with "JISY08K7" and facility number
    ''' 0, instead of the 61-call loop.
    ''' </summary>
    Protected Sub 様070211_Click(sender As Object, e As EventArgs) Handles 様070211.Click
        Prs_処理Ctrl("7211")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7211", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' J070211更 receives both the base code and its Z code, here "7211" and "7211Z".
                kou.J070211更(0, "7211", "7211Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If
        ' No pt preparation runs in this handler, so printing goes straight to PriSelSet, the
        ' print window and JS印.
        If 処理4.Checked Then
            PriSelSet(40) '印刷指定(帳票別)用
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１－１）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' Set up without a pt preparation step beforehand, unlike the 附表 handlers.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070211", "様式７－２（１－１）", "実様7-2(1-1).csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0702011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示") '2021/04/13
        End If
    End Sub
    ''' <summary>
    ''' The (１－２)附表 shares the J070211F update routines and edit page with (１－１). The arguments
    ''' differ only in the code "7212".
    ''' </summary>
    Protected Sub 様070212F_Click(sender As Object, e As EventArgs) Handles 様070212F.Click
        Dim 施設号 As Integer = 0
        Prs_処理Ctrl("7212")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For 施設号 = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 施設号, "7212", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7212", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Same routines as in 様070211F_Click, and "7212" selects the data.
                kou.J070211F更1(0, "7212")
                kou.J070211F更2(0, "7212")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7212")
                pt.J070211FS2(Mn.複保F, "7212")
                pt.J070211FS3(Mn.複保F, "7212")
                pt.J070211FS4(Mn.複保F, "7212")
                pt.J070211FS5("7212")
                pt.J070211FS6("7212")
                pt.J070211FS7("7212")
                pt.J070211FS8("7212")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（１－２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            Call PriSelSet(41) '印刷指定(帳票別)用
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１－２）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－２）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070212F1", "様式７－２（１－２）附表", "実様7-2(1-2)附.csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0702011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示") '2021/04/13
        End If
    End Sub
    ''' <summary>
    ''' The (１－２)附表続紙 uses code "7212Z" and otherwise follows 様070211FZ_Click, with print number 42.
    ''' </summary>
    Protected Sub 様070212FZ_Click(sender As Object, e As EventArgs) Handles 様070212FZ.Click
        Dim 施設号 As Integer = 0
        Prs_処理Ctrl("7212Z")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For 施設号 = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 施設号, "7212Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7212Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "7212Z")
                kou.J070211FZ更2(0, "7212Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211FZ画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7212Z")
                pt.J070211FS2(Mn.複保F, "7212Z")
                pt.J070211FS3(Mn.複保F, "7212Z")
                pt.J070211FS4(Mn.複保F, "7212Z")
                pt.J070211FS5("7212Z")
                pt.J070211FS6("7212Z")
                pt.J070211FS7("7212Z")
                pt.J070211FS8("7212Z")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（１－２）附表続紙", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            Call PriSelSet(42) '印刷指定(帳票別)用
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１－２）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－２）附表続紙", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070212FZ1", "様式７－２（１－２）附表続紙", "実様7-2(1-2)附続.csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0702011FZ_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示") '2021/04/13
        End If
    End Sub
    ''' <summary>
    ''' Handles the (１－２) form itself, passing codes "7212" and "7212Z" to the shared J070211更
    ''' routine.
    ''' </summary>
    Protected Sub 様070212_Click(sender As Object, e As EventArgs) Handles 様070212.Click
        Prs_処理Ctrl("7212")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7212", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' As in 様070211_Click, the base code and its Z code go together.
                kou.J070211更(0, "7212", "7212Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211画.aspx")
        End If
        If 処理4.Checked Then
            PriSelSet(43) '印刷指定(帳票別)用
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１－２）印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070212", "様式７－２（１－２）", "実様7-2(1-2).csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0702011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示") '2021/04/13
        End If
    End Sub
    ''' <summary>
    ''' The (１－３)附表 uses code "7213" and print number 44, with the same mae, kou and pt sequence as
    ''' the other 附表 handlers.
    ''' </summary>
    Protected Sub 様070213F_Click(sender As Object, e As EventArgs) Handles 様070213F.Click
        Dim 施設号 As Integer = 0
        Prs_処理Ctrl("7213")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For 施設号 = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 施設号, "7213", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7213", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211F更1(0, "7213")
                kou.J070211F更2(0, "7213")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7213")
                pt.J070211FS2(Mn.複保F, "7213")
                pt.J070211FS3(Mn.複保F, "7213")
                pt.J070211FS4(Mn.複保F, "7213")
                pt.J070211FS5("7213")
                pt.J070211FS6("7213")
                pt.J070211FS7("7213")
                pt.J070211FS8("7213")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（１－３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            Call PriSelSet(44) '印刷指定(帳票別)用
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１－３）附表印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－３）附表", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070213F1", "様式７－２（１－３）附表", "実様7-2(1-3)附.csv")
        End If
        If 処理6.Checked Then
            Call Window_Open("PDF/J0702011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示") '2021/04/13
        End If
    End Sub
    ''' <summary>
    ''' The (１－３)附表続紙 uses code "7213Z". It is the last of the eight handlers and uses print number
    ''' 45.
    ''' </summary>
    Protected Sub 様070213FZ_Click(sender As Object, e As EventArgs) Handles 様070213FZ.Click
        Dim 施設号 As Integer = 0
        Prs_処理Ctrl("7213Z")
        If 処理2.Checked Then
            If gLock = 0 Then
                mae.Open()
                Try
                For 施設号 = 1 To 60
                    mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 施設号, "7213Z", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7213Z", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070211FZ更1(0, "7213Z")
                kou.J070211FZ更2(0, "7213Z")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070211FZ画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070211FS1(Mn.複保F, "7213Z")
                pt.J070211FS2(Mn.複保F, "7213Z")
                pt.J070211FS3(Mn.複保F, "7213Z")
                pt.J070211FS4(Mn.複保F, "7213Z")
                pt.J070211FS5("7213Z")
                pt.J070211FS6("7213Z")
                pt.J070211FS7("7213Z")
                pt.J070211FS8("7213Z")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（１－３）附表続紙", ex.Message)
                Exit Sub
            Finally
                ' Closes pt whether the preparation succeeded or hit the message and Exit Sub
                ' above.
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then
            Call PriSelSet(45) '印刷指定(帳票別)用
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（１－３）附表続紙印刷")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（１－３）附表続紙", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070213FZ1", "様式７－２（１－３）附表続紙", "実様7-2(1-3)附続.csv")
        End If
        If 処理6.Checked Then
            ' Opens the same formula PDF name as the other 附表続紙 handlers, differing only by the
            ' year from gﾈﾝﾄﾞ.
            Call Window_Open("PDF/J0702011FZ_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示") '2021/04/13
        End If
    End Sub
End Class
