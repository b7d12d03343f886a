' Handles the button clicks of a menu page for the 様式７－３ forms (２－８ to ２－１０ and their 附表). Each
' form button first calls Prs_処理Ctrl with its form code, then acts on whichever 処理 options are
' checked. 処理2 runs the pre-update and update steps, unless gLock is set, and then redirects to an
' entry screen. 処理4 prints, 処理5 fills hidden fields for CSV export, and 処理6 opens a formula PDF.
' CSV output ends in a later Button3 postback that reads the 処理 hidden field back, and the Session
' keys Param and JMENU2 carry state to the pages this one redirects to.
Imports System.Web
Imports System.Web.UI

Partial Public Class JMENU2_K732
    Inherits System.Web.UI.Page
    'セッション変数 
    '共通クラス

#Region " その他処理 "

#End Region

#Region " ボタンイベント処理 "
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 様式７－○（２－○の場合は後期高齢者集計データの点検）のクリックイベントハンドラ
    ''' ※様式の都合（ソート）上、終了処理の中に記載
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Protected Sub 様070328_Click(sender As Object, e As EventArgs) Handles 様070328.Click
        'OPTION値
        Prs_処理Ctrl("7328")

        'シート削除・作成・書込
        'DB更新

        'R10追加
        '印刷対象フラグON
        If 処理2.Checked = True Then
            ' The database steps run only when gLock is 0. With any other value they are skipped,
            ' but the redirect below still happens.
            If gLock = 0 Then
                'RM_Checkを使用している前更新処理
                mae.Open()
                ' The Try/Finally closes mae even when JIS前07 throws. The exception still
                ' propagates, so neither the kou update nor the redirect is reached.
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7328", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' kou receives the year, prefecture and insurer codes as properties before
                ' J070321更 runs, because the call itself takes only the index 0 and the form code.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7328")
                Finally
                kou.Close()
                End Try
            End If


            ' Response.Redirect with a single argument ends the response. So when 処理2 is checked,
            ' none of the later option branches run in this click.
            Response.Redirect("J070321画.aspx")
        End If

        ' Printing sets a print selection id (223 for this form), opens JPRINT.aspx in a new
        ' window, calls JS印, writes a log entry and then calls Prs_状況Set.
        If 処理4.Checked = True Then
            '一括設定（印刷）
            PriSelSet(223)

            '             開く場所 画面ID
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－８）")
            ' JS印 receives the same year, prefecture, insurer, 複保F and StHcd組 values that the
            ' pre-update call above passes.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'LOGに書込
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－８）", "")
            Prs_状況Set()
        End If

        ' Only hidden fields are filled here; the CSV itself is produced when Button3_Click later
        ' finds 処理 set to 出力処理.
        If 処理5.Checked = True Then
            'ＣＳＶ出力
            '             同時 複数様式     SET表識別   出力様式名             ファイル名
            CSVFILE_NAME_SET(Mn.複保F, "JY070328", "様式７－３（２－８）", "実様7-3(2-8).csv")
        End If

        If 処理6.Checked = True Then
            ' The file name uses the four-digit year of gﾈﾝﾄﾞ. The 附表 handlers open J0703021F_
            ' instead of J0703021_.
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    Protected Sub 様070329F_Click(sender As Object, e As EventArgs) Handles 様070329F.Click
        ' s is the loop index for the 36 JISY08KF731 calls below.
        Dim s As Integer = 0
        'OPTION値
        Prs_処理Ctrl("7329")

        'シート削除・作成・書込（前更新処理）
        'DB更新

        'R10追加
        '印刷対象フラグON
        If 処理2.Checked = True Then
            If gLock = 0 Then
                'RM_Checkを使用している前更新処理
                mae.Open()
                Try
                ' JISY08KF731 is run once for each index s from 1 to 36, then JISY08KF732 runs
                ' once with index 0. Every call passes form code 7329.
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7329", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7329", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Both F update steps run in this order within one open/close of kou. J070321F更2
                ' follows J070321F更1.
                kou.J070321F更1(0, "7329")
                kou.J070321F更2(0, "7329")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321F画.aspx")
        End If

        ' The preparation through pt is shared by print and CSV, so it runs when either option is
        ' checked. On any failure the message is shown and Exit Sub skips the print, CSV and PDF
        ' branches, while Finally still closes pt.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' FS1 to FS4 take 複保F plus the form code, and FS5 to FS8 take only the form code.
                ' They run in numeric order, and the first exception stops the rest.
                pt.J070321FS1(Mn.複保F, "7329")
                pt.J070321FS2(Mn.複保F, "7329")
                pt.J070321FS3(Mn.複保F, "7329")
                pt.J070321FS4(Mn.複保F, "7329")

                pt.J070321FS5("7329")
                pt.J070321FS6("7329")
                pt.J070321FS7("7329")
                pt.J070321FS8("7329")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        ' Reached only after the preparation above has succeeded. The print selection id is 224
        ' for this 附表.
        If 処理4.Checked = True Then
            '一括設定（印刷）
            PriSelSet(224)

            '             開く場所 画面ID
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－９）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'LOGに書込
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－９）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            'ＣＳＶ出力
            '             同時 複数様式     SET表識別    出力様式名             ファイル名
            CSVFILE_NAME_SET(Mn.複保F, "JY070329F1", "様式７－３（２－９）附表", "実様7-3(2-9)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as 様070328_Click, but with form code 7329, print id 225 and CSV set id JY070329.
    ''' </summary>
    Protected Sub 様070329_Click(sender As Object, e As EventArgs) Handles 様070329.Click
        'OPTION値
        Prs_処理Ctrl("7329")

        'シート削除・作成・書込（前更新処理）
        'DB更新

        'R10追加
        '印刷対象フラグON
        If 処理2.Checked = True Then
            If gLock = 0 Then
                'RM_Checkを使用している前更新処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7329", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "7329")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321画.aspx")
        End If

        If 処理4.Checked = True Then
            '一括設定（印刷）
            PriSelSet(225)

            '             開く場所 画面ID
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－９）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'LOGに書込
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－９）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            'ＣＳＶ出力
            '             同時 複数様式     SET表識別  出力様式名             ファイル名
            CSVFILE_NAME_SET(Mn.複保F, "JY070329", "様式７－３（２－９）", "実様7-3(2-9).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as 様070329F_Click, with form code 732A throughout and print id 247.
    ''' </summary>
    Protected Sub 様07032AF_Click(sender As Object, e As EventArgs) Handles 様07032AF.Click
        Dim s As Integer = 0
        'OPTION値
        Prs_処理Ctrl("732A")

        'シート削除・作成・書込（前更新処理）
        'DB更新

        'R10追加
        '印刷対象フラグON
        If 処理2.Checked = True Then
            If gLock = 0 Then
                'RM_Checkを使用している前更新処理
                mae.Open()
                Try
                ' The loop has the same 36 steps as in 様070329F_Click, but every call passes form
                ' code 732A.
                For s = 1 To 36
                    mae.JIS前07("JISY08KF731", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "732A", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF732", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "732A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321F更1(0, "732A")
                kou.J070321F更2(0, "732A")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321F画.aspx")
        End If

        ' The eight pt preparation calls must succeed before the print or CSV branch below runs.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070321FS1(Mn.複保F, "732A")
                pt.J070321FS2(Mn.複保F, "732A")
                pt.J070321FS3(Mn.複保F, "732A")
                pt.J070321FS4(Mn.複保F, "732A")


                pt.J070321FS5("732A")
                pt.J070321FS6("732A")
                pt.J070321FS7("732A")
                pt.J070321FS8("732A")
            Catch ex As Exception
                JMsgBox("準備処理　様式７－３（２－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            '一括設定（印刷）
            PriSelSet(247)

            '             開く場所 画面ID
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－１０）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'LOGに書込
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－１０）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            'ＣＳＶ出力
            '             同時 複数様式     SET表識別    出力様式名             ファイル名
            CSVFILE_NAME_SET(Mn.複保F, "JY07032AF1", "様式７－３（２－１０）附表", "実様7-3(2-10)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same flow as 様070328_Click, with form code 732A, print id 248 and CSV set id JY07032A.
    ''' </summary>
    Protected Sub 様07032A_Click(sender As Object, e As EventArgs) Handles 様07032A.Click
        'OPTION値
        Prs_処理Ctrl("732A")

        'シート削除・作成・書込（前更新処理）
        'DB更新

        'R10追加
        '印刷対象フラグON
        If 処理2.Checked = True Then
            If gLock = 0 Then
                'RM_Checkを使用している前更新処理
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "732A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070321更(0, "732A")
                Finally
                kou.Close()
                End Try
            End If

            Response.Redirect("J070321画.aspx")
        End If

        If 処理4.Checked = True Then
            '一括設定（印刷）
            PriSelSet(248)

            '             開く場所 画面ID
            Window_Open("JPRINT.aspx?P=J", "様式７－３（２－１０）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'LOGに書込
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－３（２－１０）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            'ＣＳＶ出力
            '             同時 複数様式     SET表識別  出力様式名             ファイル名
            CSVFILE_NAME_SET(Mn.複保F, "JY07032A", "様式７－３（２－１０）", "実様7-3(2-10).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0703021_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub


    ''' <summary>
    ''' Opens the help PDF for the year of gﾈﾝﾄﾞ in a new window; no other state changes.
    ''' </summary>
    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        'ﾍﾙﾌﾟ起動
        Window_Open("PDF/HELP_KJ1_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "ヘルプ")
    End Sub
    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        'OPTION値
        Prs_処理Ctrl("")

        ' The return menus are stored in pm so that 附表設定J.aspx can come back to this page. They
        ' are handed over through Session("Param").
        pm.gmenu = "JMENU2_K732.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")
    End Sub

    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        'OPTION値
        Prs_処理Ctrl("")

        pm.gmenu = "JMENU2_K732.aspx"
        pm.gmenu1 = "JMENU2.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm

        ' Setting 再設F and saving Mn in Session("JMENU2") lets the JMENU2 state survive the
        ' redirect to 複数選択.aspx.
        Mn.再設F = 1
        Session("JMENU2") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub

    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        'OPTION値
        Dim H As Integer = 複保.Checked
        Prs_処理Ctrl("")

        ' Bulk work is done only for the print option; the other 処理 options do nothing in this
        ' handler.
        If 処理4.Checked = True Then
            ' When SelStatus is True, print id 999 marks a selected-forms print; otherwise id 0
            ' marks an all-forms print. The log text records which of the two happened.
            If SelStatus() = True Then
                PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else
                PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If
            Window_Open("JPRINT.aspx?P=J", "一括印刷")
            ' The handler passes 1 where the per-form handlers pass StHcd組.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Prs_状況Set()
        End If
    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' Mn is saved so that the menu reopened after the redirect can restore the options.
        Mn.再設F = 1
        ' The checks run in order from 1 to 6, so if several options are checked, the
        ' highest-numbered one sets 処理F. If none is checked, 処理F keeps its earlier value.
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
        ' 複保F is stored as 1 or 0 from the 複保 check box.
        If 複保.Checked = True Then
            Mn.複保F = 1
        Else
            Mn.複保F = 0
        End If

        Session("JMENU2") = Mn

        ' Returns to gmenu1 when one is set, and falls back to JMENU2.aspx when it is empty.
        If gmenu1 = "" Then
            Response.Redirect("JMENU2.aspx")
        Else
            Response.Redirect(gmenu1)
        End If

    End Sub

#End Region

#Region " ウィンドウオープン "
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        ' Builds a startup script that opens pName in a 900 by 750 window named pTitle. The script
        ' runs when the page reaches the browser, not at once.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)

    End Sub
#End Region

#Region " メッセイジボックス "
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Carriage returns, line feeds and both kinds of quote are removed so the text cannot end
        ' the single-quoted JavaScript string early. pMsg1 is not filtered.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' pMsg1 is also the script key, so alerts with different titles are registered separately.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub
    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The key is fixed at Mess1, and the script tags are written out because this overload
        ' does not add them.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
#End Region

#Region " ＣＳＶ出力 "
    ''' <summary>
    ''' パラメータの設定後、実行中画面を表示し、「Button3」にPOSTする。
    ''' </summary>
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        ' sm, r, rc and the w variables are locals; the function's result is rc.
        Dim sm As New OdbcDbIf
        Dim rc As Boolean
        Dim r As Boolean = False
        Dim wファイル名 As String = ""
        Dim w様式名 As String = ""

        rc = False
        'パラメータに情報を格納する
        userid.Value = guserid
        ' These hidden fields carry the user, menu, year, prefecture and insurer to the CSV
        ' postback. The year is sent as yyyy/MM/dd.
        menu.Value = gmenu
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' HNM is looked up in 保険者マスタ by the current TCD and HCD pair, with an empty string passed
        ' as the last argument.
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")


        Try
            r = True
            w様式名 = 様式名
            wファイル名 = ファイル名

            様式.Value = SET表識別
            ' 様式 holds the set id (for example JY070328) and CSV holds the download file name.
            ' Setting 処理 to 出力処理 is what makes Button3_Click produce output.
            CSV.Value = wファイル名
            様式名称.Value = w様式名
            処理.Value = "出力処理"
        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            rc = False
        Finally
        End Try

        CSVFILE_NAME_SET = rc
    End Function

    ''' <summary>
    ''' タスク-ＣＳＶ出力処理
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The download branch runs before the 出力処理 check; after it clears 処理, the second If falls
        ' through to the Else branch.
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim dwn As String = DWNAME.Value
            Dim dwp As String = DWPATH.Value

            Try
                ' The hidden fields are cleared first, so a repeated postback cannot send the same
                ' file again.
                DWNAME.Value = ""
                DWPATH.Value = ""
                ' The file is sent only when the posted path equals the path kept in Session under
                ' JMENU2_K732_DWPATH. Any other path quietly leaves the Try.
                If Not String.Equals(dwp, CType(Session.Item("JMENU2_K732_DWPATH"), String)) Then Exit Try
                Dim res As HttpResponse = HttpContext.Current.Response
                res.Clear()
                res.Buffer = True
                res.ContentType = "application/octet-stream"
                ' Shift_JIS is set as the response encoding, and the file name is URL-encoded so
                ' that Japanese names survive in the header.
                res.ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis")
                res.AddHeader("content-disposition", "attachment; filename=" & System.Web.HttpUtility.UrlEncode(dwn))
                res.TransmitFile(dwp)
                res.Flush()
                ' SuppressContent stops the page markup from being appended after the file bytes.
                res.SuppressContent = True
            Catch ex As Exception
                ' Headers and buffered output are cleared and the encoding is reset to UTF-8, so
                ' the error alert is sent as a normal page instead of as part of a file.
                Response.Clear()
                Response.ClearHeaders()
                Response.ContentEncoding = System.Text.Encoding.UTF8
                JMsgBox("ダウンロード処理", ex.Message)
            End Try

        End If
        ' CSV出力処理 receives 複保F and the form title stored earlier by CSVFILE_NAME_SET, and the 実行中
        ' screen is hidden afterwards.
        If 処理.Value = "出力処理" Then
            処理.Value = ""
            'ＣＳＶ出力
            Call CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()
        Else

            処理.Value = ""

        End If
    End Sub
#End Region

End Class
