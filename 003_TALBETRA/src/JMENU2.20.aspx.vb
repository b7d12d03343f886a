' Handles the clicks on a menu page of form buttons and navigation buttons. Each form button runs
' Prs_処理Ctrl, then checks the 処理 options in turn: 集計 (only 様0100), update, print, CSV and formula
' PDF. The update path opens mae, runs JIS前 with the form's key and closes mae. It then copies the
' year, prefecture and insurer numbers onto kou, calls that form's update method and redirects to
' the form's own page. Printing calls PriSelSet, opens JPRINT.aspx, builds the report with
' jan.JS印, logs the action and calls Prs_状況Set. Navigation buttons write pm to Session("Param")
' before redirecting.
Imports System.Web.UI.WebControls

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Every form handler calls Prs_処理Ctrl first and then tests each 処理 option in its own If, so
    ''' the blocks run in the order written when more than one option applies. 様10 is the only form
    ''' button that passes 1 and EdHcd市 as the last two arguments to JIS前 and JS印; the others pass
    ''' StHcd組 and 887, or 1 and 887.
    ''' </summary>
    Protected Sub 様10_Click(sender As Object, e As EventArgs) Handles 様10.Click

        Prs_処理Ctrl()

        '    '処理選択（更新）   
        If 処理2.Checked = True Then

            ' A non-zero gLock skips only the conversion and the update; the redirect after this
            ' If still runs, so the user reaches the form's page without fresh data being written.
            If gLock = 0 Then
                '    'データ変換処理(前)
                mae.Open()
                ' Try/Finally makes mae.Close run even when JIS前 throws, so mae is not left open
                ' while the exception propagates.
                Try
                mae.JIS前("JISY11", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, EdHcd市)
                Finally
                mae.Close()
                End Try
                ''データベース更新
                kou.Open()
                Try
                ' kou gets the year, prefecture and insurer numbers through properties, not
                ' arguments, so they are set before J10更, which is passed only 0.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J10更(0)
                Finally
                kou.Close()
                End Try
            End If

            '            '画面表示
            Response.Redirect("J10画.aspx")
        End If

        '処理選択(印刷）
        If 処理4.Checked = True Then
            ' Each form button passes its own number to PriSelSet (183 here). The print window is
            ' then requested and JS印 builds the report in the same postback.
            PriSelSet(183)

            Window_Open("JPRINT.aspx?P=J", "様式１０")

            ''帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, EdHcd市)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１０", "")

            ' Prs_状況Set runs after the report and the log entry, so it follows the work it reports
            ' on; the print path does not redirect, so the CSV and PDF checks still run.
            Prs_状況Set()
        End If

        '    'csv出力
        If 処理5.Checked = True Then
            ' CSVFILE_NAME_SET receives Mn.複保F, a per-form key, the form title and the file name
            ' to offer. This block neither converts nor updates data.
            CSVFILE_NAME_SET(Mn.複保F, "JY10", "様式１０", "実様10.csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            ' The path is a per-form prefix plus the four-digit year from gﾈﾝﾄﾞ.ToString("yyyy").
            ' The prefix is J100000_ here, followed by the year and .pdf, so every year needs its
            ' own file under PDF/.
            Window_Open("PDF/J100000_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様1101 follows 様10, but with key JISY12, the range StHcd組 to 887, update J11更, page J11画.aspx
    ''' and print number 184.
    ''' </summary>
    Protected Sub 様1101_Click(sender As Object, e As EventArgs) Handles 様1101.Click

        Prs_処理Ctrl()

        '    '処理選択（更新）   
        If 処理2.Checked = True Then

            If gLock = 0 Then
                '    'データ変換処理(前)
                mae.Open()
                Try
                ' The fifth argument here is 0. 様1102 calls JIS前 with the same key JISY12 and the
                ' same range but passes 1, and that argument is the only difference between the
                ' two conversions.
                mae.JIS前("JISY12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ''データベース更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J11更(0)
                Finally
                kou.Close()
                End Try
            End If

            '            '画面表示
            Response.Redirect("J11画.aspx")
        End If

        '            '処理選択(印刷）
        If 処理4.Checked = True Then
            PriSelSet(184)

            Window_Open("JPRINT.aspx?P=J", "様式１１（１）")

            ''帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１１（１）", "")

            Prs_状況Set()

        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY1101", "様式１１（１）", "実様11(1).csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            Window_Open("PDF/J110000_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様1102 repeats 様1101 except for the fifth JIS前 argument, the update J112更, the page
    ''' J112画.aspx, print number 237 and its own CSV and PDF names.
    ''' </summary>
    Protected Sub 様1102_Click(sender As Object, e As EventArgs) Handles 様1102.Click

        Prs_処理Ctrl()

        '    'データ変換処理(前)
        '    '処理選択（更新）   
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY12", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ''データベース更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J112更(0)
                Finally
                kou.Close()
                End Try
            End If

            ' Response.Redirect with a single argument ends the response, so when the update
            ' option is checked the print, CSV and PDF blocks below do not run in that click.
            Response.Redirect("J112画.aspx")
        End If

        '            '処理選択(印刷）
        If 処理4.Checked = True Then
            PriSelSet(237)

            Window_Open("JPRINT.aspx?P=J", "様式１１（２）")
            ''帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１１（２）", "")

            Prs_状況Set()
        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY1102", "様式１１（２）", "実様11(2).csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            Window_Open("PDF/J112000_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様21 follows the same pattern with key JISY21, update J21更, page J21画.aspx and print number
    ''' 185.
    ''' </summary>
    Protected Sub 様21_Click(sender As Object, e As EventArgs) Handles 様21.Click

        Prs_処理Ctrl()

        '    'データ変換処理(前)
        '    '処理選択（更新）   
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISY21", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ''データベース更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J21更(0)
                Finally
                kou.Close()
                End Try
            End If

            '            '画面表示
            Response.Redirect("J21画.aspx")
        End If

        '            '処理選択(印刷）
        If 処理4.Checked = True Then
            PriSelSet(185)

            Window_Open("JPRINT.aspx?P=J", "様式２１")

            ''帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式２１", "")

            Prs_状況Set()
        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY21", "様式２１", "実様21.csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            Window_Open("PDF/J210000_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 様0100 is the only button with a 集計 path (処理1). It is also the only one whose update call,
    ''' redirect target and PDF choice depend on the range that gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ falls in.
    ''' </summary>
    Protected Sub 様0100_Click(sender As Object, e As EventArgs) Handles 様0100.Click
        Prs_処理Ctrl()

        '    '処理選択（集計）
        If 処理1.Checked = True Then
            ' 集計 is not gated by gLock. It runs the conversion, then ten.J01転2, then kou.J01更2,
            ' then jan.JS画, in that order.
            mae.Open()
            Try
            mae.JIS前("JISY01", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
            Finally
            mae.Close()
            End Try
            ten.Open()
            ten.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ten.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ten.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' J01転2 here and J01更2 below receive Mn.複保F. The update path further down passes 0
            ' instead.
            ten.J01転2(Mn.複保F)
            ten.Close()
            ''データベース更新
            kou.Open()
            Try
            kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kou.J01更2(Mn.複保F)
            Finally
            kou.Close()
            End Try
            ''集計処理
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
            ' The log entry is written before Prs_有無Set, Prs_状況Set and the message, so it is
            ' recorded even if one of those later calls throws.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "データ集計処理　様式１", "")

            Prs_有無Set()
            Prs_状況Set()
            ' This path does not redirect, so if the update option is also checked, execution
            ' carries on into it after the message is queued.
            JMsgBox("様式第１", "データ集計処理が終了しました。")
        End If

        '            '処理選択（更新）   
        If 処理2.Checked = True Then

            If gLock = 0 Then
                '    'データ変換処理(前)
                mae.Open()
                Try
                ' The conversion for the update spans 1 to 887, which covers both ranges tested
                ' below; the 集計 conversion above passed only StHcd組 to 887.
                mae.JIS前("JISY01", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, 1, 887)
                Finally
                mae.Close()
                End Try
                'データベース更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' VB's And evaluates both comparisons. The two range tests are separate Ifs, so a
                ' number inside both ranges would get J01更1 and then J01更2, and a number in
                ' neither range gets no update. For example, a value of 887 reaches J01更2 whenever
                ' StHcd組 is at most 887.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    kou.J01更1(0)
                End If

                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    kou.J01更2(0)
                End If

                Finally
                kou.Close()
                End Try
            End If

            ''画面表示
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                ' Because the redirect ends the response, a number in both ranges only reaches
                ' J01画1.aspx. A number in neither range gets no redirect, and the print, CSV and
                ' PDF checks then run.
                Response.Redirect("J01画1.aspx")
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Response.Redirect("J01画2.aspx")
            End If
        End If

        '    '処理選択(印刷）
        If 処理4.Checked = True Then
            ' Printing for 様1 spans 1 to 887 whatever the insurer number, unlike the update, which
            ' is split by range.
            PriSelSet(186)
            Window_Open("JPRINT.aspx?P=J", "様式１")

            ''帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１", "")

            Prs_状況Set()
        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY01", "様式１", "実様1.csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            ' The suffix S or K is chosen by the same two range tests, so a number in both ranges
            ' opens both PDFs and a number in neither range opens none.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                Window_Open("PDF/J010000S_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
            End If
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Window_Open("PDF/J010000K_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
            End If
        End If

    End Sub

    ''' <summary>
    ''' 様0102 uses key JISY012, update J0102更, page J0102画.aspx and print number 187, all over
    ''' StHcd組 to 887.
    ''' </summary>
    Protected Sub 様0102_Click(sender As Object, e As EventArgs) Handles 様0102.Click
        Prs_処理Ctrl()
        '    '処理選択（更新）   
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '    'データ変換処理(前)
                mae.Open()
                Try
                mae.JIS前("JISY012", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ''データベース更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J0102更(0)
                Finally
                kou.Close()
                End Try
            End If

            '            '画面表示
            Response.Redirect("J0102画.aspx")
        End If


        '            '処理選択(印刷）
        If 処理4.Checked = True Then
            PriSelSet(187)

            Window_Open("JPRINT.aspx?P=J", "様式１－２")

            ''帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式１－２", "")

            Prs_状況Set()
        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JY0102", "様式１－２", "実様1-2.csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then

            Window_Open("PDF/J010200_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 交0404 uses key JISK04, update JK44更, page JK44画.aspx and print number 188.
    ''' </summary>
    Protected Sub 交0404_Click(sender As Object, e As EventArgs) Handles 交0404.Click
        Prs_処理Ctrl()
        '    '処理選択（更新）   
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前("JISK04", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JK44更(0)
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("JK44画.aspx")
        End If

        '    '処理選択(印刷）
        If 処理4.Checked = True Then
            PriSelSet(188)

            Window_Open("JPRINT.aspx?P=J", "交付４－４")

            '帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　交付４－４", "")
            Prs_状況Set()
        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JK0404", "交付４－４", "実交4-4.csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            Window_Open("PDF/JK40400_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 交0404B uses key JISK04B, update JK44B更, page JK44B画.aspx and print number 189.
    ''' </summary>
    Protected Sub 交0404B_Click(sender As Object, e As EventArgs) Handles 交0404B.Click

        Prs_処理Ctrl()
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '    'データ変換処理(前)
                mae.Open()
                Try
                mae.JIS前("JISK04B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ''データベース更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JK44B更(0)
                Finally
                kou.Close()
                End Try
            End If

            '            '画面表示
            Response.Redirect("JK44B画.aspx")
        End If

        '            '処理選択(印刷）
        If 処理4.Checked = True Then
            PriSelSet(189)

            Window_Open("JPRINT.aspx?P=J", "交付４－４別紙")

            ''帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　交付４－４別紙", "")

            Prs_状況Set()
        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JK0404B", "交付４別紙", "実交4-4別.csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            Window_Open("PDF/JK40400B_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 交0405 converts with key JISK042, while its update JK45更, page JK45画.aspx and file names
    ''' carry 45 or 0405.
    ''' </summary>
    Protected Sub 交0405_Click(sender As Object, e As EventArgs) Handles 交0405.Click

        Prs_処理Ctrl()
        '    '処理選択（更新）   
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '    'データ変換処理(前)
                mae.Open()
                Try
                mae.JIS前("JISK042", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ''データベース更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JK45更(0)
                Finally
                kou.Close()
                End Try
            End If

            '            '画面表示
            Response.Redirect("JK45画.aspx")
        End If

        '            '処理選択(印刷）
        If 処理4.Checked = True Then
            PriSelSet(190)

            Window_Open("JPRINT.aspx?P=J", "交付４－５")

            '帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　交付４－５", "")

            Prs_状況Set()
        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JK0405", "交付４－５", "実交4-5.csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            Window_Open("PDF/JK40500_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' 交0405B converts with key JISK042B and uses update JK45B更, page JK45B画.aspx and print number
    ''' 191.
    ''' </summary>
    Protected Sub 交0405B_Click(sender As Object, e As EventArgs) Handles 交0405B.Click
        Prs_処理Ctrl()
        '    '処理選択（更新）   
        If 処理2.Checked = True Then
            If gLock = 0 Then
                '    'データ変換処理(前)
                mae.Open()
                Try
                mae.JIS前("JISK042B", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                ''データベース更新
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.JK45B更(0)
                Finally
                kou.Close()
                End Try
            End If

            '            '画面表示
            Response.Redirect("JK45B画.aspx")
        End If

        '            '処理選択(印刷）
        If 処理4.Checked = True Then
            PriSelSet(191)

            Window_Open("JPRINT.aspx?P=J", "交付４－５別紙")
            '帳票作成
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            'ログ出力
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　交付４－５別紙", "")

            Prs_状況Set()

        End If

        '    'csv出力
        If 処理5.Checked = True Then
            CSVFILE_NAME_SET(Mn.複保F, "JK0405B", "交付４－５別紙", "実交4-5別.csv")
        End If

        '    '計算式表記
        If 処理6.Checked = True Then
            Window_Open("PDF/JK40500B_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' The help file name also carries the four-digit year of gﾈﾝﾄﾞ, so each year needs its own
    ''' HELP_KJ1_ PDF.
    ''' </summary>
    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click
        Window_Open("PDF/HELP_KJ1_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "ヘルプ")
    End Sub

    ''' <summary>
    ''' pm.gmenu is set to this page and gmenu1 to gmenu3 are cleared, then pm is stored in
    ''' Session("Param"). The session write has to come before Response.Redirect, because the
    ''' redirect ends the response.
    ''' </summary>
    Protected Sub データ入出力_Click(sender As Object, e As EventArgs) Handles データ入出力.Click
        Prs_処理Ctrl()
        pm.gmenu = "JMENU2.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("JFDMENU1.aspx")
    End Sub

    Protected Sub 転記元確認_Click(sender As Object, e As EventArgs) Handles 転記元確認.Click
        JMsgBox("転記元確認", "まだ動作しません。")
    End Sub

    Protected Sub 集計チェック_Click(sender As Object, e As EventArgs) Handles 集計チェック.Click
        JMsgBox("集計チェック", "まだ動作しません。")
    End Sub

    ''' <summary>
    ''' Unlike the navigation buttons, this one and ヘルプ skip Prs_処理Ctrl and only open a window; the
    ''' page itself stays in place.
    ''' </summary>
    Protected Sub 進行状況確認_Click(sender As Object, e As EventArgs) Handles 進行状況確認.Click
        Window_Open("進行状況J.aspx", "印刷画面")
    End Sub

    ''' <summary>
    ''' Same sequence as データ入出力: reset pm's menu fields, store pm in Session("Param"), then leave
    ''' for 附表設定J.aspx.
    ''' </summary>
    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click
        Prs_処理Ctrl()
        pm.gmenu = "JMENU2.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        Response.Redirect("附表設定J.aspx")
    End Sub

    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click
        Prs_処理Ctrl()
        pm.gmenu = "JMENU2.aspx"
        pm.gmenu1 = ""
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' Besides pm, this button also sets Mn.再設F to 1 and stores Mn under Session("JMENU2"), so
        ' two session entries are written before the redirect ends the response.
        Mn.再設F = 1
        Session("JMENU2") = Mn
        Response.Redirect("複数選択.aspx")
    End Sub

End Class
