' Code-behind for a menu page that runs per-form processing for several variants of form 7-2, plus
' navigation, help, print and CSV download. Each form button first calls Prs_処理Ctrl with that
' form's code, then acts on whichever 処理 options are checked. 処理2 runs mae steps then kou steps
' (only while gLock is 0) and redirects to an edit page. The 附表 variants also run eight pt steps
' before printing or CSV. Print and CSV work is handed to a popup, client script and later Button3
' postbacks through hidden field values and Session entries.
Imports System.Web
Imports System.Web.UI

Partial Public Class JMENU2_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Passed as the same argument to JIS前07 and JS印 by every per-form handler; 一括処理 passes 1 in
    ''' that position of JS印 instead.
    ''' </summary>
    Const StHcd組 As Integer = 300          '正常選択コメント開始位置

    '****************************************************************
    'タイトル：　様式７－２（２－８）処理　　　　
    '契機    ：　ボタン押下
    'パラメタ：　なし
    '機能　　：　選択された処理を行う
    '****************************************************************
    Protected Sub 様070228_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070228.Click
        ' The form code given here ("7228") is the same code passed to the mae, kou and print
        ' calls below, so a new variant must change it in every place together.
        Prs_処理Ctrl("7228")                            '20201126

        If 処理2.Checked = True Then                    '前処理
            ' When gLock is not 0 both update steps are skipped, but the redirect below still
            ' happens.
            If gLock = 0 Then
                ' The Try/Finally closes mae even when JIS前07 throws; the exception still
                ' propagates, so the kou step and the redirect are then skipped.
                mae.Open()                              '最新処理年月の取得
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7228", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' kou gets its keys through fields, not arguments, so they must be assigned before
                ' J070221更 runs.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070221更(0, "7228")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the request here, so when 処理2 is checked the print, CSV and
            ' PDF branches below are not reached.
            Response.Redirect("J070221画.aspx")
        End If

        If 処理4.Checked = True Then                    '一括印刷
            ' PriSelSet runs before the popup and JS印, so this button's selection value (211) is
            ' in place when printing starts.
            Call PriSelSet(211)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－８）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－８）", "")      '20201126
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then                    'ＣＳＶファイル作成
            ' Only fills the page fields that drive output; the file itself is produced later in
            ' Button3_Click, when 処理 holds "出力処理".
            CSVFILE_NAME_SET(Mn.複保F, "JY070228", "様式７－２（２－８）", "実様7-2(2-8).csv")
        End If

        If 処理6.Checked = True Then                    '帳票定義表示
            ' The PDF name ends in the four-digit year of gﾈﾝﾄﾞ, so a definition file must exist
            ' for every year in use.
            Call Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    '****************************************************************
    'タイトル：　様式７－２（２－９）附表処理　　　
    '契機    ：　ボタン押下
    'パラメタ：　なし
    '機能　　：　選択された処理を行う
    '****************************************************************
    Protected Sub 様070229F_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070229F.Click
        Dim c As Integer = 0

        Call Prs_処理Ctrl("7229")

        If 処理2.Checked = True Then                    '前処理
            If gLock = 0 Then
                mae.Open()                              '最新処理年月の取得
                Try
                ' JISY08KF721 runs 36 times with c from 1 to 36, then JISY08KF722 runs once with
                ' 0, all inside one open mae connection.
                For c = 1 To 36
                    Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, c, "7229", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7229", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' J070221F更1 runs before J070221F更2, both on the one kou connection opened above.
                kou.J070221F更1(0, "7229")
                kou.J070221F更2(0, "7229")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070221F画.aspx")
        End If

        ' The eight pt steps run when either print or CSV is chosen, because both read their
        ' results; pt's keys, including gﾈﾝｹﾞﾂ and gdiv, are set before the first step.
        If 処理4.Checked = True Or 処理5.Checked = True Then    '準備処理
            pt.Open()                                   'ＤＢオープン
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The first four steps take Mn.複保F and the form code; the last four take only the
                ' code.
                Call pt.J070221FS1(Mn.複保F, "7229")
                Call pt.J070221FS2(Mn.複保F, "7229")
                Call pt.J070221FS3(Mn.複保F, "7229")
                Call pt.J070221FS4(Mn.複保F, "7229")
                Call pt.J070221FS5("7229")
                Call pt.J070221FS6("7229")
                Call pt.J070221FS7("7229")
                Call pt.J070221FS8("7229")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（２－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If


        If 処理4.Checked = True Then                    '一括印刷
            ' 212 is this attached-table button's own selection value, distinct from the 211 and
            ' 213 used by the plain-form buttons.
            Call PriSelSet(212)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－９）附表印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－９）附表", "")      '20201126
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then                    'ＣＳＶファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070229F1", "様式７－２（２－９）附表", "実様7-2(2-9)附.csv")
        End If

        If 処理6.Checked = True Then                    '帳票定義表示
            ' The attached-table variants open the J0702021F_ definition PDF, while the plain-form
            ' variants open J0702021_.
            Call Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    '****************************************************************
    'タイトル：　様式７－２（２－９）処理　　　　
    '契機    ：　ボタン押下
    'パラメタ：　なし
    '機能　　：　選択された処理を行う
    '****************************************************************
    Protected Sub 様070229_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様070229.Click
        Call Prs_処理Ctrl("7229")

        If 処理2.Checked = True Then                    '前処理
            If gLock = 0 Then
                mae.Open()                              '最新処理年月の取得
                Try
                ' Same single-call flow as 様070228_Click, differing only in the code "7229" and
                ' print value 213.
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

        If 処理4.Checked = True Then                    '一括印刷
            ' 213 selects this form for the print popup opened next.
            Call PriSelSet(213)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－９）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－９）", "")      '20201126
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then                    'ＣＳＶファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY070229", "様式７－２（２－９）", "実様7-2(2-9).csv")
        End If

        If 処理6.Checked = True Then                    '帳票定義表示
            Call Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    '****************************************************************
    'タイトル：　様式７－２（２－１０）附表処理　　　　
    '契機    ：　ボタン押下
    'パラメタ：　なし
    '機能　　：　選択された処理を行う
    '****************************************************************
    Protected Sub 様07022AF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様07022AF.Click
        Dim c As Integer = 0

        ' Code "722A" drives this handler the same way "7229" drives 様070229F_Click; only the
        ' codes, the print value (243) and the file names differ.
        Call Prs_処理Ctrl("722A")

        If 処理2.Checked = True Then                    '前処理
            If gLock = 0 Then
                mae.Open()                              '最新処理年月の取得
                Try
                For c = 1 To 36
                    Call mae.JIS前07("JISY08KF721", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, c, "722A", Mn.複保F, StHcd組, 887)
                Next
                Call mae.JIS前07("JISY08KF722", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "722A", Mn.複保F, StHcd組, 887)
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

        ' Same eight-step preparation as the 7229 attached table, keyed by "722A".
        If 処理4.Checked = True Or 処理5.Checked = True Then    '準備処理
            pt.Open()                                   'ＤＢオープン
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                Call pt.J070221FS1(Mn.複保F, "722A")
                Call pt.J070221FS2(Mn.複保F, "722A")
                Call pt.J070221FS3(Mn.複保F, "722A")
                Call pt.J070221FS4(Mn.複保F, "722A")
                Call pt.J070221FS5("722A")
                Call pt.J070221FS6("722A")
                Call pt.J070221FS7("722A")
                Call pt.J070221FS8("722A")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－２（２－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If


        If 処理4.Checked = True Then                    '一括印刷
            ' 243 is this form's selection value for the print popup.
            Call PriSelSet(243)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－１０）附表印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－１０）附表", "")      '20201126
            Call Prs_状況Set()
        End If


        If 処理5.Checked = True Then                    'ＣＳＶファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07022AF1", "様式７－２（２－１０）附表", "実様7-2(2-10)附.csv")
        End If

        If 処理6.Checked = True Then                    '帳票定義表示
            Call Window_Open("PDF/J0702021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    '****************************************************************
    'タイトル：　様式７－２（２－１０）処理　　　　
    '契機    ：　ボタン押下
    'パラメタ：　なし
    '機能　　：　選択された処理を行う
    '****************************************************************
    Protected Sub 様07022A_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 様07022A.Click
        Call Prs_処理Ctrl("722A")

        If 処理2.Checked = True Then                    '前処理
            If gLock = 0 Then
                mae.Open()                              '最新処理年月の取得
                Try
                ' Plain-form flow for "722A": one JISY08K7 call, then J070221更, then the redirect
                ' to J070221画.aspx.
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

        If 処理4.Checked = True Then                    '一括印刷
            ' 244 selects this form for the print popup.
            Call PriSelSet(244)
            Call Window_Open("JPRINT.aspx?P=J", "様式７－２（２－１０）印刷")
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－２（２－１０）", "")      '20201126
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then                    'ＣＳＶファイル作成
            CSVFILE_NAME_SET(Mn.複保F, "JY07022A", "様式７－２（２－１０）", "実様7-2(2-10).csv")
        End If

        If 処理6.Checked = True Then                    '帳票定義表示
            Call Window_Open("PDF/J0702021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub
    '****************************************************************
    'タイトル：　ヘルプボタン押下
    'パラメタ：　なし
    '機能　　：　マニュアル画面表示
    '****************************************************************
    Protected Sub ヘルプ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ヘルプ.Click
        ' Opens the help PDF for the year of gﾈﾝﾄﾞ in a popup window.
        Call Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub
    '****************************************************************
    'タイトル：　事業名設定ボタン押下
    'パラメタ：　なし
    '機能　　：　設定画面へ
    '****************************************************************
    Protected Sub 事業名設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 事業名設定.Click
        ' Called with an empty code because no single form is being processed.
        Call Prs_処理Ctrl("")
        ' gmenu names this page and gmenu1 the parent menu, so the settings page has both pages to
        ' return to.
        pm.gmenu = "JMENU2_K722.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""

        ' pm must be stored in Session before the redirect, because the next page reads it from
        ' there.
        Session("Param") = pm

        Response.Redirect("附表設定J.aspx")
    End Sub
    '****************************************************************
    'タイトル：　複数保険者設定ボタン押下
    'パラメタ：　なし
    '機能　　：　都道府県複数保険者設定画面へ
    '****************************************************************
    Protected Sub 複数保険者設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 複数保険者設定.Click
        ' Same Session("Param") setup as 事業名設定_Click before leaving for the selection page.
        Call Prs_処理Ctrl("")
        pm.gmenu = "JMENU2_K722.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""

        Session("Param") = pm

        '******************
        Mn.再設F = 1                                    '再計算フラグをON
        ' Mn is written back to Session after 再設F is changed, so the flag survives the redirect.
        Session("JMENU2") = Mn
        '******************

        Response.Redirect("複数選択.aspx")

    End Sub
    '****************************************************************
    'タイトル：　一括処理ボタン押下　
    'パラメタ：　なし
    '機能　　：　選択された複数の処理を一括して行う
    '****************************************************************
    Protected Sub 一括処理_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 一括処理.Click
        Dim us As Boolean = 複保.Checked

        ' An empty code is passed because this batch runs across forms instead of one.
        Call Prs_処理Ctrl("")

        If 処理4.Checked = True Then                    '帳票一括印刷

            ' When SelStatus reports a selection, 999 is passed to PriSelSet; otherwise 0 is
            ' passed and the log records a full batch print.
            If SelStatus() = True Then       '選択されたものがあれば

                Call PriSelSet(999)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")      '20201126
            Else

                Call PriSelSet(0)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")      '20201126
            End If

            Call Window_Open("JPRINT.aspx?P=J", "一括印刷")
            ' Passes 1 where the per-form handlers pass StHcd組.
            Call jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call Prs_状況Set()
        End If

    End Sub

    '****************************************************************
    'タイトル：　終了ボタン押下　　　　　　　　
    'パラメタ：　なし
    '機能　　：　選択された要素を保存し消去する。　　　
    '****************************************************************
    Protected Sub 終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了.Click
        ' 再設F is set to 1 on every exit, whatever option is checked.
        Mn.再設F = 1                                    '20200302

        ' The checks run from 1 to 6 and each overwrites 処理F, so if several are checked the
        ' highest wins; if none is checked, 処理F keeps its earlier value.
        If 処理1.Checked = True Then Mn.処理F = 1
        If 処理2.Checked = True Then Mn.処理F = 2
        If 処理3.Checked = True Then Mn.処理F = 3
        If 処理4.Checked = True Then Mn.処理F = 4
        If 処理5.Checked = True Then Mn.処理F = 5
        If 処理6.Checked = True Then Mn.処理F = 6

        ' 複保F becomes 1 or 0 from the 複保 checkbox, and Mn is saved to Session before leaving.
        If 複保.Checked = True Then Mn.複保F = 1 Else Mn.複保F = 0

        Session("JMENU2") = Mn


        ' An empty gmenu1 falls back to JMENU2.aspx; otherwise the page named in gmenu1 is used.
        If gmenu1 = "" Then
            Response.Redirect("JMENU2.aspx")
        Else
            Response.Redirect(gmenu1)
        End If

    End Sub


    '****************************************************************
    '関数名　：　Window_Open()                                 
    '関数説明：　ポップアップで画面を表示                           
    '引数　　：　pName   ：印刷するPDFファイル名                   
    '　　　　：　pTitle  ：ウィンドウタイトル                      
    'ＥＮＤ■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' Registers script that runs once the page reloads and opens pName in a 900x750
        ' scrollable, resizable window titled pTitle; every call uses the same empty key.
        Call ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)

    End Sub
    '****************************************************************
    'ＳＵＢ　：　JMsgBox                                 
    '機能　　：　MsgBoxを表示                           
    '返り値　：　なし                      
    '引数　　：　pMsg1      ：メッセージ1                   
    '　　　　：　pMsg2      ：メッセージ2                      
    '****************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        'メッセージのReplace
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace("'", "").Replace("""", "")
        ' pMsg2 is stripped of CR, LF and both quote marks so it cannot end the single-quoted
        ' JavaScript string. The VB "\n" is a literal backslash-n that JavaScript turns into a
        ' line break between title and message. pMsg1 is the script key, so each title registers
        ' its own alert.
        Call ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub
    ''' <summary>
    ''' Cleans pMsg2 the same way as JMsgBox, but emits a script block through ClientScript under
    ''' the fixed key "Mess1".
    ''' </summary>
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace("'", "").Replace("""", "")
        '登録完了メッセージ
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
    '****************************************************************
    '関数名　：　CSVFILE_NAME_SET()                                 
    '関数説明：　Z_CSVの起動条件設定関数                          
    '引数説明：　複数様式、SET表識別、様式名、ファイル名
    'ＥＮＤ■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        Dim DB As New OdbcDbIf                  'DBクラスのインスタンス作成(アプリケーション作成用ﾗｲﾌﾞﾗﾘ)
        Dim rc As Boolean = False               'ﾘｰﾀﾞｰ取得用
        Dim csvf As String = ""
        Dim hyousiki As String = ""
        ' The function result starts as False, and neither path in the Try sets it to anything
        ' else.
        CSVFILE_NAME_SET = False

        userid.Value = guserid           'ユーザーＩＤ
        menu.Value = gmenu             'このフォームＩＤ
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")            '年度（表示データ年度）
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The filter is built by concatenating TCD and HCD into the condition text, so both must
        ' be numeric values.
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

        Try

            ' Every field set below is a plain assignment, so the Catch is reached only if a
            ' control assignment throws.
            rc = True
            hyousiki = 様式名
            csvf = ファイル名

            様式.Value = SET表識別
            ' 様式, CSV and 様式名称 carry the output key, file name and form name. Setting 処理 to "出力処理"
            ' is what makes Button3_Click run CSV出力処理 on a later postback.
            CSV.Value = csvf
            様式名称.Value = hyousiki
            処理.Value = "出力処理"

        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSVFILE_NAME_SET = False
        Finally

        End Try

        Return CSVFILE_NAME_SET
    End Function
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' Two modes share this handler and are chosen by the 処理 value: "ダウンロード" sends a prepared
        ' file, and "出力処理" builds the CSV.
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim fname As String = DWNAME.Value
            Dim fpath As String = DWPATH.Value
            Try
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' DWNAME and DWPATH are cleared first so a repeated postback cannot resend them.
                ' The file is sent only if the posted path equals the one kept in
                ' Session("JMENU2_K722_DWPATH"); otherwise Exit Try skips the send.
                If Not String.Equals(fpath, CType(Session.Item("JMENU2_K722_DWPATH"), String)) Then Exit Try
                Dim Response As HttpResponse = HttpContext.Current.Response
                Response.Clear()
                Response.Buffer = True
                Response.ContentType = "application/octet-stream"

                ' Output is declared as Shift_JIS before the header is added.
                Response.ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")

                ' The file name is URL-encoded in the attachment header so non-ASCII names survive
                ' the header.
                Response.AddHeader(
                    "content-disposition",
                    "attachment; filename=" + HttpUtility.UrlEncode(fname))

                ' TransmitFile streams the file from disk and Flush sends it at once.
                Response.TransmitFile(fpath)
                Response.Flush()

                ' Suppressing content keeps the page's own markup from being appended after the
                ' file bytes.
                Response.SuppressContent = True
            Catch ex As Exception
                ' On failure the partial output and headers are discarded and the encoding is
                ' reset to UTF-8, so the alert page renders normally.
                Response.Clear()
                Response.ClearHeaders()
                Response.ContentEncoding = System.Text.Encoding.UTF8
                Call JMsgBox("ダウンロード", ex.Message)
            End Try
        End If
        '****************************************************************
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            ' CSV出力処理 receives Mn.複保F and the form name stored in 様式名称 by CSVFILE_NAME_SET. The
            ' "出力処理" check is false after a download, because that branch has already cleared 処理.
            Call CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()
        Else
            処理.Value = ""
        End If
    End Sub
End Class
