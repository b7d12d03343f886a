' Runs the results-report menu page: each form button checks which 処理 option is ticked and then
' jumps to an entry screen, opens the print screen, or opens a formula PDF. Every form handler
' calls Prs_処理Ctrl first. It then passes the shared object pm to the next page through Session
' "Param", and the print selection Psel through Session "PriSel", which PriSelSet writes. Popups
' open by registering a window.open startup script, so they appear only after the postback
' response reaches the browser. The 一括処理 button checks the progress flags in g状況f before it runs a
' check, an aggregation or a batch print. The SEL_ checkboxes decide whether a batch print covers
' every slot or only the ticked ones.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU3
    Inherits System.Web.UI.Page
    '----------------------------------------------------------------------------
    '       インポート
    '----------------------------------------------------------------------------
    '固有情報クラス

    '----------------------------------------------------------------------------
    'フィールド
    '----------------------------------------------------------------------------

    ''' <summary>
    ''' イベントハンドル
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 様07032_Click(sender As Object, e As EventArgs) Handles 様07032.Click
        ' Prs_処理Ctrl runs before any option is tested. The If blocks below are separate tests, so
        ' each ticked option that reaches its block runs its own action in the same click.
        Call Prs_処理Ctrl()
        ' Print path. pm is saved into Session "Param" after its change so the print page reads
        ' the forced value. PriSelSet(68) stores a selection in which only slot 68 is 1.
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(68)
            ' Window_Open only registers script, so the print window opens in the browser after
            ' this postback ends. By then jan.JSK印, Log_Put and Prs_状況Set below have already run
            ' on the server.
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－３（２）")              '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－３（２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            ' The PDF name is a fixed form code plus gﾈﾝﾄﾞ formatted as a four-digit year, giving
            ' PDF/J070302T_<year>.pdf. A matching file is needed for each year in use.
            Call Window_Open("PDF/J070302T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")  'PDFへ
        End If
    End Sub


    ''' <summary>
    ''' Same flow as 様07032_Click, using print slot 69 and the J070303T PDF. Handlers of this
    ''' pattern differ only in slot number, window title, log text and PDF code.
    ''' </summary>
    Protected Sub 様07033_Click(sender As Object, e As EventArgs) Handles 様07033.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(69)
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－３（３）")              '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－３（３）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J070303T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")  'PDFへ
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 70 and the J070304T PDF.
    ''' </summary>
    Protected Sub 様07034_Click(sender As Object, e As EventArgs) Handles 様07034.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(70)
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－３（４）")   '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－３（４）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J070304T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")  'PDFへ
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 71 and the J070305T PDF.
    ''' </summary>
    Protected Sub 様07035_Click(sender As Object, e As EventArgs) Handles 様07035.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(71)
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－３（５）")  '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－３（５）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J070305T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 72 and the J070306T PDF.
    ''' </summary>
    Protected Sub 様07036_Click(sender As Object, e As EventArgs) Handles 様07036.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(72)
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－３（６）")  '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－３（６）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J070306T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 73 and the J070401T PDF.
    ''' </summary>
    Protected Sub 様07041_Click(sender As Object, e As EventArgs) Handles 様07041.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(73)
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－４（１）")  '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－４（１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J070401T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 74 and the J070403T PDF.
    ''' </summary>
    Protected Sub 様07043_Click(sender As Object, e As EventArgs) Handles 様07043.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999             '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(74)
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－４（３）")  '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－４（３）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J070403T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern, with slot 75 and the J070405T PDF.
    ''' </summary>
    Protected Sub 様07045_Click(sender As Object, e As EventArgs) Handles 様07045.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(75)
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－４（５）")  '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－４（５）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J070405T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 76 and the J070406T PDF.
    ''' </summary>
    Protected Sub 様07046_Click(sender As Object, e As EventArgs) Handles 様07046.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(76)
            Call Window_Open("JPRINT.aspx?P=JH", "様式７－４（６）")  '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式７－４（６）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J070406T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Adds a 処理3 path to the print and PDF pattern, using slot 77.
    ''' </summary>
    Protected Sub 様06B_Click(sender As Object, e As EventArgs) Handles 様06B.Click
        Call Prs_処理Ctrl()
        ' Response.Redirect(url) ends the request with a ThreadAbortException, so when 処理3 is
        ' ticked the print and PDF blocks below are never reached. pm is stored first so the entry
        ' screen receives it.
        If 処理3.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Response.Redirect("J0600B公画.aspx")
        End If
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(77)
            Call Window_Open("JPRINT.aspx?P=JH", "様式６－Ｂ")    '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式６－Ｂ", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J06000BT_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same as 様06B_Click: 処理3 redirects to J09001公画.aspx, print uses slot 78, and the PDF code is
    ''' J090001T.
    ''' </summary>
    Protected Sub 様0901_Click(sender As Object, e As EventArgs) Handles 様0901.Click
        Call Prs_処理Ctrl()
        If 処理3.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Response.Redirect("J09001公画.aspx")
        End If
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(78)
            Call Window_Open("JPRINT.aspx?P=JH", "様式９（１）")               '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式９（１）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J090001T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Print and PDF only, with slot 79 and the J090002T PDF.
    ''' </summary>
    Protected Sub 様0902_Click(sender As Object, e As EventArgs) Handles 様0902.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(79)
            Call Window_Open("JPRINT.aspx?P=JH", "様式９（２）")   '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式９（２）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J090002T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Print and PDF only, with slot 80 and the J090003T PDF.
    ''' </summary>
    Protected Sub 様0903_Click(sender As Object, e As EventArgs) Handles 様0903.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(80)
            Call Window_Open("JPRINT.aspx?P=JH", "様式９（３）")         '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式９（３）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J090003T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Print and PDF only, with slot 81 and the J090004T PDF.
    ''' </summary>
    Protected Sub 様0904_Click(sender As Object, e As EventArgs) Handles 様0904.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(81)
            Call Window_Open("JPRINT.aspx?P=JH", "様式９（４）")   '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式９（４）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J090004T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Print and PDF only, with slot 82 and the J090005T PDF.
    ''' </summary>
    Protected Sub 様0905_Click(sender As Object, e As EventArgs) Handles 様0905.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(82)
            Call Window_Open("JPRINT.aspx?P=JH", "様式９（５）")   '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式９（５）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J090005T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Print and PDF only, with slot 83 and the J090006T PDF.
    ''' </summary>
    Protected Sub 様0906_Click(sender As Object, e As EventArgs) Handles 様0906.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(83)
            Call Window_Open("JPRINT.aspx?P=JH", "様式９（６）")   '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式９（６）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J090006T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Print and PDF only, with slot 84 and the J100000T PDF.
    ''' </summary>
    Protected Sub 様10_Click(sender As Object, e As EventArgs) Handles 様10.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(84)
            Call Window_Open("JPRINT.aspx?P=JH", "様式１０")              '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式１０", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J100000T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Has the 処理3 redirect, to J01公画.aspx, before the print block with slot 85.
    ''' </summary>
    Protected Sub 様01_Click(sender As Object, e As EventArgs) Handles 様01.Click
        Call Prs_処理Ctrl()
        If 処理3.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Response.Redirect("J01公画.aspx")
        End If
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(85)
            Call Window_Open("JPRINT.aspx?P=JH", "様式１")        '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　様式１", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/J010000T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub
    ''' <summary>
    ''' Has the 処理3 redirect, to JK41公画.aspx, then printing with slot 86. Across these handlers
    ''' slots 68 to 87 are each used by exactly one button.
    ''' </summary>
    Protected Sub 交0401_Click(sender As Object, e As EventArgs) Handles 交0401.Click
        Call Prs_処理Ctrl()
        If 処理3.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Response.Redirect("JK41公画.aspx")
        End If
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999             '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(86)
            Call Window_Open("JPRINT.aspx?P=JH", "交付４－１")          '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　交付４－１", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/JK40100T_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Print and PDF only, with slot 87 (the last single-form slot) and the JK40100BT PDF.
    ''' </summary>
    Protected Sub 交0401B_Click(sender As Object, e As EventArgs) Handles 交0401B.Click
        Call Prs_処理Ctrl()
        If 処理4.Checked Then
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999                       '印刷用.似せるため 999に強制します
            Session.Item("Param") = pm
            Call PriSelSet(87)
            Call Window_Open("JPRINT.aspx?P=JH", "交付４－１（別紙）")   '印刷画面へ
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　交付４－１（別紙）", "")
            Call Prs_状況Set()
        End If
        If 処理5.Checked Then
            Call Window_Open("PDF/JK40100BT_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub


    ''' <summary>
    ''' Opens the help PDF for the year in gﾈﾝﾄﾞ, such as PDF/HELP_KJ2_&lt;year&gt;.pdf. It does not
    ''' call Prs_処理Ctrl.
    ''' </summary>
    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        Call Window_Open("PDF/HELP_KJ2_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub

    ''' <summary>
    ''' Sets JMENU3.aspx as pm.gmenu and blanks gmenu1 to gmenu3. pm is saved before the redirect so
    ''' JFDMENU2.aspx reads these values from Session "Param".
    ''' </summary>
    Protected Sub データ出力_Click(sender As Object, e As EventArgs) Handles データ出力.Click
        Call Prs_処理Ctrl()
        pm.gmenu = "JMENU3.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session.Item("Param") = pm
        Response.Redirect("JFDMENU2.aspx")
    End Sub

    ''' <summary>
    ''' Redirects straight away without calling Prs_処理Ctrl, unlike 集計保険者_Click.
    ''' </summary>
    Protected Sub 保険者処理_Click(sender As Object, e As EventArgs) Handles 保険者処理.Click
        Response.Redirect("JMENU2.aspx")
    End Sub

    Protected Sub 集計保険者_Click(sender As Object, e As EventArgs) Handles 集計保険者.Click
        Call Prs_処理Ctrl()
        Response.Redirect("報告選択JS.aspx")
    End Sub

    ''' <summary>
    ''' window.open reuses any open window with the same name. Window_Open's default title is also
    ''' 印刷画面, so this page and a print window that uses the default share one window.
    ''' </summary>
    Protected Sub 進行状況確認_Click(sender As Object, e As EventArgs) Handles 進行状況確認.Click
        Call Window_Open("進行状況J.aspx", "印刷画面")
    End Sub


    ''' <summary>
    ''' Validation comes first. Each failure shows an alert and exits before Prs_処理Ctrl, so a
    ''' blocked click changes nothing. A zero in g状況f(2) blocks both 処理1 and 処理2.
    ''' </summary>
    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click

        '//2014.08.26
        If 処理1.Checked AndAlso g状況f(2) = 0 Then     '保険者処理
            Call JMsgBox("確認", "保険者処理が完了していません。")
            Exit Sub
        End If

        ' Aggregation also needs g状況f(3) to be nonzero, but only when gJizen is 2. With any other
        ' gJizen value that check is skipped.
        If 処理2.Checked Then         '集計処理
            If g状況f(2) = 0 Then
                Call JMsgBox("確認", "保険者処理が完了していません。")
                Exit Sub
            ElseIf g状況f(3) = 0 And gJizen = 2 Then
                Call JMsgBox("確認", "様式第１のチェック処理が完了していません。")
                Exit Sub
            End If
        End If

        ' This call is reached only when the checks above pass.
        Call Prs_処理Ctrl()


        ' Redirects to JCHECK.aspx?P=J3,0. The redirect ends the request, so the 処理2 and 処理4
        ' blocks do not run in the same click.
        If 処理1.Checked Then
            Dim URL As String = ""
            URL = "JCHECK.aspx?P=J3"
            URL = URL & ",0"
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "様式１チェック処理", "")
            Response.Redirect(URL)
        End If
        If 処理2.Checked Then
            Try
                Dim URL As String = ""
                ' gJizen 2 builds JSUMM.aspx?P=JH,99. Any other value builds JSUMM.aspx?P=JJ,99.
                ' The log text follows the same split.
                If gJizen = 2 Then
                    URL = "JSUMM.aspx?P=JH"
                    URL = URL & ",99"
                Else
                    URL = "JSUMM.aspx?P=JJ"
                    URL = URL & ",99"
                End If
                If gJizen = 2 Then
                    Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "一括集計処理（本提出）", "")
                Else
                    Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "一括集計処理（事前提出）", "")
                End If
                ' Logging and Prs_状況Set must come before Response.Redirect, because nothing after
                ' the redirect runs in this request.
                Call Prs_状況Set()


                Response.Redirect(URL)
            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Call JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If
        If 処理4.Checked Then
            ' If any SEL_ box is ticked, mode 999 prints only the ticked slots. If none is ticked,
            ' mode 0 marks every slot. This matches the caption set by SEL_CheckedChanged.
            If SelStatus() Then
                Call PriSelSet(999)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理（選択）", "")
            Else
                Call PriSelSet(0)
                Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理（一括）", "")
            End If
            ' The print page gets P=JH when gJizen is 2 and P=JJ otherwise, the same split as the
            ' aggregation URL.
            If gJizen = 2 Then
                Call Window_Open("JPRINT.aspx?P=JH", "一括印刷")          '印刷画面へ
            Else
                Call Window_Open("JPRINT.aspx?P=JJ", "一括印刷")          '印刷画面へ
            End If
            Call jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)
            Call Prs_状況Set()
        End If
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' Stores gklpara in the klparam cookie with an expiry one day after the server's current
        ' time.
        Response.Cookies("klparam").Value = gklpara   '戻る場合も含めてcookieに格納
        Response.Cookies("klparam").Expires = DateTime.Now.AddDays(1)      '１日間有効
        ' Passing False lets the request finish normally instead of ending through
        ' ThreadAbortException. The cookie set above is sent with the redirect response.
        Response.Redirect("../KLKYO/KLMENU.aspx", False)
    End Sub
    ''' <summary>
    '''  別ウィンドウの起動
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <param name="pTitle"></param>
    ''' <remarks></remarks>
    Private Sub Window_Open(pName As String, Optional pTitle As String = "印刷画面")
        ' pName becomes the URL and pTitle the window name, in a fixed 900 by 750 window at the
        ' top-left corner. Both are placed inside single-quoted JavaScript literals, and callers
        ' pass fixed text or year-based paths.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub
    ''' <summary>
    ''' メッセージボックス表示
    ''' </summary>
    ''' <param name="pMsg1">メッセージボックスタイトル</param>
    ''' <param name="pMsg2">メッセージボックス内容</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(pMsg1 As String, pMsg2 As String)
        ' Only the message is cleaned. CR, LF and both quote kinds are removed so it fits in the
        ' single-quoted alert literal; for example, "can't" becomes "cant". The title is used as
        ' given.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The VB literal "\n" is a backslash and an n, which JavaScript reads as a line break
        ' between title and message. The title is also the script key, so a second alert with the
        ' same title in one response is not added.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub
    ''' <summary>
    ''' メッセージボックス表示
    ''' </summary>
    ''' <param name="pMsg1">メッセージボックスタイトル</param>
    ''' <param name="pMsg2">メッセージボックス内容</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox2(pMsg1 As String, pMsg2 As String)
        ' Same cleaning as JMsgBox. This version registers a block with fixed key "Mess1" and
        ' writes its own script tags.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" + pMsg1 + "\n" + pMsg2 + "'); </script>")
    End Sub

    ''' <summary>
    ''' Shared handler for SEL_001 to SEL_090. After each change it recomputes the 一括処理 caption:
    ''' 選択処理 when at least one box is ticked, 一括処理 otherwise.
    ''' </summary>
    Private Sub SEL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
SEL_001.CheckedChanged, SEL_002.CheckedChanged, SEL_003.CheckedChanged, SEL_004.CheckedChanged, _
SEL_005.CheckedChanged, SEL_006.CheckedChanged, SEL_007.CheckedChanged, SEL_008.CheckedChanged, _
SEL_009.CheckedChanged, SEL_010.CheckedChanged, SEL_011.CheckedChanged, SEL_012.CheckedChanged, _
SEL_013.CheckedChanged, SEL_014.CheckedChanged, SEL_015.CheckedChanged, SEL_016.CheckedChanged, _
SEL_017.CheckedChanged, SEL_018.CheckedChanged, SEL_019.CheckedChanged, SEL_020.CheckedChanged, _
SEL_021.CheckedChanged, SEL_022.CheckedChanged, SEL_023.CheckedChanged, SEL_024.CheckedChanged, _
SEL_025.CheckedChanged, SEL_026.CheckedChanged, SEL_027.CheckedChanged, SEL_028.CheckedChanged, _
SEL_029.CheckedChanged, SEL_088.CheckedChanged, SEL_089.CheckedChanged, SEL_090.CheckedChanged, _
SEL_030.CheckedChanged, SEL_031.CheckedChanged, SEL_032.CheckedChanged, SEL_033.CheckedChanged, _
SEL_034.CheckedChanged, SEL_035.CheckedChanged, SEL_036.CheckedChanged, SEL_037.CheckedChanged, _
SEL_038.CheckedChanged, SEL_039.CheckedChanged, SEL_040.CheckedChanged, SEL_041.CheckedChanged, _
SEL_042.CheckedChanged, SEL_043.CheckedChanged, SEL_044.CheckedChanged, SEL_045.CheckedChanged, _
SEL_046.CheckedChanged, SEL_047.CheckedChanged, SEL_048.CheckedChanged, SEL_049.CheckedChanged, _
SEL_050.CheckedChanged, SEL_051.CheckedChanged, SEL_052.CheckedChanged, SEL_053.CheckedChanged, _
SEL_054.CheckedChanged, SEL_055.CheckedChanged, SEL_056.CheckedChanged, SEL_057.CheckedChanged, _
SEL_058.CheckedChanged, SEL_059.CheckedChanged, SEL_060.CheckedChanged, SEL_061.CheckedChanged, _
SEL_062.CheckedChanged, SEL_063.CheckedChanged, SEL_064.CheckedChanged, SEL_065.CheckedChanged, _
SEL_066.CheckedChanged, SEL_067.CheckedChanged, SEL_068.CheckedChanged, SEL_069.CheckedChanged, _
SEL_070.CheckedChanged, SEL_071.CheckedChanged, SEL_072.CheckedChanged, SEL_073.CheckedChanged, _
SEL_074.CheckedChanged, SEL_075.CheckedChanged, SEL_076.CheckedChanged, SEL_077.CheckedChanged, _
SEL_078.CheckedChanged, SEL_079.CheckedChanged, SEL_080.CheckedChanged, SEL_081.CheckedChanged, _
SEL_082.CheckedChanged, SEL_083.CheckedChanged, SEL_084.CheckedChanged, SEL_085.CheckedChanged, _
SEL_086.CheckedChanged, SEL_087.CheckedChanged

        If SelStatus() Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one of SEL_001 through SEL_&lt;選択数&gt; is ticked, and stops at
    ''' the first one found. It returns False when none is ticked or 選択数 is 0 or less.
    ''' </summary>
    Private Function SelStatus() As Boolean
        Dim r As Boolean = False
        For i As Integer = 1 To 選択数
            ' Index 7 becomes SEL_007 and 88 becomes SEL_088. Every index up to 選択数 must name a
            ' CheckBox that Page.FindControl can reach, or the Checked read fails.
            If DirectCast(Page.FindControl("SEL_" + i.ToString("000")), CheckBox).Checked Then
                r = True
                Exit For
            End If
        Next

        Return r
    End Function

    '0:一括 0<、印刷選択
    Private Sub PriSelSet(wSel As Integer)
        ' Mode 0 sets every slot to 1. Mode 999 copies the tick state of each SEL_ box. Any other
        ' value sets only that slot to 1. For example, 70 gives Sel(70)=1 and all other slots 0,
        ' and a value above 選択数 leaves every slot 0.
        Dim I As Integer
        If wSel = 0 Then
            For I = 1 To 選択数
                ' ReDim Preserve grows Sel by one each pass, ending with upper bound 選択数. Index 0
                ' is never assigned here. If 選択数 is 0 or less no pass runs, and the array keeps
                ' its earlier contents.
                ReDim Preserve Psel.Sel(I)
                Psel.Sel(I) = 1
            Next
        ElseIf wSel = 999 Then
            For I = 1 To 選択数
                ReDim Preserve Psel.Sel(I)
                If DirectCast(Page.FindControl("SEL_" + I.ToString("000")), CheckBox).Checked Then
                    Psel.Sel(I) = 1
                Else
                    Psel.Sel(I) = 0
                End If
            Next
        Else
            For I = 1 To 選択数
                ReDim Preserve Psel.Sel(I)
                If I = wSel Then
                    Psel.Sel(I) = 1
                Else
                    Psel.Sel(I) = 0
                End If
            Next
        End If
        ' Psel is stored whatever the mode, so the print page reads the latest selection from
        ' Session "PriSel".
        Session.Item("PriSel") = Psel
    End Sub

End Class
