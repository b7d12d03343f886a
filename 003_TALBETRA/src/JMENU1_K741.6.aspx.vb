' Handles the buttons of a page that works on forms 7412 to 7416 and their 附表 variants. Each
' handler passes its four-digit form code to Prs_処理Ctrl and then acts on whichever of 処理2, 処理4,
' 処理5 or 処理6 is checked: it prepares input data and redirects, builds and opens print output,
' registers a CSV download, or opens a formula PDF. On the input path, mae and then kou each run
' inside their own Open/Close pair. In the handlers whose button name ends in F, the print and CSV
' paths first fill pt with page values and run eight builders. The page values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gLock and Mn.複保F are only read here, never assigned.
Imports System.Data.SqlClient
Imports TALBETRA.ClsCommon

Partial Public Class JMENU1_K741
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Passed unchanged, together with the literal 887, to every mae.JIS前07 and jan.JS印 call in
    ''' this class. Changing it changes what all nine handlers pass to both methods.
    ''' </summary>
    Private Const StHcd組 As Integer = 300

#Region "印刷処理"
    ''' <summary>
    ''' Runs the 附表 flow for form 7412. The option checks are separate If blocks, not an ElseIf
    ''' chain, and they run in order: input, then the pt build for print or CSV, then print, CSV and
    ''' PDF.
    ''' </summary>
    Protected Sub 様070412F_Click(sender As Object, e As EventArgs) Handles 様070412F.Click
        ' Loop counter for the 36 JISY08KF741 calls; it is used only on the input path.
        Dim i As Integer = 0
        ' Runs before any option is examined, so it runs even when no option is checked. The same
        ' form code string is repeated in every later call and must be changed in all of them
        ' together.
        Prs_処理Ctrl("7412")
        '印刷 
        If 処理2.Checked = True Then  '入力

            ' A non-zero gLock skips both the mae and the kou steps, but the redirect below still
            ' happens, so the input screen is shown without this preparation.
            If gLock = 0 Then   '対象処理年度が新年度でない場合

                '前情報作成
                mae.Open()
                ' If any of the 37 JIS前07 calls (36 in the loop plus the one after it) throws,
                ' Finally still closes mae. The exception then leaves the handler, so the kou
                ' updates and the redirect are skipped, and calls already made are not undone
                ' here.
                Try
                '''入力項目名
                '''JISY08KF741--繰戻控除を行う事業所の，同意特定の離職をした旨の記載都道府県番号
                '''JISY08KF742--繰戻控除を行う事業所の，同意特定の離職をした旨の記載保険者番号
                '''数値--1  都道府県・保険者番号取得

                For i = 1 To 36
                    ' Passes i in the numeric position, so the same item key JISY08KF741 is
                    ' requested once for each value from 1 to 36 under the same form code.
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7412", Mn.複保F, StHcd組, 887)
                Next
                ' The 742 item is requested once, with 0 in that position instead of a loop index.
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7412", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ' kou is opened only after mae's Finally has closed it, so the two are never open
                ' at the same time in this handler.
                kou.Open()
                Try
                ' Unlike mae, which takes year, prefecture and insurer as arguments, kou receives
                ' them through fields. They are assigned here, before J070411F更1 and then
                ' J070411F更2 run, both with 処理区分 0.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                '処理区分="0" 様式名="7412"
                kou.J070411F更1(0, "7412")       '受払データ更新
                '処理区分="0" 様式名="7412"
                kou.J070411F更2(0, "7412")       '年度末更新
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect with a single argument ends the current response, so for the input
            ' option none of the print, CSV or PDF branches below run.
            Response.Redirect("J070411F画.aspx")
        End If

        ' Both the print and the CSV option run the eight builders first. The non-F handlers have
        ' no such step, and there 処理4 and 処理5 go straight to their own calls.
        If (処理4.Checked = True) Or (処理5.Checked = True) Then

            '印刷データ作成
            pt.Open()
            ' pt receives five page values before the builders run, including gﾈﾝｹﾞﾂ and gdiv,
            ' which the kou step does not receive.
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' An exception from one builder skips the builders after it. It is shown through
            ' JMsgBox and not rethrown, and the handler then returns, so neither the print nor
            ' the CSV branch below runs. Finally closes pt on both paths.
            Try
                '請求書(1)
                pt.J070411FS1(Mn.複保F, "7412")
                '賃金台帳
                pt.J070411FS2(Mn.複保F, "7412")
                '延人員台帳
                pt.J070411FS3(Mn.複保F, "7412")
                '請求額集計表
                pt.J070411FS4(Mn.複保F, "7412")
                '支払予定計算書
                pt.J070411FS5("7412")
                '請求書(2)
                pt.J070411FS6("7412")
                '請求書(3)
                pt.J070411FS7("7412")
                '請求書(4)
                pt.J070411FS8("7412")
            Catch ex As Exception
                ' Exit Sub leaves the whole handler, so the 処理6 PDF branch is skipped as well.
                JMsgBox("準備処理　様式７－４（１－２）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        'CSV処理
        If (処理4.Checked = True) Then
            ' PriSelSet chooses the layout before JPRINT.aspx?P=J opens. Only this print option
            ' then marks the form printed, writes the log entry and refreshes the status, in that
            ' order.
            PriSelSet(ClsCommon.Li.様式７ー４１ー２附表)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－２）附表")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－２）附表", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' Runs only after the pt builders have completed without error. Unlike the print
            ' option, it writes no printed mark, log entry or status refresh.
            CSVFILE_NAME_SET(Mn.複保F, "JY070412F1", "様式７－４（１－２）附表", "実様7-4(1-2)附.csv")
        End If
        If 処理6.Checked = True Then
            ' The path joins a fixed prefix with gﾈﾝﾄﾞ formatted by the "yyyy" pattern, so each
            ' year needs its own file. Every F handler opens this same J0704011F_ file, whatever
            ' its form code.
            Window_Open("PDF/J0704011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Runs the main-form flow for 7412. The input option makes one JIS前07 call and one kou update
    ''' before redirecting to J070411画.aspx. The print and CSV options call PriSelSet or
    ''' CSVFILE_NAME_SET directly, without the pt builders of 様070412F_Click.
    ''' </summary>
    Protected Sub 様070412_Click(sender As Object, e As EventArgs) Handles 様070412.Click
        Prs_処理Ctrl("7412")
        '印刷 
        If (処理2.Checked = True) Then  '入力
            ' Same gLock rule as the F handler: a non-zero value skips the preparation but not the
            ' redirect.
            If gLock = 0 Then   '対象処理年度が新年度でない場合
                '前情報作成
                mae.Open()
                Try
                ' Only the JISY08K7 item is requested, once, with 0 in the numeric position,
                ' instead of the 37 calls made by the F handler.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7412", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' Only J070411更 runs here; the second update step, J070411F更2 in the F handler,
                ' has no counterpart in this handler.
                kou.J070411更(0, "7412")       '受払データ更新
                Finally
                kou.Close()
                End Try
            End If
            ' Redirects to the non-F input screen, and as in the F handler, the rest of the method
            ' does not run after this.
            Response.Redirect("J070411画.aspx")
        End If

        'CSV処理
        If (処理4.Checked = True) Then

            ' PriSelSet is the first step of the print option here, because this handler has no pt
            ' build step.
            PriSelSet(ClsCommon.Li.様式７ー４１ー２)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－２）")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－２）", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' Non-F CSV keys drop the F1 suffix: 7412 gives JY070412, while the 附表 handler uses
            ' JY070412F1.
            CSVFILE_NAME_SET(Mn.複保F, "JY070412", "様式７－４（１－２）", "実様7-4(1-2).csv")
        End If
        If 処理6.Checked = True Then
            ' Opens the J0704011_ PDF shared by all non-F handlers, not the J0704011F_ file the F
            ' handlers open.
            Window_Open("PDF/J0704011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070412F_Click with form code 7413 and the matching layout, CSV key and titles.
    ''' The two handlers must be kept in step when either changes.
    ''' </summary>
    Protected Sub 様070413F_Click(sender As Object, e As EventArgs) Handles 様070413F.Click
        Dim i As Integer = 0
        Prs_処理Ctrl("7413")
        '印刷 
        If 処理2.Checked = True Then  '入力

            If gLock = 0 Then   '対象処理年度が新年度でない場合

                '前情報作成
                mae.Open()
                Try
                '''入力項目名
                '''JISY08KF741--繰戻控除を行う事業所の，同意特定の離職をした旨の記載都道府県番号
                '''JISY08KF742--繰戻控除を行う事業所の，同意特定の離職をした旨の記載保険者番号
                '''数値--1  都道府県・保険者番号取得

                For i = 1 To 36
                    ' Loop bounds and item keys match 様070412F_Click; only the form code argument
                    ' differs.
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7413", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7413", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                '処理区分="0" 様式名="7413"
                kou.J070411F更1(0, "7413")       '受払データ更新
                '処理区分="0" 様式名="7413"
                kou.J070411F更2(0, "7413")       '年度末更新
                Finally
                kou.Close()
                End Try
            End If
            ' The F input screen is shared by every F handler; the form code reaches it only
            ' through the earlier calls, not through the URL.
            Response.Redirect("J070411F画.aspx")
        End If

        ' Builds the same eight outputs as for 7412, each called with "7413".
        If (処理4.Checked = True) Or (処理5.Checked = True) Then

            '印刷データ作成
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '請求書(1)
                pt.J070411FS1(Mn.複保F, "7413")
                '賃金台帳
                pt.J070411FS2(Mn.複保F, "7413")
                '延人員台帳
                pt.J070411FS3(Mn.複保F, "7413")
                '請求額集計表
                pt.J070411FS4(Mn.複保F, "7413")
                '支払予定計算書
                pt.J070411FS5("7413")
                '請求書(2)
                pt.J070411FS6("7413")
                '請求書(3)
                pt.J070411FS7("7413")
                '請求書(4)
                pt.J070411FS8("7413")
            Catch ex As Exception
                ' As in 様070412F_Click, a builder failure shows the message, closes pt and leaves
                ' the handler, skipping the print, CSV and PDF branches.
                JMsgBox("準備処理　様式７－４（１－３）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        'CSV処理
        If (処理4.Checked = True) Then
            ' The Li value, window title and log text all name 7-4(1-3)附表 and must stay in step
            ' with the form code used above.
            PriSelSet(ClsCommon.Li.様式７ー４１ー３附表)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－３）附表")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－３）附表", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' The key is JY0704, then the last two digits of the form code, then F1: 7413 gives
            ' JY070413F1.
            CSVFILE_NAME_SET(Mn.複保F, "JY070413F1", "様式７－４（１－３）附表", "実様7-4(1-3)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070412_Click for form 7413.
    ''' </summary>
    Protected Sub 様070413_Click(sender As Object, e As EventArgs) Handles 様070413.Click
        Prs_処理Ctrl("7413")
        '印刷 
        If (処理2.Checked = True) Then  '入力
            If gLock = 0 Then   '対象処理年度が新年度でない場合
                '前情報作成
                mae.Open()
                Try
                ' A single JISY08K7 request for 7413; the F handler for the same code makes 37
                ' requests.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7413", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7413")       '受払データ更新
                Finally
                kou.Close()
                End Try
            End If
            ' For the input option the handler ends here.
            Response.Redirect("J070411画.aspx")
        End If

        'CSV処理
        If (処理4.Checked = True) Then
            PriSelSet(ClsCommon.Li.様式７ー４１ー３)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－３）")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－３）", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' By the same rule without the F1 suffix, 7413 gives JY070413.
            CSVFILE_NAME_SET(Mn.複保F, "JY070413", "様式７－４（１－３）", "実様7-4(1-3).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070412F_Click for form 7414.
    ''' </summary>
    Protected Sub 様070414F_Click(sender As Object, e As EventArgs) Handles 様070414F.Click
        Dim i As Integer = 0
        Prs_処理Ctrl("7414")
        '印刷 
        If 処理2.Checked = True Then  '入力

            ' gLock is shared page state, so any non-zero value skips this preparation for every
            ' form alike.
            If gLock = 0 Then   '対象処理年度が新年度でない場合

                '前情報作成
                mae.Open()
                Try
                '''入力項目名
                '''JISY08KF741--繰戻控除を行う事業所の，同意特定の離職をした旨の記載都道府県番号
                '''JISY08KF742--繰戻控除を行う事業所の，同意特定の離職をした旨の記載保険者番号
                '''数値--1  都道府県・保険者番号取得

                For i = 1 To 36
                    ' 36 JISY08KF741 requests with "7414", followed by one JISY08KF742 request
                    ' with 0.
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7414", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7414", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                '処理区分="0" 様式名="7414"
                kou.J070411F更1(0, "7414")       '受払データ更新
                '処理区分="0" 様式名="7414"
                kou.J070411F更2(0, "7414")       '年度末更新
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If

        ' The pt build runs for either the print or the CSV option, always with all eight
        ' builders.
        If (処理4.Checked = True) Or (処理5.Checked = True) Then

            '印刷データ作成
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '請求書(1)
                pt.J070411FS1(Mn.複保F, "7414")
                '賃金台帳
                pt.J070411FS2(Mn.複保F, "7414")
                '延人員台帳
                pt.J070411FS3(Mn.複保F, "7414")
                '請求額集計表
                pt.J070411FS4(Mn.複保F, "7414")
                '支払予定計算書
                pt.J070411FS5("7414")
                '請求書(2)
                pt.J070411FS6("7414")
                '請求書(3)
                pt.J070411FS7("7414")
                '請求書(4)
                pt.J070411FS8("7414")
            Catch ex As Exception
                ' A failing builder ends the handler after the message, so the 7414 print, CSV and
                ' PDF branches do not run.
                JMsgBox("準備処理　様式７－４（１－４）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        'CSV処理
        If (処理4.Checked = True) Then
            PriSelSet(ClsCommon.Li.様式７ー４１ー４附表)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－４）附表")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－４）附表", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' 7414 gives the key JY070414F1.
            CSVFILE_NAME_SET(Mn.複保F, "JY070414F1", "様式７－４（１－４）附表", "実様7-4(1-4)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070412_Click for form 7414.
    ''' </summary>
    Protected Sub 様070414_Click(sender As Object, e As EventArgs) Handles 様070414.Click
        Prs_処理Ctrl("7414")
        '印刷 
        If (処理2.Checked = True) Then  '入力
            If gLock = 0 Then   '対象処理年度が新年度でない場合
                '前情報作成
                mae.Open()
                Try
                ' One JISY08K7 request with "7414" and 0 in the numeric position.
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7414", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7414")       '受払データ更新
                Finally
                kou.Close()
                End Try
            End If

            ' Ends the handler for the input option; the print, CSV and PDF branches do not run.
            Response.Redirect("J070411画.aspx")
        End If

        'CSV処理
        If (処理4.Checked = True) Then
            PriSelSet(ClsCommon.Li.様式７ー４１ー４)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－４）")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－４）", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' 7414 gives the non-F key JY070414.
            CSVFILE_NAME_SET(Mn.複保F, "JY070414", "様式７－４（１－４）", "実様7-4(1-4).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070412F_Click for form 7415.
    ''' </summary>
    Protected Sub 様070415F_Click(sender As Object, e As EventArgs) Handles 様070415F.Click
        Dim i As Integer = 0
        Prs_処理Ctrl("7415")
        '印刷 
        If 処理2.Checked = True Then  '入力

            If gLock = 0 Then   '対象処理年度が新年度でない場合

                '前情報作成
                mae.Open()
                Try
                '''入力項目名
                '''JISY08KF741--繰戻控除を行う事業所の，同意特定の離職をした旨の記載都道府県番号
                '''JISY08KF742--繰戻控除を行う事業所の，同意特定の離職をした旨の記載保険者番号
                '''数値--1  都道府県・保険者番号取得

                For i = 1 To 36
                    ' Each of the 36 calls carries "7415"; i supplies the values 1 to 36.
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7415", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7415", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                '処理区分="0" 様式名="7415"
                kou.J070411F更1(0, "7415")       '受払データ更新
                '処理区分="0" 様式名="7415"
                kou.J070411F更2(0, "7415")       '年度末更新
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If

        ' pt is filled with the same five page values as in the other F handlers before the
        ' builders run.
        If (処理4.Checked = True) Or (処理5.Checked = True) Then

            '印刷データ作成
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '請求書(1)
                pt.J070411FS1(Mn.複保F, "7415")
                '賃金台帳
                pt.J070411FS2(Mn.複保F, "7415")
                '延人員台帳
                pt.J070411FS3(Mn.複保F, "7415")
                '請求額集計表
                pt.J070411FS4(Mn.複保F, "7415")
                '支払予定計算書
                pt.J070411FS5("7415")
                '請求書(2)
                pt.J070411FS6("7415")
                '請求書(3)
                pt.J070411FS7("7415")
                '請求書(4)
                pt.J070411FS8("7415")
            Catch ex As Exception
                ' The message title names 7-4(1-5)附表, so the user can tell which form's
                ' preparation failed.
                JMsgBox("準備処理　様式７－４（１－５）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        'CSV処理
        If (処理4.Checked = True) Then
            PriSelSet(ClsCommon.Li.様式７ー４１ー５附表)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－５）附表")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－５）附表", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' 7415 gives the key JY070415F1.
            CSVFILE_NAME_SET(Mn.複保F, "JY070415F1", "様式７－４（１－５）附表", "実様7-4(1-5)附.csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070412_Click for form 7415.
    ''' </summary>
    Protected Sub 様070415_Click(sender As Object, e As EventArgs) Handles 様070415.Click
        Prs_処理Ctrl("7415")
        '印刷 
        If (処理2.Checked = True) Then  '入力
            If gLock = 0 Then   '対象処理年度が新年度でない場合
                '前情報作成
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7415", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' A single update with 処理区分 0; it runs only when gLock is 0 and the mae step did
                ' not throw.
                kou.J070411更(0, "7415")       '受払データ更新
                Finally
                kou.Close()
                End Try
            End If

            ' Redirect ends the handler for the input option.
            Response.Redirect("J070411画.aspx")
        End If

        'CSV処理
        If (処理4.Checked = True) Then
            PriSelSet(ClsCommon.Li.様式７ー４１ー５)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－５）")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－５）", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' 7415 gives the non-F key JY070415.
            CSVFILE_NAME_SET(Mn.複保F, "JY070415", "様式７－４（１－５）", "実様7-4(1-5).csv")
        End If
        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as 様070412F_Click for form 7416.
    ''' </summary>
    Protected Sub 様070416F_Click(sender As Object, e As EventArgs) Handles 様070416F.Click
        Dim i As Integer = 0
        Prs_処理Ctrl("7416")
        '印刷 
        If 処理2.Checked = True Then  '入力

            If gLock = 0 Then   '対象処理年度が新年度でない場合

                '前情報作成
                mae.Open()
                Try
                '''入力項目名
                '''JISY08KF741--繰戻控除を行う事業所の，同意特定の離職をした旨の記載都道府県番号
                '''JISY08KF742--繰戻控除を行う事業所の，同意特定の離職をした旨の記載保険者番号
                '''数値--1  都道府県・保険者番号取得

                For i = 1 To 36
                    ' 36 JISY08KF741 requests with "7416", the same loop as in the other F
                    ' handlers.
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7416", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7416", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                '処理区分="0" 様式名="7416"
                kou.J070411F更1(0, "7416")       '受払データ更新
                '処理区分="0" 様式名="7416"
                kou.J070411F更2(0, "7416")       '年度末更新
                Finally
                kou.Close()
                End Try
            End If
            ' Shared F input screen; nothing after this runs for the input option.
            Response.Redirect("J070411F画.aspx")
        End If

        ' The eight builders receive "7416"; the first four also take Mn.複保F.
        If (処理4.Checked = True) Or (処理5.Checked = True) Then

            '印刷データ作成
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                '請求書(1)
                pt.J070411FS1(Mn.複保F, "7416")
                '賃金台帳
                pt.J070411FS2(Mn.複保F, "7416")
                '延人員台帳
                pt.J070411FS3(Mn.複保F, "7416")
                '請求額集計表
                pt.J070411FS4(Mn.複保F, "7416")
                '支払予定計算書
                pt.J070411FS5("7416")
                '請求書(2)
                pt.J070411FS6("7416")
                '請求書(3)
                pt.J070411FS7("7416")
                '請求書(4)
                pt.J070411FS8("7416")
            Catch ex As Exception
                ' Exit Sub here skips the print, CSV and PDF branches for 7416.
                JMsgBox("準備処理　様式７－４（１－６）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        'CSV処理
        If (処理4.Checked = True) Then
            ' The layout, window title and log text name 7-4(1-6)附表, matching the form code 7416.
            PriSelSet(ClsCommon.Li.様式７ー４１ー６附表)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－６）附表")

            '印刷済にする
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            'ログ
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－６）附表", "")

            '状況設定
            Prs_状況Set()
        End If
        If (処理5.Checked = True) Then
            ' 7416 gives the key JY070416F1.
            CSVFILE_NAME_SET(Mn.複保F, "JY070416F1", "様式７－４（１－６）附表", "実様7-4(1-6)附.csv")
        End If
        If 処理6.Checked = True Then
            ' Opens the same year-named J0704011F_ PDF as every other F handler.
            Window_Open("PDF/J0704011F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

#End Region

End Class
