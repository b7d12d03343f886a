' Code-behind for one menu page that runs a set of report forms. Each form has its own click
' handler, and each handler reads the checked 処理 options on every click. Option 2 refreshes the
' data through mae.JIS前 and then kou, and redirects to the form's edit page. For attachment forms,
' options 4 and 5 first run a fixed series of pt calls. Option 4 then prints, option 5 sets up the
' CSV file and option 6 opens a formula PDF for the year. The K handlers save the options in
' Session and move to a sub-menu page.
Partial Public Class JMENU2
    Inherits System.Web.UI.Page


#Region "様式 7-3（1）"
    ''' <summary>
    ''' Always calls Prs_処理Ctrl before any option is read. Only options 2, 4, 5 and 6 are handled
    ''' here, and each handler below for a non-attachment form follows this same shape with its own
    ''' codes.
    ''' </summary>
    Protected Sub 様070310_Click(sender As Object, e As EventArgs) Handles 様070310.Click                  '様式７－３（１）
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            ' When gLock is nonzero, both data updates are skipped, but the redirect to the edit
            ' page below still happens.
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                ' The Finally closes mae even if JIS前 throws. The exception still leaves the
                ' handler, so the kou update and the redirect are skipped.
                Try
                mae.JIS前("JISY0813", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae is closed, so its update always runs on the result
                ' of JIS前. The two are never open at the same time.
                kou.Open()
                Try
                ' Year, prefecture number and insurer number are copied onto kou first, because
                ' the update call itself only receives 0.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07031更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect(url) ends the response. When option 2 is checked, the print, CSV
            ' and PDF blocks below never run in the same click.
            Response.Redirect("J07031画.aspx")
        End If
        If 処理4.Checked Then       '印刷
            ' The report number goes to PriSelSet before the print window is requested. Each form
            ' in this class passes its own number.
            PriSelSet(79)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（１）印刷")
            ' Takes the same last three arguments (Mn.複保F, 1, 887) that JIS前 received, so printing
            ' and refreshing use the same single or multiple insurer setting.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            ' The log records the user, the year and the text of HNM along with the form title.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            ' Passes the multiple-insurer flag, an internal code, the form title and the default
            ' CSV file name.
            CSVFILE_NAME_SET(Mn.複保F, "JY07031", "様式７－３（１）", "実様7-3(1).csv")
        End If
        If 処理6.Checked Then
            ' The PDF path embeds the four-digit year formatted from gﾈﾝﾄﾞ, so each year has its
            ' own formula file.
            Window_Open("PDF/J070301_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Does no processing itself. It saves the chosen option and the insurer mode, then hands
    ''' control to the sub-menu page.
    ''' </summary>
    Protected Sub 様07031K_Click(sender As Object, e As EventArgs) Handles 様07031K.Click '様式７－３（１）－③
        Prs_処理Ctrl() '処理コントロール
        ' 再設F is set to 1 on every click, before any option is examined.
        Mn.再設F = 1
        ' The checks run from 1 to 6 and each one overwrites 処理F, so the highest checked option
        ' wins. If none is checked, 処理F keeps whatever value it already had.
        If 処理1.Checked Then       '期首再設
            Mn.処理F = 1
        End If
        If 処理2.Checked Then       '前処理
            Mn.処理F = 2
        End If
        If 処理3.Checked Then       '抽出
            Mn.処理F = 3
        End If
        If 処理4.Checked Then       '印刷
            Mn.処理F = 4
        End If
        If 処理5.Checked Then       'CSVファイル作成
            Mn.処理F = 5
        End If
        If 処理6.Checked Then
            Mn.処理F = 6
        End If
        ' The checkbox is mapped to 1 or 0 on every click, so an old value never carries over.
        If 複保.Checked Then     '複数保険者出力(1:複数保険者 0:単一保険者)
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        ' Both Session entries are written before the redirect, because the redirect ends this
        ' request.
        Session("JMENU2") = Mn
        pm.gmenu = "JMENU2_K731.aspx"        '共通ボタンメニューの設定（呼び出し元） 
        pm.gmenu1 = "JMENU2.aspx"        '共通ボタンメニューの設定（戻る１） 
        ' The unused back targets are blanked so values left from earlier navigation are not
        ' reused.
        pm.gmenu2 = ""        '共通ボタンメニューの設定（戻る２）
        pm.gmenu3 = ""        '共通ボタンメニューの設定（戻る３）
        Session("Param") = pm
        Response.Redirect("JMENU2_K731.aspx")
    End Sub
#End Region

#Region "様式 7-3（2）附表"
    ''' <summary>
    ''' Same flow as the 7-3(1) handler, with two differences. Option 2 makes 37 JIS前 calls, and
    ''' options 4 and 5 first share the pt series.
    ''' </summary>
    Protected Sub 様070320F_Click(sender As Object, e As EventArgs) Handles 様070320F.Click   '様式７－３（２）附表
        Dim s As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                Try
                ' Runs the first code once for each s from 1 to 36, passing s as the fifth
                ' argument. The second code then runs once with 0.
                For s = 1 To 36
                    mae.JIS前("JISY08F111", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, 887)
                Next
                mae.JIS前("JISY08F112", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' The two kou updates run in this order, inside one Open/Close pair.
                kou.J07032F更1(0)
                kou.J07032F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect sits outside the gLock check, so the edit page opens even when the
            ' refresh was skipped.
            Response.Redirect("J07032F画.aspx")
        End If
        ' Because of Or, the pt series runs only once when both print and CSV are checked.
        If 処理4.Checked Or 処理5.Checked Then  '抽出        'CSVファイル作成
            ' pt is opened and given year, year-month, prefecture, insurer and gdiv before any of
            ' its calls.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The eight calls run in a fixed order. The first four receive Mn.複保F and the last
                ' four take no argument.
                pt.J07032FS1(Mn.複保F)
                pt.J07032FS2(Mn.複保F)
                pt.J07032FS3(Mn.複保F)
                pt.J07032FS4(Mn.複保F)
                pt.J07032FS5()
                pt.J07032FS6()
                pt.J07032FS7()
                pt.J07032FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then       '印刷
            ' Printing starts only after the pt series has completed without an exception.
            PriSelSet(92)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            ' CSV setup also comes after the pt series, with its own code and file name for the
            ' attachment form.
            CSVFILE_NAME_SET(Mn.複保F, "JY07032F1", "様式７－３（２）附表", "実様7-3(2)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J070302F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the 7-3(1) handler, with this form's JIS前 code, kou update, edit page, report
    ''' number and file names.
    ''' </summary>
    Protected Sub 様070320_Click(sender As Object, e As EventArgs) Handles 様070320.Click   '様式７－３（２）
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                Try
                ' A single JIS前 call with 0 as the fifth argument, with no loop.
                mae.JIS前("JISY08A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07032更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07032画.aspx")
        End If
        If 処理4.Checked Then       '印刷
            PriSelSet(93)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07032", "様式７－３（２）", "実様7-3(2).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J070302_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Identical to the 7-3(1) K handler except for the sub-menu page stored in pm.gmenu and used
    ''' for the redirect.
    ''' </summary>
    Protected Sub 様07032K_Click(sender As Object, e As EventArgs) Handles 様07032K.Click '様式７－３（２）－③
        Prs_処理Ctrl() '処理コントロール
        Mn.再設F = 1
        If 処理1.Checked Then       '期首再設
            Mn.処理F = 1
        End If
        If 処理2.Checked Then       '前処理
            Mn.処理F = 2
        End If
        If 処理3.Checked Then       '抽出
            Mn.処理F = 3
        End If
        If 処理4.Checked Then       '印刷
            Mn.処理F = 4
        End If
        If 処理5.Checked Then       'CSVファイル作成
            Mn.処理F = 5
        End If
        If 処理6.Checked Then
            Mn.処理F = 6
        End If
        If 複保.Checked Then     '複数保険者出力(1:複数保険者 0:単一保険者)
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        Session("JMENU2") = Mn
        ' gmenu must name the same page as the redirect below.
        pm.gmenu = "JMENU2_K732.aspx"        '共通ボタンメニューの設定（呼び出し元） 
        pm.gmenu1 = "JMENU2.aspx"        '共通ボタンメニューの設定（戻る１） 
        pm.gmenu2 = ""        '共通ボタンメニューの設定（戻る２）
        pm.gmenu3 = ""        '共通ボタンメニューの設定（戻る３）
        Session("Param") = pm
        Response.Redirect("JMENU2_K732.aspx")
    End Sub
#End Region

#Region "様式 7-3（3）附表"
    ''' <summary>
    ''' Same flow as the 7-3(2) attachment handler. The only change is that EdHcd市 replaces 887 as
    ''' the last argument.
    ''' </summary>
    Protected Sub 様070330F_Click(sender As Object, e As EventArgs) Handles 様070330F.Click  '様式７－３（３）附表
        Dim s As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                Try
                For s = 1 To 36
                    ' EdHcd市 is passed here and again to jan.JS印 in the print block, so both steps
                    ' use the same value.
                    mae.JIS前("JISY08F31C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F32C", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both updates run only when gLock is 0 and only after mae has been closed.
                kou.J07033F更1(0)
                kou.J07033F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07033F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then  '抽出        'CSVファイル作成
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' As in the other attachment forms, the first four pt calls depend on the insurer
                ' mode.
                pt.J07033FS1(Mn.複保F)
                pt.J07033FS2(Mn.複保F)
                pt.J07033FS3(Mn.複保F)
                pt.J07033FS4(Mn.複保F)
                pt.J07033FS5()
                pt.J07033FS6()
                pt.J07033FS7()
                pt.J07033FS8()
            Catch ex As Exception
                ' The title shown in the message names this form, so the user can tell which
                ' series failed.
                JMsgBox("準備処理　様式７－３（３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then       '印刷
            PriSelSet(106)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（３）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（３）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07033F1", "様式７－３（３）附表", "実様7-3(3)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J070303F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the 7-3(1) handler, with EdHcd市 as the last argument of JIS前 and JS印.
    ''' </summary>
    Protected Sub 様070330_Click(sender As Object, e As EventArgs) Handles 様070330.Click   '様式７－３（３）
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                Try
                mae.JIS前("JISY0932", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07033更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' The redirect ends the request here whether or not gLock let the refresh run.
            Response.Redirect("J07033画.aspx")
        End If
        If 処理4.Checked Then       '印刷
            ' Each form in this class uses its own report number for the print selection.
            PriSelSet(107)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（３）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（３）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07033", "様式７－３（３）", "実様7-3(3).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J070303_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region

#Region "様式 7-3（4）附表"
    ''' <summary>
    ''' Same flow as the 7-3(3) attachment handler, with this form's codes, pt calls and report
    ''' number.
    ''' </summary>
    Protected Sub 様070340F_Click(sender As Object, e As EventArgs) Handles 様070340F.Click  '様式７－３（４）附表
        Dim s As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                Try
                For s = 1 To 36
                    ' Makes the same 36 looped calls with s followed by one call with 0, as in the
                    ' other attachment forms.
                    mae.JIS前("JISY08F31D", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F32D", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07034F更1(0)
                kou.J07034F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07034F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then  '抽出        'CSVファイル作成
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' pt calls specific to this form run in the same eight-step order as the other
                ' attachment forms.
                pt.J07034FS1(Mn.複保F)
                pt.J07034FS2(Mn.複保F)
                pt.J07034FS3(Mn.複保F)
                pt.J07034FS4(Mn.複保F)
                pt.J07034FS5()
                pt.J07034FS6()
                pt.J07034FS7()
                pt.J07034FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（４）附表", ex.Message)
                ' Exit Sub returns at once, so neither the print block nor the CSV block runs
                ' after a failure.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then       '印刷
            PriSelSet(108)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（４）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（４）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07034F1", "様式７－３（４）附表", "実様7-3(4)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J070304F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the 7-3(3) handler, with this form's JIS前 code, kou update, edit page and
    ''' report number.
    ''' </summary>
    Protected Sub 様070340_Click(sender As Object, e As EventArgs) Handles 様070340.Click   '様式７－３（４）
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                Try
                mae.JIS前("JISY0933", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07034更(0)
                Finally
                kou.Close()
                End Try
            End If
            ' Options after 2 run only when 2 is unchecked.
            Response.Redirect("J07034画.aspx")
        End If
        If 処理4.Checked Then       '印刷
            PriSelSet(109)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（４）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（４）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07034", "様式７－３（４）", "実様7-3(4).csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J070304_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region

#Region "様式 7-3（5）附表"
    ''' <summary>
    ''' Same flow as the other attachment handlers, with this form's codes. Its report number is
    ''' 110.
    ''' </summary>
    Protected Sub 様070350F_Click(sender As Object, e As EventArgs) Handles 様070350F.Click  '様式７－３（５）附表
        Dim s As Integer = 0
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                Try
                For s = 1 To 36
                    ' Like the other EdHcd市 forms, every one of the 37 JIS前 calls receives the
                    ' same last argument.
                    mae.JIS前("JISY08F31A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, Mn.複保F, 1, EdHcd市)
                Next
                mae.JIS前("JISY08F32A", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07035F更1(0)
                kou.J07035F更2(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07035F画.aspx")
        End If
        If 処理4.Checked Or 処理5.Checked Then  '抽出        'CSVファイル作成
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J07035FS1(Mn.複保F)
                pt.J07035FS2(Mn.複保F)
                pt.J07035FS3(Mn.複保F)
                pt.J07035FS4(Mn.複保F)
                pt.J07035FS5()
                pt.J07035FS6()
                pt.J07035FS7()
                pt.J07035FS8()
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（５）附表", ex.Message)
                ' The handler ends here on failure, after Finally has closed pt.
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If
        If 処理4.Checked Then       '印刷
            PriSelSet(110)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（５）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（５）附表", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07035F1", "様式７－３（５）附表", "実様7-3(5)附.csv")
        End If
        If 処理6.Checked Then
            Window_Open("PDF/J070305F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same shape as the 7-3(3) handler, with this form's codes and report number.
    ''' </summary>
    Protected Sub 様070350_Click(sender As Object, e As EventArgs) Handles 様070350.Click   '様式７－３（５）
        Prs_処理Ctrl()
        If 処理2.Checked Then  '前処理
            If gLock = 0 Then
                mae.Open()   '事業データマスタ
                Try
                ' The refresh for this form is a single JIS前 call followed by a single kou update.
                mae.JIS前("JISY0823", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J07035更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J07035画.aspx")
        End If
        If 処理4.Checked Then       '印刷
            PriSelSet(111)               '帳票選択(個票印刷)
            Window_Open("JPRINT.aspx?P=J", "様式７－３（５）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（５）", "")
            Prs_状況Set()
        End If
        If 処理5.Checked Then       'CSVファイル作成
            ' The CSV step does not depend on the print step. It runs whenever option 5 is checked
            ' and option 2 is not.
            CSVFILE_NAME_SET(Mn.複保F, "JY07035", "様式７－３（５）", "実様7-3(5).csv")
        End If
        If 処理6.Checked Then
            ' The PDF name follows the same J0703 pattern with this form's number and the
            ' formatted year.
            Window_Open("PDF/J070305_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
#End Region

End Class
