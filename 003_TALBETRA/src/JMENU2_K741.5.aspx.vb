' Code-behind for a menu page that sets up the 様式７－４ form buttons and runs each form's chosen
' action. Prs_ボタンCtrlFk prepares the page for 複数保険者処理: it locks HCD, enables each 様 button pair
' and, under 処理4, its SEL_ control, and colors them by gJizen. Each 処理 option change and each HCD
' edit ends in Prs_ボタンCtrl, and an HCD edit first stores the new number in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm and
' Session. Each 様 click calls Prs_処理Ctrl with a four-digit code, then acts on the checked option:
' 処理2 calls mae and kou routines and redirects, 処理4 and 処理5 run the pt steps for F buttons, 処理4
' prints and logs, 処理5 sets up a CSV file and 処理6 opens a PDF. The fields g有無f1 to g有無f3, gLock,
' gJizen, gﾈﾝﾄﾞ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are read across these methods.
Imports System.Data.SqlClient
Imports System.Drawing


Partial Public Class JMENU2_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Because the loop below sets indices 1 to 99 of all three g有無f arrays to 1 before any test,
    ''' each g有無f check in this method passes, so what varies is only which of 処理4, 処理5 or 処理6 is
    ''' checked, plus gJizen and gLock.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True       '複数保険者設定ボタン
        複数保険者設定.ForeColor = Color.Green

        ' HCD is disabled and emptied, so the page shows no single number, and HNM gets a fixed
        ' label instead.
        HCD.Enabled = False                 '保険者番号ボックス
        HCD.BackColor = Color.FromArgb(255, 255, 192)
        HCD.Text = ""

        ' HNM.Text is later passed to Log_Put by the print paths, so after this call the log
        ' entries carry this label rather than a looked-up name.
        HNM.Text = "複数保険者処理"

        Dim i As Integer
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""
        ' Index 0 of each array is left as it was; the arrays need an upper bound of at least 99
        ' or this loop throws IndexOutOfRangeException.
        For i = 1 To 99
            g有無f1(i) = 1
            g有無f2(i) = 1
            g有無f3(i) = 1
        Next
        '----------------------------------------------------  準備処理（附表＋７－４付表）
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then
            ' Each F and plain 様 button pair is enabled and turned black; its SEL_ control is
            ' enabled only under 処理4, so 処理5 and 処理6 get the button but no SEL_ control. Nothing
            ' here sets Enabled back to False.
            If g有無f2(41) = 1 Then         '７―４（１－１）（付表）
                様070411F.Enabled = True
                様070411F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_116.Enabled = True
                End If
            End If
            If g有無f2(42) = 1 Then
                様070411.Enabled = True
                様070411.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_117.Enabled = True
                End If
            End If
            If g有無f2(43) = 1 Then         '７―４（１－２）（付表）
                様070412F.Enabled = True
                様070412F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_118.Enabled = True
                End If
            End If
            If g有無f2(44) = 1 Then
                様070412.Enabled = True
                様070412.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_119.Enabled = True
                End If
            End If
            If g有無f2(61) = 1 Then         '７―４（１－３）（付表）
                様070413F.Enabled = True
                様070413F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_120.Enabled = True
                End If
            End If
            If g有無f2(62) = 1 Then
                様070413.Enabled = True
                様070413.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_121.Enabled = True
                End If
            End If
            If g有無f2(77) = 1 Then         '７－４（１－４－人工透析）（付表）
                様070414F.Enabled = True
                様070414F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_122.Enabled = True
                End If
            End If
            If g有無f2(78) = 1 Then
                様070414.Enabled = True
                様070414.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_123.Enabled = True
                End If
            End If
            If g有無f2(90) = 1 Then           '７－４（１－５－歯科）（付表）
                様070415F.Enabled = True
                様070415F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_124.Enabled = True
                End If
            End If
            If g有無f2(91) = 1 Then
                様070415.Enabled = True
                様070415.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_125.Enabled = True
                End If
            End If
            ' From here the flags come from g有無f3 instead of g有無f2; indices 12, 13, 48 to 53, 71
            ' and 72 drive the last five button pairs.
            If g有無f3(12) = 1 Then           '７－４（１－６－調剤レセ件数）（付表）
                様070416F.Enabled = True
                様070416F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_126.Enabled = True
                End If
            End If
            If g有無f3(13) = 1 Then
                様070416.Enabled = True
                様070416.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_127.Enabled = True
                End If
            End If
            If g有無f3(48) = 1 Then           '７－４（２－１－事業別給付率－調剤レセ件数）（付表）
                様070417F.Enabled = True
                様070417F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_226.Enabled = True
                End If
            End If
            If g有無f3(49) = 1 Then
                様070417.Enabled = True
                様070417.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_227.Enabled = True
                End If
            End If
            If g有無f3(50) = 1 Then       '７－４（２－２－調剤レセ件数）（付表）
                様070418F.Enabled = True
                様070418F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_228.Enabled = True
                End If
            End If
            If g有無f3(51) = 1 Then
                様070418.Enabled = True
                様070418.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_229.Enabled = True
                End If
            End If
            If g有無f3(52) = 1 Then       '７－４（２－３－一部負担金等の減額））（付表）
                様070419F.Enabled = True
                様070419F.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_230.Enabled = True
                End If
            End If
            If g有無f3(53) = 1 Then
                様070419.Enabled = True
                様070419.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_231.Enabled = True
                End If
            End If
            ' g有無f3(71) and g有無f3(72) drive 様07041AF and 様07041A with SEL_249 and SEL_250.
            If g有無f3(71) = 1 Then       '７－４（２－３－一部負担金等の減額））（付表）
                様07041AF.Enabled = True
                様07041AF.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_249.Enabled = True
                End If
            End If
            If g有無f3(72) = 1 Then
                様07041A.Enabled = True
                様07041A.ForeColor = Color.Black
                If 処理4.Checked = True Then
                    SEL_250.Enabled = True
                End If
            End If

            ' The blue pass runs after the black pass, so with gJizen = 1 the enabled buttons end
            ' blue; swapping the two passes would leave them black. It repeats the same flag
            ' tests, so only buttons enabled above turn blue.
            If gJizen = 1 Then
                If g有無f2(41) = 1 Then         '７―４（１－１）（付表）
                    様070411F.ForeColor = Color.Blue
                End If
                If g有無f2(42) = 1 Then
                    様070411.ForeColor = Color.Blue
                End If
                If g有無f2(43) = 1 Then         '７―４（１－２）（付表）
                    様070412F.ForeColor = Color.Blue
                End If
                If g有無f2(44) = 1 Then
                    様070412.ForeColor = Color.Blue
                End If
                If g有無f2(61) = 1 Then         '７―４（１－３）（付表）
                    様070413F.ForeColor = Color.Blue
                End If
                If g有無f2(62) = 1 Then
                    様070413.ForeColor = Color.Blue
                End If
                If g有無f2(77) = 1 Then         '７－４（１－４－人工透析）（付表）
                    様070414F.ForeColor = Color.Blue
                End If
                If g有無f2(78) = 1 Then
                    様070414.ForeColor = Color.Blue
                End If
                If g有無f2(90) = 1 Then           '７－４（１－５－歯科）（付表）
                    様070415F.ForeColor = Color.Blue
                End If
                If g有無f2(91) = 1 Then
                    様070415.ForeColor = Color.Blue
                End If
                If g有無f3(12) = 1 Then           '７－４（１－６－調剤レセ件数）（付表）
                    様070416F.ForeColor = Color.Blue
                End If
                If g有無f3(13) = 1 Then
                    様070416.ForeColor = Color.Blue
                End If
                If g有無f3(48) = 1 Then           '７－４（２－１－事業別給付率－調剤レセ件数）（付表）
                    様070417F.ForeColor = Color.Blue
                End If
                If g有無f3(49) = 1 Then
                    様070417.ForeColor = Color.Blue
                End If
                If g有無f3(50) = 1 Then       '７－４（２－２－調剤レセ件数）（付表）
                    様070418F.ForeColor = Color.Blue
                End If
                If g有無f3(51) = 1 Then
                    様070418.ForeColor = Color.Blue
                End If
                If g有無f3(52) = 1 Then       '７－４（２－３－一部負担金等の減額））（付表）
                    様070419F.ForeColor = Color.Blue
                End If
                If g有無f3(53) = 1 Then
                    様070419.ForeColor = Color.Blue
                End If
                If g有無f3(71) = 1 Then       '７－４（２－３－一部負担金等の減額））（付表）
                    様07041AF.ForeColor = Color.Blue
                End If
                If g有無f3(72) = 1 Then
                    様07041A.ForeColor = Color.Blue
                End If
            End If
        End If
        '----------------------------------------------------  一括処理
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Color.Navy
        End If

        ' 一括処理 above depends on gLock too: with gLock = 1 only 処理4 enables it, so 処理1 checked with
        ' gLock 1 leaves it in whatever state it had. 事業名設定 is hidden whenever gLock is 1.
        If gLock = 1 Then                   '事業年度　ダブルクリック事業名設定　制限
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' All seven CheckedChanged handlers, 処理1 to 処理6 and 複保, call the same Prs_ボタンCtrl, so which
    ''' option changed makes no difference to what runs.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理4_CheckedChanged(sender As Object, e As EventArgs) Handles 処理4.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理5_CheckedChanged(sender As Object, e As EventArgs) Handles 処理5.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 処理6_CheckedChanged(sender As Object, e As EventArgs) Handles 処理6.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    Protected Sub 複保_CheckedChanged(sender As Object, e As EventArgs) Handles 複保.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub


    ''' <summary>
    ''' Normalizes the typed number, records it in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, pm and Session("Param"), refreshes
    ''' HNM, then calls Prs_有無Set, Prs_状況Set and Prs_ボタンCtrl in that order.
    ''' </summary>
    Protected Sub HCD_TextChanged(sender As Object, e As EventArgs) Handles HCD.TextChanged

        ' Non-numeric input falls back to the current insurer number, so the Integer conversion
        ' below does not fail on text. IsNumeric also accepts decimals such as 12.5, which CType
        ' rounds to 12 using banker's rounding. Numbers beyond the Integer range also fall back
        ' to the current insurer number.
        If IsNumeric(HCD.Text) = False OrElse CDbl(HCD.Text) > Integer.MaxValue OrElse CDbl(HCD.Text) < Integer.MinValue Then         '数値でない場合は、ホームにする
            HCD.Text = CType(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, String)
        End If
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CType(HCD.Text, Integer)
        ' pm gets the same value and is written back to Session("Param"), so later requests that
        ' read that session entry see the new number.
        pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = CType(HCD.Text, Integer)
        Session("Param") = pm
        ' Reformats to at least three digits: 7 becomes "007", 45 becomes "045", 1234 stays
        ' "1234". Setting Text in code does not raise TextChanged again, so this handler does not
        ' re-enter itself.
        HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

        ' The filter uses the padded HCD.Text, so with 7 typed and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 13 it reads "HCD
        ' = 007 and TCD = 13"; whatever Refer returns for it becomes HNM.Text.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")

        ' These three run only after gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and HNM hold the new values, and Prs_ボタンCtrl
        ' runs last, after both.
        Call Prs_有無Set()

        Call Prs_状況Set()

        Call Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' Prs_処理Ctrl runs first with "7411", then each checked option adds its own action. The same
    ''' J070411F routines serve the 7412 and 7413 F buttons, with only the code string differing.
    ''' </summary>
    Protected Sub 様070411F_Click(sender As Object, e As EventArgs) Handles 様070411F.Click
        Dim i As Integer = 0

        Call Prs_処理Ctrl("7411")
        ' Under 処理2 the handler always ends at the redirect; with gLock = 1 it skips the mae and
        ' kou calls and goes straight to J070411F画.aspx.
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' JIS前07 runs once per i from 1 to 36 with "JISY08KF741", then once more with
                ' "JISY08KF742" and 0, so 37 calls in all; StHcd組 and 887 are passed unchanged
                ' each time.
                For i = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7411", Mn.複保F, StHcd組, 887) '前処理 
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7411", Mn.複保F, StHcd組, 887) '前処理 
                Finally
                ' Finally closes mae even when a call throws, but the exception still propagates,
                ' so the kou calls and the redirect do not run.
                mae.Close()
                End Try

                kou.Open()
                Try
                ' The three kou fields are set before J070411F更1 and then J070411F更2 run, both
                ' with 0 and the form code.
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7411")
                kou.J070411F更2(0, "7411")
                Finally
                kou.Close()
                End Try
            End If
            ' Response.Redirect ends the current response, so none of the 処理4, 処理5 or 処理6 blocks
            ' below run in this request.
            Response.Redirect("J070411F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            ' pt is opened and its five fields set before any step runs; only 処理4 and 処理5 reach
            ' this, so 処理6 opens its PDF without it.
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            ' Steps S1 to S8 run in this order. An exception stops the remaining steps and is
            ' shown as a message, and Finally closes pt on both paths. The print and CSV blocks
            ' below then do not run.
            Try
                pt.J070411FS1(Mn.複保F, "7411")
                pt.J070411FS2(Mn.複保F, "7411")
                pt.J070411FS3(Mn.複保F, "7411")
                pt.J070411FS4(Mn.複保F, "7411")
                pt.J070411FS5("7411")
                pt.J070411FS6("7411")
                pt.J070411FS7("7411")
                pt.J070411FS8("7411")
            Catch ex As Exception       '例外が発生した時

                JMsgBox("準備処理　様式７－４（１－１）附表", ex.Message)
                Exit Sub

            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' 116 matches the SEL_116 control that Prs_ボタンCtrlFk enables for this button; the six
            ' handlers pass 116 to 121 in button order.
            PriSelSet(116)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－１）附表")
            ' JS印 gets the same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組 and 887 as the
            ' 処理2 JIS前07 calls.
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            ' The log entry takes HNM.Text as shown at this moment, which is the fixed label once
            ' Prs_ボタンCtrlFk has run.
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－１）附表", "")

            ' Prs_状況Set runs again after JS印 and the log entry, as it does at the end of an HCD
            ' edit.
            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            ' Mn.複保F is passed as text through CStr; this runs after the pt steps and only if they
            ' finished without an exception.
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070411F1", "様式７－４（１－１）附表", "実様7-4(1-1)附.csv")
        End If

        If 処理6.Checked = True Then
            ' The PDF name is built from gﾈﾝﾄﾞ formatted with "yyyy", giving PDF/J0704011F_
            ' followed by that text and ".pdf"; no preparation or pt step runs first.
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' The plain button uses one JIS前07 call with "JISY08K7" and 0, a single kou.J070411更, and
    ''' redirects to J070411画.aspx. No pt steps run, so 処理5 goes straight to the CSV set-up.
    ''' </summary>
    Protected Sub 様070411_Click(sender As Object, e As EventArgs) Handles 様070411.Click
        Call Prs_処理Ctrl("7411")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7411", Mn.複保F, StHcd組, 887) '前処理 
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7411")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked = True Then
            ' 117 matches SEL_117, which Prs_ボタンCtrlFk enables for 様070411.
            PriSelSet(117)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－１）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－１）", "")

            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070411", "様式７－４（１－１）", "実様7-4(1-1).csv")
        End If

        If 処理6.Checked = True Then
            ' The plain buttons use the PDF prefix J0704011_ without the F.
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' Same steps as 様070411F_Click with code "7412", 7-4(1-2) names and print number 118; the
    ''' redirect target J070411F画.aspx and the PDF prefix J0704011F_ are the ones the 7411 F button
    ''' uses.
    ''' </summary>
    Protected Sub 様070412F_Click(sender As Object, e As EventArgs) Handles 様070412F.Click
        Dim i As Integer = 0

        Call Prs_処理Ctrl("7412")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                ' The same 37 JIS前07 calls as the 7411 F handler, differing only in the code
                ' "7412".
                For i = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7412", Mn.複保F, StHcd組, 887) '前処理 
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7412", Mn.複保F, StHcd組, 887) '前処理 
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7412")
                kou.J070411F更2(0, "7412")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                ' The same eight J070411FS steps as the 7411 F handler; only the code argument
                ' differs.
                pt.J070411FS1(Mn.複保F, "7412")
                pt.J070411FS2(Mn.複保F, "7412")
                pt.J070411FS3(Mn.複保F, "7412")
                pt.J070411FS4(Mn.複保F, "7412")
                pt.J070411FS5("7412")
                pt.J070411FS6("7412")
                pt.J070411FS7("7412")
                pt.J070411FS8("7412")
            Catch ex As Exception       '例外が発生した時

                JMsgBox("準備処理　様式７－４（１－２）附表", ex.Message)
                Exit Sub

            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' 118 pairs with SEL_118, enabled for 様070412F.
            PriSelSet(118)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－２）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－２）附表", "")

            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070412F1", "様式７－４（１－２）附表", "実様7-4(1-2)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' Same steps as 様070411_Click with code "7412" and print number 119, including the J070411
    ''' routine, redirect target and PDF prefix.
    ''' </summary>
    Protected Sub 様070412_Click(sender As Object, e As EventArgs) Handles 様070412.Click
        Call Prs_処理Ctrl("7412")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7412", Mn.複保F, StHcd組, 887) '前処理 
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7412")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked = True Then
            PriSelSet(119)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－２）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－２）", "")

            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070412", "様式７－４（１－２）", "実様7-4(1-2).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' The F pattern once more with code "7413", 7-4(1-3) names and print number 120.
    ''' </summary>
    Protected Sub 様070413F_Click(sender As Object, e As EventArgs) Handles 様070413F.Click
        Dim i As Integer = 0

        Call Prs_処理Ctrl("7413")
        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                For i = 1 To 36
                    mae.JIS前07("JISY08KF741", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, i, "7413", Mn.複保F, StHcd組, 887) '前処理 
                Next
                mae.JIS前07("JISY08KF742", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7413", Mn.複保F, StHcd組, 887) '前処理 
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411F更1(0, "7413")
                kou.J070411F更2(0, "7413")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411F画.aspx")
        End If

        If 処理4.Checked = True Or 処理5.Checked = True Then
            pt.Open()
            pt.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            pt.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            pt.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            pt.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            pt.gdiv = gdiv
            Try
                pt.J070411FS1(Mn.複保F, "7413")
                pt.J070411FS2(Mn.複保F, "7413")
                pt.J070411FS3(Mn.複保F, "7413")
                pt.J070411FS4(Mn.複保F, "7413")
                pt.J070411FS5("7413")
                pt.J070411FS6("7413")
                pt.J070411FS7("7413")
                pt.J070411FS8("7413")
            Catch ex As Exception       '例外が発生した時

                JMsgBox("準備処理　様式７－４（１－３）附表", ex.Message)
                Exit Sub

            Finally
                pt.Close()
            End Try
        End If

        If 処理4.Checked = True Then
            ' 120 pairs with SEL_120, enabled for 様070413F.
            PriSelSet(120)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－３）附表")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－３）附表", "")

            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070413F1", "様式７－４（１－３）附表", "実様7-4(1-3)附.csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011F_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If

    End Sub

    ''' <summary>
    ''' The plain pattern with code "7413" and print number 121.
    ''' </summary>
    Protected Sub 様070413_Click(sender As Object, e As EventArgs) Handles 様070413.Click
        Call Prs_処理Ctrl("7413")

        If 処理2.Checked = True Then
            If gLock = 0 Then
                mae.Open()
                Try
                mae.JIS前07("JISY08K7", gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, "7413", Mn.複保F, StHcd組, 887) '前処理 
                Finally
                mae.Close()
                End Try

                kou.Open()
                Try
                kou.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
                kou.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                kou.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                kou.J070411更(0, "7413")
                Finally
                kou.Close()
                End Try
            End If
            Response.Redirect("J070411画.aspx")
        End If

        If 処理4.Checked = True Then
            ' 121 pairs with SEL_121, enabled for 様070413.
            PriSelSet(121)
            Window_Open("JPRINT.aspx?P=J", "様式７－４（１－３）")
            jan.JS印(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, StHcd組, 887)

            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "印刷処理　様式７－４（１－３）", "")

            Call Prs_状況Set()
        End If

        If 処理5.Checked = True Then
            Call CSVFILE_NAME_SET(CStr(Mn.複保F), "JY070413", "様式７－４（１－３）", "実様7-4(1-3).csv")
        End If

        If 処理6.Checked = True Then
            Window_Open("PDF/J0704011_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
        End If
    End Sub

End Class
