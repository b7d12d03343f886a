' Handles a menu page of report buttons, where the checked option among 処理2 to 処理5 decides what a
' button click does. With 処理2, a prefecture button first requires g状況f(2) and g状況f(3) to be
' non-zero, then logs and redirects to JSUMM.aspx with a report number from 1 to 6. With 処理3 it
' stores pm in Session("Param") with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ set to 0, 999 or 888 and redirects to a screen
' page. With 処理4 it stores the same parameter, calls PriSelSet with a number from 1 to 21 that is
' unique to the button, opens JPRINT.aspx and writes two logs. With 処理5 it opens a PDF named by
' report and year. Every click handler calls Prs_処理Ctrl before acting unless the 処理2 guard returns
' first, and the 市 and 組 buttons and 別0402 to 別0406 lack some branches, so those options do
' nothing on them beyond that call.
Imports System.Web.UI

Partial Public Class JMENU3
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' When 処理4 changes state, Prs_ボタンCtrl runs on the postback that reports the change, and the
    ''' 処理5 handler below does the same, so both options share one refresh path.
    ''' </summary>
    Protected Sub 処理4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理4.CheckedChanged
        Prs_ボタンCtrl()
    End Sub
    Protected Sub 処理5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 処理5.CheckedChanged
        Prs_ボタンCtrl()
    End Sub


    '============================================================
    '=== 39b(1)
    '============================================================
    Protected Sub 年B県_Click(sender As Object, e As EventArgs) Handles 年B県.Click

        ' Aggregation is refused unless both prerequisite flags are non-zero. The check runs
        ' before Prs_処理Ctrl, so a refused click returns without it. g状況f(3) is examined only after
        ' g状況f(2) passes, so with both flags at zero only the 保険者処理 message appears.
        If 処理2.Checked Then
            If g状況f(2) = 0 Then JMsgBox("確認", "保険者処理が完了していません。") : Return
            If g状況f(3) = 0 Then JMsgBox("確認", "様式第１のチェック処理が完了していません。") : Return
        End If


        'ボタン使用不可
        Prs_処理Ctrl()

        ' Aggregation path. It is tested again after Prs_処理Ctrl rather than merged with the guard
        ' above, so the guard can return before Prs_処理Ctrl while the work itself runs after it.
        If 処理2.Checked Then
            Try
                Dim wURL As String = ""
                wURL &= "JSUMM.aspx?P=JH"
                ' The number after the comma is what separates the six aggregation buttons in the
                ' URL. This one gives JSUMM.aspx?P=JH,1, and the C(1), C(2), C(3), C別表 and 別紙４
                ' buttons append 2 to 6.
                wURL &= "," & "1"

                '集計ログ
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　年報Ｂ（１）", "")

                ' The log call and Prs_状況Set come before the redirect because
                ' Response.Redirect(url) ends the response by throwing, so nothing placed after it
                ' in this Try would run.
                Prs_状況Set()

                Response.Redirect(wURL)

            Catch ex As System.Threading.ThreadAbortException
                ' Rethrown so that the abort raised by Response.Redirect is not caught by the
                ' general handler below and shown as an error.
                Throw
            Catch ex As Exception
                ' Any other failure, such as one from Log_Put or Prs_状況Set, is shown to the user.
                ' Execution then continues to the 処理3 to 処理5 checks below, and each of those acts
                ' only if its own option is checked.
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If

        ' Screen path. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is set to 0 on the 都道府県計 buttons, 999 on the 市町村計 buttons and
        ' 888 on the 組合計 buttons, matching the scope labels each button writes in its print log.
        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            ' pm has to be in Session before the redirect, because the redirect ends this request
            ' and nothing after it runs.
            Session("Param") = pm


            Response.Redirect("JBB0画.aspx")

        End If


        ' Print path. No redirect happens here, so control goes on to the 処理5 check after the
        ' print window and logs.
        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            ' Session is updated before PriSelSet and Window_Open, so the parameter for this click
            ' is already stored when they run.
            Session("Param") = pm

            ' The PriSelSet argument is unique per button. It runs in groups of three (県, 市, 組)
            ' for 年報B, C(1), C(2), C(3) and C別表, giving 1 to 15, then 16 to 21 for 別紙４（１）～（６）. The
            ' JPRINT.aspx?P=JH URL opened next is the same for every button.
            PriSelSet(1)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｂ（１）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            ' Only the scope label and the report text change between handlers. The other Log_Put
            ' arguments, gﾈﾝﾄﾞ passed twice included, are the same everywhere.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　年報Ｂ（１）", "")

            ' Prs_状況Set follows the log calls on both the aggregation and print paths, but it is
            ' never called on the screen or PDF paths.
            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' gﾈﾝﾄﾞ is formatted with the date pattern yyyy, so the file name is JBB0001_ followed
            ' by its four-digit year and .pdf. Only the prefecture buttons and the 別紙４ buttons
            ' have this option.
            Window_Open("PDF/JBB0001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Municipality-total variant of 年報Ｂ（１）. It has no 処理2 guard, no aggregation and no PDF branch,
    ''' so with those options checked a click only runs Prs_処理Ctrl.
    ''' </summary>
    Protected Sub 年B市_Click(sender As Object, e As EventArgs) Handles 年B市.Click

        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            ' 999 is stored here and again under 処理4, so both paths hand the same scope value
            ' onward.
            Session("Param") = pm


            Response.Redirect("JBB0画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm

            ' 2 is the 市町村計 slot of the 年報Ｂ（１） group. The window title and the report text in the
            ' log match the prefecture button; only the scope label differs.
            PriSelSet(2)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｂ（１）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　年報Ｂ（１）", "")

            Prs_状況Set()

        End If

    End Sub

    ''' <summary>
    ''' Union-total variant with the same shape as 年B市_Click. It differs only in the value 888,
    ''' PriSelSet(3) and the 組合計 log label.
    ''' </summary>
    Protected Sub 年B組_Click(sender As Object, e As EventArgs) Handles 年B組.Click


        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm


            Response.Redirect("JBB0画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm

            PriSelSet(3)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｂ（１）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "組合計", "実績報告", "印刷処理　年報Ｂ（１）", "")

            Prs_状況Set()

        End If

    End Sub

    '============================================================
    '=== 39c(1)
    '============================================================
    Protected Sub 年C1県_Click(sender As Object, e As EventArgs) Handles 年C1県.Click

        ' Same prerequisite guard as 年B県_Click, again placed before Prs_処理Ctrl.
        If 処理2.Checked Then
            If g状況f(2) = 0 Then JMsgBox("確認", "保険者処理が完了していません。") : Return
            If g状況f(3) = 0 Then JMsgBox("確認", "様式第１のチェック処理が完了していません。") : Return
        End If


        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理2.Checked Then
            Try
                Dim wURL As String = ""
                wURL &= "JSUMM.aspx?P=JH"
                ' Report number 2 gives JSUMM.aspx?P=JH,2 for 年報Ｃ（１）.
                wURL &= "," & "2"

                '集計ログ
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　年報Ｃ（１）", "")

                Prs_状況Set()

                Response.Redirect(wURL)

            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If


        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm


            ' The three C(1) buttons share JBC11画.aspx and differ only in the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ value
            ' they store first.
            Response.Redirect("JBC11画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 4 starts the C(1) group of three, continuing after 年報Ｂ's 1 to 3.
            PriSelSet(4)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（１）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　年報Ｃ（１）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The JBC000 prefix is shared by C(1), C(2) and C(3). Their PDF names differ by the
            ' last digit before the underscore, then the year.
            Window_Open("PDF/JBC0001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' There is no aggregation or PDF branch here. 処理3 and 処理4 store 999, and printing uses
    ''' PriSelSet(5).
    ''' </summary>
    Protected Sub 年C1市_Click(sender As Object, e As EventArgs) Handles 年C1市.Click

        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm


            Response.Redirect("JBC11画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm

            PriSelSet(5)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（１）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　年報Ｃ（１）", "")

            Prs_状況Set()

        End If

    End Sub

    ''' <summary>
    ''' Stores 888 and uses PriSelSet(6) for the 組合計 scope of C(1).
    ''' </summary>
    Protected Sub 年C1組_Click(sender As Object, e As EventArgs) Handles 年C1組.Click


        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm


            Response.Redirect("JBC11画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm

            PriSelSet(6)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（１）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "組合計", "実績報告", "印刷処理　年報Ｃ（１）", "")

            Prs_状況Set()

        End If

    End Sub

    '============================================================
    '=== 39c(2)
    '============================================================
    Protected Sub 年C2県_Click(sender As Object, e As EventArgs) Handles 年C2県.Click

        ' The guard must stay ahead of Prs_処理Ctrl here too, or a refused click would still run it.
        If 処理2.Checked Then
            If g状況f(2) = 0 Then JMsgBox("確認", "保険者処理が完了していません。") : Return
            If g状況f(3) = 0 Then JMsgBox("確認", "様式第１のチェック処理が完了していません。") : Return
        End If


        'ボタン使用不可
        Prs_処理Ctrl()


        If 処理2.Checked Then
            Try
                Dim wURL As String = ""
                wURL &= "JSUMM.aspx?P=JH"
                ' Report number 3 gives JSUMM.aspx?P=JH,3 for 年報Ｃ（２）.
                wURL &= "," & "3"

                '集計ログ
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　年報Ｃ（２）", "")

                Prs_状況Set()

                Response.Redirect(wURL)

            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If


        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm


            ' JBC12画.aspx is shared by all three C(2) buttons.
            Response.Redirect("JBC12画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 7 to 9 are the C(2) group, so the prefecture button takes the first of the three.
            PriSelSet(7)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（２）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　年報Ｃ（２）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The file name is JBC0002_ plus the four-digit year of gﾈﾝﾄﾞ.
            Window_Open("PDF/JBC0002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If


    End Sub

    ''' <summary>
    ''' Municipality variant for C(2), with no 処理2 or 処理5 branch.
    ''' </summary>
    Protected Sub 年C2市_Click(sender As Object, e As EventArgs) Handles 年C2市.Click

        'ボタン使用不可
        Prs_処理Ctrl()


        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm


            Response.Redirect("JBC12画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm

            ' 8 is the 市町村計 slot of C(2).
            PriSelSet(8)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（２）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　年報Ｃ（２）", "")

            Prs_状況Set()

        End If

    End Sub

    ''' <summary>
    ''' Union variant for C(2). It stores 888 on both of its paths.
    ''' </summary>
    Protected Sub 年C2組_Click(sender As Object, e As EventArgs) Handles 年C2組.Click


        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm


            Response.Redirect("JBC12画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm

            ' 9 closes the C(2) group.
            PriSelSet(9)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（２）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "組合計", "実績報告", "印刷処理　年報Ｃ（２）", "")

            Prs_状況Set()

        End If

    End Sub

    '============================================================
    '=== 39c(3)
    '============================================================
    Protected Sub 年C3県_Click(sender As Object, e As EventArgs) Handles 年C3県.Click

        ' Same two-flag guard, so C(3) aggregation also waits for both prerequisite steps.
        If 処理2.Checked Then
            If g状況f(2) = 0 Then JMsgBox("確認", "保険者処理が完了していません。") : Return
            If g状況f(3) = 0 Then JMsgBox("確認", "様式第１のチェック処理が完了していません。") : Return
        End If


        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理2.Checked Then
            Try
                Dim wURL As String = ""
                wURL &= "JSUMM.aspx?P=JH"
                ' Report number 4 gives JSUMM.aspx?P=JH,4 for 年報Ｃ（３）.
                wURL &= "," & "4"

                '集計ログ
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　年報Ｃ（３）", "")

                Prs_状況Set()

                Response.Redirect(wURL)

            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If


        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm


            ' JBC13画.aspx serves all three C(3) scopes.
            Response.Redirect("JBC13画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 10 to 12 are the C(3) group.
            PriSelSet(10)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（３）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　年報Ｃ（３）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The file name is JBC0003_ plus the year.
            Window_Open("PDF/JBC0003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If


    End Sub

    ''' <summary>
    ''' Municipality variant for C(3), storing 999 and printing with PriSelSet(11).
    ''' </summary>
    Protected Sub 年C3市_Click(sender As Object, e As EventArgs) Handles 年C3市.Click

        'ボタン使用不可
        Prs_処理Ctrl()


        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm


            Response.Redirect("JBC13画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm

            PriSelSet(11)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（３）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　年報Ｃ（３）", "")

            Prs_状況Set()

        End If

    End Sub

    ''' <summary>
    ''' Union variant for C(3), storing 888 and printing with PriSelSet(12).
    ''' </summary>
    Protected Sub 年C3組_Click(sender As Object, e As EventArgs) Handles 年C3組.Click


        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm


            Response.Redirect("JBC13画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm

            PriSelSet(12)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ（３）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "組合計", "実績報告", "印刷処理　年報Ｃ（３）", "")

            Prs_状況Set()

        End If

    End Sub

    '============================================================
    '=== 39c別表
    '============================================================
    Protected Sub 年CB県_Click(sender As Object, e As EventArgs) Handles 年CB県.Click

        ' Guard for the C別表 aggregation, identical to the others.
        If 処理2.Checked Then
            If g状況f(2) = 0 Then JMsgBox("確認", "保険者処理が完了していません。") : Return
            If g状況f(3) = 0 Then JMsgBox("確認", "様式第１のチェック処理が完了していません。") : Return
        End If


        'ボタン使用不可
        Prs_処理Ctrl()


        If 処理2.Checked Then
            Try
                Dim wURL As String = ""
                wURL &= "JSUMM.aspx?P=JH"
                ' Report number 5 gives JSUMM.aspx?P=JH,5 for 年報Ｃ別表.
                wURL &= "," & "5"

                '集計ログ
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　年報Ｃ別表", "")

                Prs_状況Set()

                Response.Redirect(wURL)

            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If

        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm


            ' JBC2画.aspx is shared by the three C別表 buttons.
            Response.Redirect("JBC2画.aspx")

        End If

        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 13 to 15 are the C別表 group, the last of the three-button groups.
            PriSelSet(13)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ別表")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　年報Ｃ別表", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The PDF prefix here is JBC0000B_, unlike the numbered C(1) to C(3) prefixes.
            Window_Open("PDF/JBC0000B_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Municipality variant for C別表, with printing through PriSelSet(14).
    ''' </summary>
    Protected Sub 年CB市_Click(sender As Object, e As EventArgs) Handles 年CB市.Click
        'ボタン使用不可
        Prs_処理Ctrl()


        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm


            Response.Redirect("JBC2画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999
            Session("Param") = pm

            PriSelSet(14)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ別表")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "市町村計", "実績報告", "印刷処理　年報Ｃ別表", "")

            Prs_状況Set()

        End If
    End Sub

    ''' <summary>
    ''' Union variant for C別表, with printing through PriSelSet(15).
    ''' </summary>
    Protected Sub 年CB組_Click(sender As Object, e As EventArgs) Handles 年CB組.Click
        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理3.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm


            Response.Redirect("JBC2画.aspx")

        End If


        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 888
            Session("Param") = pm

            PriSelSet(15)

            Window_Open("JPRINT.aspx?P=JH", "年報Ｃ別表")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "組合計", "実績報告", "印刷処理　年報Ｃ別表", "")

            Prs_状況Set()

        End If
    End Sub



    '============================================================
    '=== 別紙４（１）～（６）
    '============================================================
    Protected Sub 別0401_Click(sender As Object, e As EventArgs) Handles 別0401.Click

        ' Only this 別紙４ button carries the guard, because only it has an aggregation branch.
        If 処理2.Checked Then
            If g状況f(2) = 0 Then JMsgBox("確認", "保険者処理が完了していません。") : Return
            If g状況f(3) = 0 Then JMsgBox("確認", "様式第１のチェック処理が完了していません。") : Return
        End If


        'ボタン使用不可
        Prs_処理Ctrl()


        If 処理2.Checked Then
            Try
                Dim wURL As String = ""
                wURL &= "JSUMM.aspx?P=JH"
                ' Report number 6 is the single aggregation for the whole 別紙４ group. Its log text
                ' names a range of sheets, while 別0402 to 別0406 have no aggregation of their own.
                wURL &= "," & "6"

                '集計ログ
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "集計処理　別紙４（１～１７）", "")

                Prs_状況Set()

                ' As above, a successful redirect ends the request here, so the print and PDF
                ' checks below run only if an error was caught.
                Response.Redirect(wURL)

            Catch ex As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                JMsgBox("集計処理", ex.Message)
            Finally
            End Try
        End If


        ' 別紙４ buttons have no screen-page branch, so 処理3 does nothing on them, and 処理4 always
        ' stores 0 as on the other prefecture buttons.
        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 16 to 21 map in order to 別紙４（１）～（６）, and the window title changes to match.
            PriSelSet(16)

            Window_Open("JPRINT.aspx?P=JH", "別紙４（１）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（１）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' Each 別紙４ button opens its own PDF, from JB40001_ on this button to JB40006_ on
            ' 別0406, each followed by the year.
            Window_Open("PDF/JB40001_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If


    End Sub

    ''' <summary>
    ''' Print and PDF only. There is no guard, since this handler has no 処理2 branch.
    ''' </summary>
    Protected Sub 別0402_Click(sender As Object, e As EventArgs) Handles 別0402.Click

        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 17 is 別紙４（２）.
            PriSelSet(17)

            Window_Open("JPRINT.aspx?P=JH", "別紙４（２）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（２）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The file name is JB40002_ plus the year.
            Window_Open("PDF/JB40002_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If


    End Sub

    ''' <summary>
    ''' Same shape as 別0402_Click, for sheet (3).
    ''' </summary>
    Protected Sub 別0403_Click(sender As Object, e As EventArgs) Handles 別0403.Click

        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 18 is 別紙４（３）.
            PriSelSet(18)

            Window_Open("JPRINT.aspx?P=JH", "別紙４（３）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（３）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            Window_Open("PDF/JB40003_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same shape as 別0402_Click, for sheet (4).
    ''' </summary>
    Protected Sub 別0404_Click(sender As Object, e As EventArgs) Handles 別0404.Click

        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 19 is 別紙４（４）.
            PriSelSet(19)

            Window_Open("JPRINT.aspx?P=JH", "別紙４（４）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（４）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            Window_Open("PDF/JB40004_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same shape as 別0402_Click, for sheet (5).
    ''' </summary>
    Protected Sub 別0405_Click(sender As Object, e As EventArgs) Handles 別0405.Click

        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 20 is 別紙４（５）.
            PriSelSet(20)

            Window_Open("JPRINT.aspx?P=JH", "別紙４（５）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（５）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            Window_Open("PDF/JB40005_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If


    End Sub

    ''' <summary>
    ''' Same shape as 別0402_Click, for sheet (6), the last button on the page.
    ''' </summary>
    Protected Sub 別0406_Click(sender As Object, e As EventArgs) Handles 別0406.Click

        'ボタン使用不可
        Prs_処理Ctrl()

        If 処理4.Checked Then

            '画面パラメタ再設定
            pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0
            Session("Param") = pm

            ' 21 is the highest PriSelSet argument on this page.
            PriSelSet(21)

            Window_Open("JPRINT.aspx?P=JH", "別紙４（６）")

            '印刷ログ
            jan.JSK印(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, "都道府県計", "実績報告", "印刷処理　別紙４（６）", "")

            Prs_状況Set()

        End If

        If 処理5.Checked Then
            ' The file name is JB40006_ plus the year, the last of the 別紙４ PDFs.
            Window_Open("PDF/JB40006_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

End Class
