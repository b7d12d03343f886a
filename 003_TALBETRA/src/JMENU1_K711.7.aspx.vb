' Handles the buttons on a menu page for forms 7-1 (1-6) through 7-1 (1-10) and their attached
' tables. Each form button checks the selected process controls in turn. The compute step copies
' data with mae and updates it with kou, then redirects to an edit page. Before printing or making
' a CSV, the attached-table buttons first run pt's eight steps. The other buttons open a help PDF,
' or store navigation state in Session and redirect to a settings page, or print everything at
' once.
Option Explicit On
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K711
    Inherits System.Web.UI.Page

    '処理2 = 計算   '前年度データの複写、使われる場合は前更ファイルへ
    '処理4 = 印刷   '帳票印刷
    '処理5 = 作成  'CSVファイル作成
    '処理6 = 計算式表示   '計算式の印刷

    '******************************************************************************************
    '「様070116  見読や介前更」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様070116_Click(sender As Object, e As EventArgs) Handles 様070116.Click '様式７－１（１－６）

        ' The form code "7116" is passed here and again to every later call in this handler, so a
        ' change to it must be made in all of those places together.
        Call Prs_処理Ctrl("7116")
        ' The code tests each process control separately, but a checked 処理2 ends in
        ' Response.Redirect(url). That call ends the response, so the print, CSV and formula
        ' branches below never run in the same click.
        If 処理2.Checked = True Then
            ' The copy and update run only when gLock is 0; the redirect below still happens for
            ' any other value, so the user reaches the edit page without new data.
            If gLock = 0 Then
                mae.Open()
                ' The Finally closes mae even if JIS前07 throws. The exception then leaves the
                ' handler, so the kou update and the redirect are skipped.
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7116", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                ' The page's year, prefecture number and insurer number are copied onto kou before
                ' J070112更 runs, so that call works on the same keys the copy step just used.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7116")
                Finally
                kou.Close()
                End Try
            End If
            ' Every main form (1-6 to 1-10) redirects to this same edit page, and the form code
            ' passed to kou above is the only thing that tells the forms apart.
            Response.Redirect("J070112画.aspx")
        End If

        ' The print steps run in a fixed order: set the print selection, open the print window,
        ' call JS印, write the log entry, and refresh the status with Prs_状況Set.
        If 処理4.Checked = True Then
            ' Each form button passes its own number here (28, 193 to 198, 238, 239). 一括処理 uses
            ' 999 or 0 instead, so a new form needs a number that none of these already use.
            Call PriSelSet(28)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－６）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            ' The log entry records the user, the year (passed twice), the text of HNM and a label
            ' naming the form, which lets each form's print be told apart in the log.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－６）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            ' The table name "JY070116", the display title and the output file name go together
            ' here; the attached-table handlers use a name with "F1" added and a file name ending
            ' in 附.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY070116", "様式７－１（１－６）", "実様7-1(1-6).csv")

        End If
        If 処理6.Checked Then
            ' The path uses the four-digit year of gﾈﾝﾄﾞ, so a value in year N opens
            ' PDF/J0701012_N.pdf. All five main forms share this file.
            Window_Open("PDF/J0701012_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    '******************************************************************************************
    '「様070117F 見読み」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様070117F_Click(sender As Object, e As EventArgs) Handles 様070117F.Click '様式７－１（１－７）附表

        ' s serves only as the row index for the 60 copy calls below.
        Dim s As Integer = 0
        Call Prs_処理Ctrl("7117")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The KF711 copy runs once for each index from 1 to 60, and then the KF712 copy
                ' runs once with index 0. Both use the same form code and stay inside the one mae
                ' connection.
                For s = 1 To 60
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7117", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7117", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                ' F更1 runs before F更2, and both use index 0 and the same form code; the attached
                ' tables need both updates, where the main forms use a single J070112更.
                kou.J070112F更1(0, "7117")
                kou.J070112F更2(0, "7117")
                Finally
                kou.Close()
                End Try
            End If
            ' The attached tables go to their own edit page, J070112F画.aspx, which all five
            ' attached forms share.
            Response.Redirect("J070112F画.aspx")

        End If
        ' The pt steps run if either print or CSV is checked, and they run before both, so each of
        ' those outputs follows a fresh pass of FS1 to FS8.
        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' If any of FS1 to FS8 throws, the message is shown and Exit Sub skips the print, CSV
            ' and formula branches; the Finally still closes pt on the way out.
            Try
                ' FS1 to FS4 receive Mn.複保F and the form code, while FS5 to FS8 receive only the
                ' form code. The eight calls run in a fixed order.
                pt.J070112FS1(Mn.複保F, "7117")
                pt.J070112FS2(Mn.複保F, "7117")
                pt.J070112FS3(Mn.複保F, "7117")
                pt.J070112FS4(Mn.複保F, "7117")
                pt.J070112FS5("7117")
                pt.J070112FS6("7117")
                pt.J070112FS7("7117")
                pt.J070112FS8("7117")
            Catch ex As Exception
                ' The dialog title names the form, and ex.Message is the only detail shown to the
                ' user.
                Call JMsgBox("準備処理　様式７－１（１－７）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' The attached table's print number comes just before its main form's number (193 and
            ' 194 here), and the same holds for each pair through 238 and 239.
            Call PriSelSet(193)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－７）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－７）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY070117F1", "様式７－１（１－７）附表", "実様7-1(1-7)附.csv")

        End If
        If 処理6.Checked Then
            ' All five attached tables share the PDF/J0701012F_ file for the year, while the main
            ' forms use J0701012_.
            Window_Open("PDF/J0701012F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    '******************************************************************************************
    '「様070117 見読み」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様070117_Click(sender As Object, e As EventArgs) Handles 様070117.Click '様式７－１（１－７）

        ' This follows the same flow as 様070116_Click, with "7117", print number 194 and its own
        ' CSV names.
        Call Prs_処理Ctrl("7117")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7117", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7117")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(194)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－７）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－７）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY070117", "様式７－１（１－７）", "実様7-1(1-7).csv")

        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0701012_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub
    '******************************************************************************************
    '「様070118F 見読み」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様070118F_Click(sender As Object, e As EventArgs) Handles 様070118F.Click '様式７－１（１－８）附表

        Dim s As Integer = 0
        ' This is the attached-table flow of 様070117F_Click with the form code "7118" in every
        ' call and print number 195.
        Call Prs_処理Ctrl("7118")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 60
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7118", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7118", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "7118")
                kou.J070112F更2(0, "7118")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070112FS1(Mn.複保F, "7118")
                pt.J070112FS2(Mn.複保F, "7118")
                pt.J070112FS3(Mn.複保F, "7118")
                pt.J070112FS4(Mn.複保F, "7118")
                pt.J070112FS5("7118")
                pt.J070112FS6("7118")
                pt.J070112FS7("7118")
                pt.J070112FS8("7118")
            Catch ex As Exception
                ' If preparation fails, the message names form 1-8's attached table, so an error
                ' can be traced to this button.
                Call JMsgBox("準備処理　様式７－１（１－８）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(195)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－８）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－８）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY070118F1", "様式７－１（１－８）附表", "実様7-1(1-8)附.csv")

        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0701012F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub
    '******************************************************************************************
    '「様070118 見読み」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様070118_Click(sender As Object, e As EventArgs) Handles 様070118.Click '様式７－１（１－８）

        ' This is the single-copy main-form flow for "7118"; only the code, the print number 196
        ' and the CSV names differ from 様070117_Click.
        Call Prs_処理Ctrl("7118")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7118", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7118")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(196)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－８）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－８）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY070118", "様式７－１（１－８）", "実様7-1(1-8).csv")

        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0701012_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub
    '******************************************************************************************
    '「様070119F 見読み」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様070119F_Click(sender As Object, e As EventArgs) Handles 様070119F.Click '様式７－１（１－９）附表

        Dim s As Integer = 0
        ' This is the attached-table flow for "7119", with print number 197 and CSV table
        ' JY070119F1.
        Call Prs_処理Ctrl("7119")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 60
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "7119", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7119", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "7119")
                kou.J070112F更2(0, "7119")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070112FS1(Mn.複保F, "7119")
                pt.J070112FS2(Mn.複保F, "7119")
                pt.J070112FS3(Mn.複保F, "7119")
                pt.J070112FS4(Mn.複保F, "7119")
                pt.J070112FS5("7119")
                pt.J070112FS6("7119")
                pt.J070112FS7("7119")
                pt.J070112FS8("7119")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－１（１－９）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try

        End If

        If 処理4.Checked = True Then
            Call PriSelSet(197)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－９）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－９）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY070119F1", "様式７－１（１－９）附表", "実様7-1(1-9)附.csv")

        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0701012F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    '******************************************************************************************
    '「様070119 見読み」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様070119_Click(sender As Object, e As EventArgs) Handles 様070119.Click '様式７－１（１－９）

        ' This is the main-form flow for "7119", with print number 198 and CSV table JY070119.
        Call Prs_処理Ctrl("7119")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7119", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try
                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "7119")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(198)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－９）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－９）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY070119", "様式７－１（１－９）", "実様7-1(1-9).csv")

        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0701012_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub
    '******************************************************************************************
    '「様07011AF 見読み」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様07011AF_Click(sender As Object, e As EventArgs) Handles 様07011AF.Click '様式７－１（１－10）附表

        Dim s As Integer = 0
        ' The tenth form uses the code "711A", and that code is passed unchanged to every call in
        ' this handler.
        Call Prs_処理Ctrl("711A")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For s = 1 To 60
                    mae.JIS前07("JISY08KF711", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, s, "711A", Mn.複保F, StHcd組, 887)
                Next
                mae.JIS前07("JISY08KF712", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "711A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112F更1(0, "711A")
                kou.J070112F更2(0, "711A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112F画.aspx")

        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070112FS1(Mn.複保F, "711A")
                pt.J070112FS2(Mn.複保F, "711A")
                pt.J070112FS3(Mn.複保F, "711A")
                pt.J070112FS4(Mn.複保F, "711A")
                pt.J070112FS5("711A")
                pt.J070112FS6("711A")
                pt.J070112FS7("711A")
                pt.J070112FS8("711A")
            Catch ex As Exception
                Call JMsgBox("準備処理　様式７－１（１－１０）附表", ex.Message)
                Exit Sub
            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(238)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－１０）附表印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－１０）附表", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            ' The CSV table name is "JY07011AF1", built the same way as the other attached tables
            ' with the "711A" code in place of the digits.
            Call CSVFILE_NAME_SET(Mn.複保F, "JY07011AF1", "様式７－１（１－１０）附表", "実様7-1(1-10)附.csv")

        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0701012F_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    '******************************************************************************************
    '「様07011A 見読み」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 様07011A_Click(sender As Object, e As EventArgs) Handles 様07011A.Click '様式７－１（１－10）

        ' This is the main-form flow for "711A", with print number 239 and CSV table JY07011A.
        Call Prs_処理Ctrl("711A")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "711A", Mn.複保F, StHcd組, 887)
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070112更(0, "711A")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070112画.aspx")
        End If

        If 処理4.Checked = True Then
            Call PriSelSet(239)
            Window_Open("JPRINT.aspx?P=J", "様式７－１（１－１０）印刷")

            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－１（１－１０）", "")
            Prs_状況Set()
        End If

        If 処理5.Checked = True Then

            Call CSVFILE_NAME_SET(Mn.複保F, "JY07011A", "様式７－１（１－１０）", "実様7-1(1-10).csv")

        End If
        If 処理6.Checked Then
            Window_Open("PDF/J0701012_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "計算式表示")
        End If

    End Sub

    '******************************************************************************************
    '「ヘルプ」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub ヘルプ_Click(sender As Object, e As EventArgs) Handles ヘルプ.Click

        ' The help PDF is chosen by the four-digit year of gﾈﾝﾄﾞ, just like the formula PDFs.
        Window_Open("PDF/HELP_KJ1_" + gﾈﾝﾄﾞ.ToString("yyyy") + ".pdf", "ヘルプ")

    End Sub
    Protected Sub 事業名設定_Click(sender As Object, e As EventArgs) Handles 事業名設定.Click

        ' pm gets this page as gmenu and JMENU1.aspx as gmenu1, while the other two entries are
        ' cleared; it is then stored in Session("Param") before the redirect, so the next page can
        ' read it.
        Call Prs_処理Ctrl("")
        pm.gmenu = "JMENU1_K711.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm

        Response.Redirect("附表設定J.aspx")

    End Sub
    Protected Sub 複数保険者設定_Click(sender As Object, e As EventArgs) Handles 複数保険者設定.Click

        ' This sets the same navigation values as 事業名設定_Click and also stores Mn in
        ' Session("JMENU1").
        Call Prs_処理Ctrl("")
        pm.gmenu = "JMENU1_K711.aspx"
        pm.gmenu1 = "JMENU1.aspx"
        pm.gmenu2 = ""
        pm.gmenu3 = ""
        Session("Param") = pm
        ' 再設F is set to 1 before Mn is put into the session, so the value is already in place when
        ' the next page reads Session("JMENU1").
        Mn.再設F = 1
        Session("JMENU1") = Mn
        Response.Redirect("複数選択.aspx")

    End Sub
    '******************************************************************************************
    '「一括処理」ボタンのクリックイベント処理()
    '******************************************************************************************
    Protected Sub 一括処理_Click(sender As Object, e As EventArgs) Handles 一括処理.Click
        Dim b As Boolean
        b = (複保.Checked = True)

        Call Prs_処理Ctrl("")
        ' Only the print process is handled for the bulk button, and the other process controls
        ' are ignored here.
        If 処理4.Checked = True Then
            ' When SelStatus returns True, print number 999 and a "選択" log entry are used;
            ' otherwise 0 and a "一括" entry are used. In both cases the same print window and JS印
            ' call follow.
            If SelStatus() = True Then
                Call PriSelSet(999)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（選択）", "")
            Else
                Call PriSelSet(0)
                cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理（一括）", "")
            End If
            Window_Open("JPRINT.aspx?P=J", "一括印刷")
            ' This call passes 1 where the per-form handlers pass StHcd組; the other arguments
            ' match theirs.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)
            Call Prs_状況Set()
        End If

    End Sub
End Class
