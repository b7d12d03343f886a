' Handles the menu buttons for forms 7-3 (1-8), (1-9) and (1-10) and their appendix variants. Each
' button acts on whichever of the radio buttons 処理2, 処理4, 処理5 and 処理6 is checked, using the shared
' year, prefecture and insurer values. For data processing it opens mae and runs JIS前07, then
' opens kou, copies the three key values onto it and runs its update, and finally redirects to the
' edit screen. For printing it calls PriSelSet, opens JPRINT.aspx in a pop-up and writes a log
' entry. For CSV it only fills hidden fields; the file is written or downloaded on a later Button3
' postback that reads 処理.
Imports System.Web
Imports System.Web.UI
Partial Public Class JMENU2_K731
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Plain form 7-3 (1-8), code "7318". The same code goes to Prs_処理Ctrl and to every later call.
    ''' The branches are separate Ifs, so each checked option runs in turn.
    ''' </summary>
    Protected Sub 様070318_Click(sender As Object, e As EventArgs) Handles 様070318.Click
        Prs_処理Ctrl("7318")

        If 処理2.Checked = True Then 'データ処理
            ' When gLock is nonzero the rebuild is skipped and the edit screen opens on the
            ' existing data.
            If gLock = 0 Then
                mae.Open()
                Try
                    ' Finally closes mae even when JIS前07 throws. The exception still propagates,
                    ' so the kou update is never reached.
                    mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7318", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    ' kou takes the key values from its own properties, so they must be copied
                    ' before the update call.
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    kou.J070311更(0, "7318")
                Finally
                    kou.Close()
                End Try
            End If
            ' Response.Redirect ends the response here. The print, CSV and formula branches below
            ' therefore run only when 処理2 is unchecked.
            Response.Redirect("J070311画.aspx")
        End If

        If 処理4.Checked = True Then    '印刷処理

            ' Each form passes its own number to PriSelSet (217 here) before the print window
            ' opens.
            PriSelSet(217)
            Window_Open("JPRINT.aspx?P=J" & "", "様式７－３（１－８）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－８）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'ＣＳＶファイル作成

            ' This only prepares hidden fields. The CSV is written when Button3 posts back with 処理
            ' set to 出力処理.
            CSVFILE_NAME_SET(Mn.複保F, "JY070318", "様式７－３（１－８）", "実様7-3(1-8).csv")
        End If

        If 処理6.Checked = True Then    '計算式
            ' The PDF name carries the year of gﾈﾝﾄﾞ. For example, a date in 2015 opens
            ' PDF/J0703011_2015.pdf.
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Appendix variant of form 7-3 (1-9). It follows the plain-form flow but uses the F-series
    ''' preparation, update and output calls.
    ''' </summary>
    Protected Sub 様070319F_Click(sender As Object, e As EventArgs) Handles 様070319F.Click
        Dim I As Integer = 0
        Prs_処理Ctrl("7319")

        If 処理2.Checked = True Then 'データ処理
            If gLock = 0 Then
                mae.Open()
                Try
                    ' JIS前07 runs with JISY08KF731 for each index from 1 to 36, then once more
                    ' with JISY08KF732 and index 0. All 37 calls share the one open mae.
                    For I = 1 To 36
                        mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, "7319", Mn.複保F, StHcd組, 887)
                    Next I
                    mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7319", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    ' The two updates run in order, 1 then 2, on the same open kou.
                    kou.J070311F更1(0, "7319")
                    kou.J070311F更2(0, "7319")
                Finally
                    kou.Close()
                End Try
            End If
            Response.Redirect("J070311F画.aspx")
        End If

        ' The eight preparation steps run when printing, CSV or both are chosen. They run only
        ' once even when both boxes are checked, and they must finish before either output.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' Steps run in order 1 to 8, using the values assigned to pt just above. Only the
            ' first four take Mn.複保F.
            Try
                '準備処理
                pt.J070311FS1(Mn.複保F, "7319")
                pt.J070311FS2(Mn.複保F, "7319")
                pt.J070311FS3(Mn.複保F, "7319")
                pt.J070311FS4(Mn.複保F, "7319")
                pt.J070311FS5("7319")
                pt.J070311FS6("7319")
                pt.J070311FS7("7319")
                pt.J070311FS8("7319")
            Catch ex As Exception
                ' Any failure is shown in an alert, and Exit Sub skips printing and CSV. Finally
                ' still closes pt.
                JMsgBox("準備処理　様式７－３（１－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then    '印刷処理
            PriSelSet(218)
            Window_Open("JPRINT.aspx?P=J" & "", "様式７－３（１－９）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－９）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'ＣＳＶファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070319F1", "様式７－３（１－９）附表", "実様7-3(1-9)附.csv")
        End If

        If 処理6.Checked = True Then    '計算式
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain form 7-3 (1-9), code "7319". It shares the JISY08K7 source, the J070311更 update and
    ''' the formula PDF with form (1-8). It differs only in its code, print number 219 and output
    ''' names.
    ''' </summary>
    Protected Sub 様070319_Click(sender As Object, e As EventArgs) Handles 様070319.Click
        Prs_処理Ctrl("7319")

        If 処理2.Checked = True Then 'データ処理
            If gLock = 0 Then
                mae.Open()
                Try
                    mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7319", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    kou.J070311更(0, "7319")
                Finally
                    kou.Close()
                End Try
            End If
            Response.Redirect("J070311画.aspx")
        End If

        If 処理4.Checked = True Then    '印刷処理
            PriSelSet(219)
            Window_Open("JPRINT.aspx?P=J" & "", "様式７－３（１－９）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－９）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'ＣＳＶファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070319", "様式７－３（１－９）", "実様7-3(1-9).csv")
        End If

        If 処理6.Checked = True Then    '計算式
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Appendix variant for form 7-3 (1-10), code "731A". It matches the (1-9) appendix handler
    ''' except for its code, print number 245 and names.
    ''' </summary>
    Protected Sub 様07031AF_Click(sender As Object, e As EventArgs) Handles 様07031AF.Click
        Dim I As Integer = 0
        Prs_処理Ctrl("731A")

        If 処理2.Checked = True Then 'データ処理
            If gLock = 0 Then
                mae.Open()
                Try
                    For I = 1 To 36
                        mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, I, "731A", Mn.複保F, StHcd組, 887)
                    Next I
                    mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "731A", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    kou.J070311F更1(0, "731A")
                    kou.J070311F更2(0, "731A")
                Finally
                    kou.Close()
                End Try
            End If
            Response.Redirect("J070311F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '準備処理
                pt.J070311FS1(Mn.複保F, "731A")
                pt.J070311FS2(Mn.複保F, "731A")
                pt.J070311FS3(Mn.複保F, "731A")
                pt.J070311FS4(Mn.複保F, "731A")
                pt.J070311FS5("731A")
                pt.J070311FS6("731A")
                pt.J070311FS7("731A")
                pt.J070311FS8("731A")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（１－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then    '印刷処理
            PriSelSet(245)
            Window_Open("JPRINT.aspx?P=J" & "", "様式７－３（１－１０）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－１０）附表", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'ＣＳＶファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07031AF1", "様式７－３（１－１０）附表", "実様7-3(1-10)附.csv")
        End If

        If 処理6.Checked = True Then    '計算式
            Window_Open("PDF/J0703011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Plain form 7-3 (1-10), code "731A", following the (1-8) pattern with print number 246.
    ''' </summary>
    Protected Sub 様07031A_Click(sender As Object, e As EventArgs) Handles 様07031A.Click
        Prs_処理Ctrl("731A")

        If 処理2.Checked = True Then 'データ処理
            If gLock = 0 Then
                mae.Open()
                Try
                    mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "731A", Mn.複保F, StHcd組, 887)
                Finally
                    mae.Close()
                End Try
                kou.Open()
                Try
                    kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                    kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    kou.J070311更(0, "731A")
                Finally
                    kou.Close()
                End Try
            End If
            Response.Redirect("J070311画.aspx")
        End If

        If 処理4.Checked = True Then    '印刷処理
            PriSelSet(246)
            Window_Open("JPRINT.aspx?P=J" & "", "様式７－３（１－１０）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（１－１０）", "")

            Prs_状況Set()
        End If

        If 処理5.Checked = True Then    'ＣＳＶファイル作成

            CSVFILE_NAME_SET(Mn.複保F, "JY07031A", "様式７－３（１－１０）", "実様7-3(1-10).csv")
        End If

        If 処理6.Checked = True Then    '計算式
            Window_Open("PDF/J0703011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub

    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        Prs_処理Ctrl("")

        ' The menu values stored in Session("Param") name this page and then JMENU2.aspx for the
        ' next page to use.
        pm.gmenu = "JMENU2_K731.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")
    End Sub

    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Prs_処理Ctrl("")
        pm.gmenu = "JMENU2_K731.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' Besides the menu values, Mn with 再設F = 1 is stored in Session("JMENU2") before leaving.
        Mn.再設F = 1
        Session("JMENU2") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub

    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        Prs_処理Ctrl("")

        ' Bulk printing acts only when 処理4 is checked. Any other choice does nothing on this
        ' button.
        If 処理4.Checked = True Then    '印刷処理 2015.07
            ' SelStatus chooses between printing the selection (PriSelSet(999)) and printing
            ' everything (PriSelSet(0)). The log text records which one was used.
            If SelStatus() = True Then
                PriSelSet(999)

                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")

            Else
                PriSelSet(0)

                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")

            End If
            ' Unlike the per-form handlers, JS印 here receives 1 in place of StHcd組.
            Window_Open("JPRINT.aspx?P=J" & "", "一括印刷")
            '印刷処理
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Prs_状況Set()
        End If
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        Mn.再設F = 1

        ' The checks run from 1 to 6 without Else, so the highest-numbered checked button wins. If
        ' none is checked, 処理F keeps its earlier value.
        If 処理1.Checked Then
            Mn.処理F = 1
        End If

        If 処理2.Checked Then
            Mn.処理F = 2
        End If

        If 処理3.Checked Then
            Mn.処理F = 3
        End If

        If 処理4.Checked Then
            Mn.処理F = 4
        End If

        If 処理5.Checked Then
            Mn.処理F = 5
        End If

        If 処理6.Checked Then
            Mn.処理F = 6
        End If

        If 複保.Checked Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If
        Session("JMENU2") = Mn

        ' An empty gmenu1 falls back to JMENU2.aspx.
        If gmenu1 = "" Then
            Response.Redirect("JMENU2.aspx")
        Else
            Response.Redirect(gmenu1)
        End If
    End Sub

    ''' <summary>
    ''' pTitle is used as the browser window name, so opening again with the same title reuses that
    ''' window. The window's size and position are fixed.
    ''' </summary>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "",
            "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub

    'メッセージボックス表示(OK1個、Titleメッセージ)
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Line breaks and both kinds of quote are removed so the message text cannot end the
        ' alert's JavaScript string. The key is pMsg1, so alerts with different titles each
        ' register.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(ControlChars.Quote, "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1,
            "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub

    Private Sub JMsgBox2(pMsg1 As String, pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(ControlChars.Quote, "")
        ' This cleans the text the same way as JMsgBox, but registers through ClientScript under
        ' the fixed key Mess1, so only one such block is added per request.
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

    ''' <summary>
    ''' HIDDENフィールドを使用したCSVファイル出力処理（printdataはテーブルに印刷用データがある場合のみ）
    ''' </summary>
    Private Function CSVFILE_NAME_SET(複数様式 As String, SET表識別 As String, 様式名 As String, ファイル名 As String) As Boolean
        ' Returns True unless setting the hidden fields throws. In that case the exception message
        ' goes to MSG_STR, MSG_KBN is set to "1", and the result is False.
        Dim obj As New OdbcDbIf
        Dim rts As Boolean
        Dim ret As Boolean = False
        Dim csvName As String = ""
        Dim 様式名称値 As String = ""

        rts = False

        ' The user, menu, year and key values are copied into hidden fields so they travel with
        ' the page to the output postback.
        userid.Value = guserid
        menu.Value = gmenu
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The filter is built by plain concatenation. For example, TCD 13 and HCD 5 give "TCD = 13
        ' AND HCD = 5", so both values must be numeric text.
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try

            ret = True
            様式名称値 = 様式名
            csvName = ファイル名
            様式.Value = SET表識別
            CSV.Value = csvName
            様式名称.Value = 様式名称値
            処理.Value = "出力処理"
        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            ret = False
        Finally
        End Try

        Return ret
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim FName As String
        Dim DPath As String

        ' The download branch reads the file name and path from hidden fields that were set before
        ' this postback.
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            FName = DWNAME.Value
            DPath = DWPATH.Value

            Try
                ' The hidden fields are cleared before sending so that a later postback does not
                ' repeat the download.
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The file is sent only if its path equals the one stored in
                ' Session("JMENU2_K731_DWPATH"). Otherwise Exit Try leaves the response unchanged.
                If Not String.Equals(DPath, CType(Session.Item("JMENU2_K731_DWPATH"), String)) Then Exit Try
                With HttpContext.Current.Response
                    .Clear()            'クリア
                    .Buffer = True      'バッファーする
                    .ContentType = "application/octet-stream"    '手動と思われる
                    ' The response uses Shift_JIS encoding, and the file name is URL-encoded so
                    ' Japanese names survive in the header.
                    .ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                    .AddHeader("content-disposition", "attachment; filename=" & HttpUtility.UrlEncode(FName))
                    .TransmitFile(DPath)
                    .Flush()
                    ' Setting SuppressContent after Flush stops the page markup from being
                    ' appended to the sent file.
                    .SuppressContent = True
                End With
            Catch ex As Exception
                ' On failure the headers and encoding are reset so the page renders normally and
                ' the alert can appear.
                HttpContext.Current.Response.ClearHeaders()
                HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                JMsgBox("ダウンロード", ex.Message)
            End Try
        End If

        ' Because the download branch blanks 処理, a download postback falls through to Else. The
        ' 出力処理 value left by CSVFILE_NAME_SET starts the actual CSV output and hides 実行中.
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()
        Else
            処理.Value = ""

        End If
    End Sub
    End Class
