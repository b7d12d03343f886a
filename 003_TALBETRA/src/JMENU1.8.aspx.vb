' Configures a menu page's buttons for multi-insurer processing from a single routine. It first
' resets the insurer header fields. It then marks every slot 1 to 99 of the three shared
' availability arrays g有無f1, g有無f2 and g有無f3 as present. Only after that does it read those slots,
' the processing-mode options and the shared gLock and gJizen values to decide which buttons to
' enable and colour. Each report button is tied to one fixed slot in one array and, in the fourth
' mode, to one SEL_ selection control. A blue pass for one group of buttons has to run after the
' black colouring it overrides, and the bulk and naming controls are set last.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '   ボタン・ロック・事前処理の判定値
    Private Const ボタン有り As Integer = 1
    ''' <summary>
    ''' Compared with the shared gLock. Only this value lets the mode-1 year buttons come on, and it
    ''' also gates modes 1 and 3 for the bulk button near the end.
    ''' </summary>
    Private Const ロック無し As Integer = 0
    ''' <summary>
    ''' Used only for the naming control at the end. gLock equal to 1 hides it, and any other value,
    ''' including values other than 0 and 1, leaves it visible.
    ''' </summary>
    Private Const ロックあり As Integer = 1
    ''' <summary>
    ''' Value of gJizen that switches on the blue recolouring pass. It shares the value 1 with ボタン有り
    ''' and ロックあり but is compared only against gJizen, so changing one constant does not move the
    ''' other tests.
    ''' </summary>
    Private Const jon As Integer = 1

    ''' <summary>
    ''' Puts the page into multi-insurer mode, then enables buttons based on the mode options, gLock
    ''' and gJizen. It only ever sets Enabled to True on report buttons and SEL_ controls, never
    ''' back to False. A control that no branch reaches keeps whatever state it had before the call,
    ''' so a clean slate has to come from code that runs before this routine.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = Drawing.Color.Green
        'Set每処理クリア
        HCD.Enabled = False
        ' Disabling the code box would not change its background on its own. The RGB 255,255,192
        ' colour is set explicitly here, and nothing in this routine restores it.
        HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        ' The code is emptied while HNM gets the fixed multi-insurer label below. This way the two
        ' boxes never show a single insurer's code next to the combined label.
        HCD.Text = ""
        ' The check and print timestamp labels that follow are also emptied, so no earlier value
        ' stays displayed once this mode is set.
        HNM.Text = "複数保険者処理"
        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Loop counter for the fill below. Index 0 of the arrays is never touched, and the arrays
        ' must have an upper bound of at least 99, or the fill throws IndexOutOfRangeException.
        Dim xCnt As Integer

        'Set有無
        For xCnt = 1 To 99
            ' Every slot 1 to 99 of all three arrays is set to ボタン有り, overwriting any availability
            ' stored earlier. As a result, every g有無 test later in this routine is true, and each
            ' button in the mode 4 to 6 branch is enabled whenever that branch runs.
            g有無f1(xCnt) = ボタン有り
            ' g有無f2 is filled over the same 1 to 99 range; the highest index this routine reads
            ' from it is 65.
            g有無f2(xCnt) = ボタン有り
            ' g有無f3 likewise. The highest index read from it is 75, and from g有無f1 it is 88, so
            ' every read falls inside the filled range.
            g有無f3(xCnt) = ボタン有り
        Next

        'Set年
        If 処理1.Checked = True And gLock = ロック無し Then
            年B.Enabled = True
            年B.ForeColor = Drawing.Color.Black
            年C1.Enabled = True
            年C1.ForeColor = Drawing.Color.Black
            年C2.Enabled = True
            年C2.ForeColor = Drawing.Color.Black
            年C3.Enabled = True
            年C3.ForeColor = Drawing.Color.Black
            様0600B0.Enabled = True
            様0600B0.ForeColor = Drawing.Color.Black
            様060400.Enabled = True
            様060400.ForeColor = Drawing.Color.Black
            様0100.Enabled = True
            様0100.ForeColor = Drawing.Color.Black
        End If

        ' The year block just above runs only for mode 1 with gLock = 0. Its buttons 年B, 年C1 to
        ' 年C3, 様0600B0, 様060400 and 様0100 are enabled again in this branch from their own slots,
        ' so they come on through either path. This branch does not look at gLock, so modes 4, 5
        ' and 6 enable their buttons even when locked.
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then
            ' Each block pairs one button with one fixed array slot and one SEL_ control. The
            ' button is enabled and drawn black for any of modes 4 to 6, but its SEL_ control is
            ' enabled only in mode 4. For example, with mode 5 checked, 様03 becomes enabled and
            ' black while SEL_001 keeps its previous state.
            If g有無f1(1) = ボタン有り Then
                様03.Enabled = True
                様03.ForeColor = Drawing.Color.Black
                ' The inner check repeats 処理4 because the outer test also admits modes 5 and 6,
                ' which leave the selection controls untouched.
                If 処理4.Checked = True Then
                    SEL_001.Enabled = True
                End If
            End If

            ' Slot order is not button order. 様03 and 様04 use slots 1 and 2 and 年B and 年C1 use 3
            ' and 4, but 年C2 and 年C3 jump to 42 and 43.
            If g有無f1(2) = ボタン有り Then
                様04.Enabled = True
                様04.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_002.Enabled = True
                End If
            End If

            ' 年B is also switched on by the mode-1 block when gLock is 0. Setting it again here
            ' has no further effect, so the button comes on if either path applies.
            If g有無f1(3) = ボタン有り Then
                年B.Enabled = True
                年B.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_003.Enabled = True
                End If
            End If

            ' Through this first group, SEL_ numbers run 001 to 016, one per block in the order
            ' the blocks appear, not in slot order.
            If g有無f1(4) = ボタン有り Then
                年C1.Enabled = True
                年C1.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_004.Enabled = True
                End If
            End If

            ' 年C2 reads slot 42 rather than 5; slot 5 is read further down for 年CB.
            If g有無f1(42) = ボタン有り Then
                年C2.Enabled = True
                年C2.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_005.Enabled = True
                End If
            End If

            ' 年C3 on slot 43 is the last of the year buttons that the mode-1 block also enables.
            If g有無f1(43) = ボタン有り Then
                年C3.Enabled = True
                年C3.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_006.Enabled = True
                End If
            End If

            ' Unlike 年B and 年C1 to 年C3, 年CB is enabled only through this branch; the mode-1 block
            ' does not touch it.
            If g有無f1(5) = ボタン有り Then
                年CB.Enabled = True
                年CB.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_007.Enabled = True
                End If
            End If

            If g有無f1(6) = ボタン有り Then
                年G.Enabled = True
                年G.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_008.Enabled = True
                End If
            End If

            ' 様0500 to 様0502 each alternate with an H variant. The H slots (69, 70, 71) sit far
            ' above the base slots (7, 8, 9).
            If g有無f1(7) = ボタン有り Then
                様0500.Enabled = True
                様0500.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_009.Enabled = True
                End If
            End If

            ' For example, 様0500H reads g有無f1(69) and enables SEL_010, while its base button 様0500
            ' reads slot 7 and enables SEL_009.
            If g有無f1(69) = ボタン有り Then
                様0500H.Enabled = True
                様0500H.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_010.Enabled = True
                End If
            End If

            If g有無f1(8) = ボタン有り Then
                様0501.Enabled = True
                様0501.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_011.Enabled = True
                End If
            End If

            If g有無f1(70) = ボタン有り Then
                様0501H.Enabled = True
                様0501H.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_012.Enabled = True
                End If
            End If

            If g有無f1(9) = ボタン有り Then
                様0502.Enabled = True
                様0502.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_013.Enabled = True
                End If
            End If

            If g有無f1(71) = ボタン有り Then
                様0502H.Enabled = True
                様0502H.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_014.Enabled = True
                End If
            End If

            ' From here on, the 07 series comes in pairs or triples: an F button, sometimes an FZ
            ' button, and the plain one. Each is tested on its own slot, so one can be enabled
            ' without another.
            If g有無f1(10) = ボタン有り Then
                様070110F.Enabled = True
                様070110F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_015.Enabled = True
                End If
            End If

            ' This FZ button is read from g有無f3, and its control SEL_192 lies outside the 001 to
            ' 016 run. Slot 14 of g有無f3 is independent of slot 14 of g有無f1, which is tested next
            ' for 様070110.
            If g有無f3(14) = ボタン有り Then
                様070110FZ.Enabled = True
                様070110FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_192.Enabled = True
                End If
            End If

            ' Closes the first SEL_ run at SEL_016. The next block continues at SEL_029, so this
            ' routine does not touch SEL_017 to SEL_028.
            If g有無f1(14) = ボタン有り Then
                様070110.Enabled = True
                様070110.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_016.Enabled = True
                End If
            End If

            ' 様070130F and 様070130 are the first reads of g有無f2, slots 1 and 2. In each F and
            ' plain pair, the F button comes first and takes the lower SEL_ number.
            If g有無f2(1) = ボタン有り Then
                様070130F.Enabled = True
                様070130F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_029.Enabled = True
                End If
            End If

            If g有無f2(2) = ボタン有り Then
                様070130.Enabled = True
                様070130.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_030.Enabled = True
                End If
            End If

            ' Here the F button's slot (63) is above the plain button's (15), the reverse of the
            ' 070110 pair. Neither slot can be computed from the other.
            If g有無f1(63) = ボタン有り Then
                様070150F.Enabled = True
                様070150F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_031.Enabled = True
                End If
            End If

            If g有無f1(15) = ボタン有り Then
                様070150.Enabled = True
                様070150.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_032.Enabled = True
                End If
            End If

            ' 070160F uses slot 72 and the plain 070160 uses slot 16. SEL_033 and SEL_034 follow
            ' directly from SEL_032.
            If g有無f1(72) = ボタン有り Then
                様070160F.Enabled = True
                様070160F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_033.Enabled = True
                End If
            End If

            If g有無f1(16) = ボタン有り Then
                様070160.Enabled = True
                様070160.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_034.Enabled = True
                End If
            End If

            ' The 070210 triple mirrors 070110 with one difference: F on g有無f1(11), FZ on
            ' g有無f2(13) rather than g有無f3, and plain on g有無f1(44), with SEL_035 to SEL_037.
            If g有無f1(11) = ボタン有り Then
                様070210F.Enabled = True
                様070210F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_035.Enabled = True
                End If
            End If

            If g有無f2(13) = ボタン有り Then
                様070210FZ.Enabled = True
                様070210FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_036.Enabled = True
                End If
            End If

            If g有無f1(44) = ボタン有り Then
                様070210.Enabled = True
                様070210.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_037.Enabled = True
                End If
            End If

            ' SEL_ numbering jumps from 037 to 056 here, so this routine never enables SEL_038 to
            ' SEL_055.
            If g有無f1(57) = ボタン有り Then
                様070220F.Enabled = True
                様070220F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_056.Enabled = True
                End If
            End If

            If g有無f1(58) = ボタン有り Then
                様070220.Enabled = True
                様070220.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_057.Enabled = True
                End If
            End If

            ' The 070230 and 070240 pairs take consecutive g有無f2 slots 3 to 6 and SEL_070 to
            ' SEL_073, after another gap from SEL_057.
            If g有無f2(3) = ボタン有り Then
                様070230F.Enabled = True
                様070230F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_070.Enabled = True
                End If
            End If

            If g有無f2(4) = ボタン有り Then
                様070230.Enabled = True
                様070230.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_071.Enabled = True
                End If
            End If

            If g有無f2(5) = ボタン有り Then
                様070240F.Enabled = True
                様070240F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_072.Enabled = True
                End If
            End If

            If g有無f2(6) = ボタン有り Then
                様070240.Enabled = True
                様070240.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_073.Enabled = True
                End If
            End If

            ' 070250F to 070260 return to g有無f1, with slots out of order: 64, 45, 73, 46.
            If g有無f1(64) = ボタン有り Then
                様070250F.Enabled = True
                様070250F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_074.Enabled = True
                End If
            End If

            If g有無f1(45) = ボタン有り Then
                様070250.Enabled = True
                様070250.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_075.Enabled = True
                End If
            End If

            If g有無f1(73) = ボタン有り Then
                様070260F.Enabled = True
                様070260F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_076.Enabled = True
                End If
            End If

            If g有無f1(46) = ボタン有り Then
                様070260.Enabled = True
                様070260.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_077.Enabled = True
                End If
            End If

            ' The 0703 group starts at SEL_078. Its F buttons here and at 070320F read slots 12
            ' and 22, and both are recoloured by the blue pass later.
            If g有無f1(12) = ボタン有り Then
                様070310F.Enabled = True
                様070310F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_078.Enabled = True
                End If
            End If

            If g有無f1(47) = ボタン有り Then
                様070310.Enabled = True
                様070310.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_079.Enabled = True
                End If
            End If

            ' SEL_ jumps from 079 to 092 between the 070310 and 070320 pairs.
            If g有無f1(22) = ボタン有り Then
                様070320F.Enabled = True
                様070320F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_092.Enabled = True
                End If
            End If

            If g有無f1(23) = ボタン有り Then
                様070320.Enabled = True
                様070320.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_093.Enabled = True
                End If
            End If

            ' 070330 and 070340 read g有無f2 slots 7 to 10 with SEL_106 to SEL_109. This is the same
            ' shape as 070230 and 070240 on slots 3 to 6.
            If g有無f2(7) = ボタン有り Then
                様070330F.Enabled = True
                様070330F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_106.Enabled = True
                End If
            End If

            If g有無f2(8) = ボタン有り Then
                様070330.Enabled = True
                様070330.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_107.Enabled = True
                End If
            End If

            If g有無f2(9) = ボタン有り Then
                様070340F.Enabled = True
                様070340F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_108.Enabled = True
                End If
            End If

            If g有無f2(10) = ボタン有り Then
                様070340.Enabled = True
                様070340.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_109.Enabled = True
                End If
            End If

            ' Slots 65, 48, 74 and 49 for 070350F to 070360 sit one above the 64, 47, 73 and 48
            ' neighbourhood used by the matching 0702 and 0703 buttons. They must be checked
            ' individually, not inferred.
            If g有無f1(65) = ボタン有り Then
                様070350F.Enabled = True
                様070350F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_110.Enabled = True
                End If
            End If

            If g有無f1(48) = ボタン有り Then
                様070350.Enabled = True
                様070350.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_111.Enabled = True
                End If
            End If

            If g有無f1(74) = ボタン有り Then
                様070360F.Enabled = True
                様070360F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_112.Enabled = True
                End If
            End If

            If g有無f1(49) = ボタン有り Then
                様070360.Enabled = True
                様070360.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_113.Enabled = True
                End If
            End If

            ' 070410F and 070410 are the last 07 pair the blue pass touches. The 0704 buttons
            ' after them, 070430 to 070460, stay black even when gJizen is on.
            If g有無f1(13) = ボタン有り Then
                様070410F.Enabled = True
                様070410F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_114.Enabled = True
                End If
            End If

            If g有無f1(50) = ボタン有り Then
                様070410.Enabled = True
                様070410.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_115.Enabled = True
                End If
            End If

            ' SEL_ jumps from 115 to 128. The g有無f2 slots 11 and 12 continue on from slot 10.
            If g有無f2(11) = ボタン有り Then
                様070430F.Enabled = True
                様070430F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_128.Enabled = True
                End If
            End If

            If g有無f2(12) = ボタン有り Then
                様070430.Enabled = True
                様070430.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_129.Enabled = True
                End If
            End If

            If g有無f1(66) = ボタン有り Then
                様070450F.Enabled = True
                様070450F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_130.Enabled = True
                End If
            End If

            If g有無f1(51) = ボタン有り Then
                様070450.Enabled = True
                様070450.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_131.Enabled = True
                End If
            End If

            If g有無f1(75) = ボタン有り Then
                様070460F.Enabled = True
                様070460F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_132.Enabled = True
                End If
            End If

            If g有無f1(52) = ボタン有り Then
                様070460.Enabled = True
                様070460.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_133.Enabled = True
                End If
            End If

            ' The 08 series starts here with SEL_134. From SEL_128 through SEL_191, the numbers
            ' run without gaps across the rest of this branch.
            If g有無f1(17) = ボタン有り Then
                様080100F.Enabled = True
                様080100F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_134.Enabled = True
                End If
            End If

            If g有無f1(21) = ボタン有り Then
                様080100.Enabled = True
                様080100.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_135.Enabled = True
                End If
            End If

            ' 080210 is the third triple with an FZ button. Like 070210FZ, its FZ reads g有無f2
            ' (slot 14), not g有無f3 as 070110FZ does.
            If g有無f1(18) = ボタン有り Then
                様080210F.Enabled = True
                様080210F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_136.Enabled = True
                End If
            End If

            If g有無f2(14) = ボタン有り Then
                様080210FZ.Enabled = True
                様080210FZ.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_137.Enabled = True
                End If
            End If

            If g有無f1(53) = ボタン有り Then
                様080210.Enabled = True
                様080210.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_138.Enabled = True
                End If
            End If

            ' The 080220 pair uses slots 60 and 61, the 080310 pair uses 19 and 56, and the 080320
            ' pair uses 54 and 55. All of them are blue-marked later when gJizen is on.
            If g有無f1(60) = ボタン有り Then
                様080220F.Enabled = True
                様080220F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_139.Enabled = True
                End If
            End If

            If g有無f1(61) = ボタン有り Then
                様080220.Enabled = True
                様080220.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_140.Enabled = True
                End If
            End If

            If g有無f1(19) = ボタン有り Then
                様080310F.Enabled = True
                様080310F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_141.Enabled = True
                End If
            End If

            If g有無f1(56) = ボタン有り Then
                様080310.Enabled = True
                様080310.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_142.Enabled = True
                End If
            End If

            If g有無f1(54) = ボタン有り Then
                様080320F.Enabled = True
                様080320F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_143.Enabled = True
                End If
            End If

            If g有無f1(55) = ボタン有り Then
                様080320.Enabled = True
                様080320.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_144.Enabled = True
                End If
            End If

            ' 080400F and 080400 (slots 20 and 59, SEL_145 and SEL_146) are the last buttons
            ' before the newer table section and the last ones the blue pass recolours.
            If g有無f1(20) = ボタン有り Then
                様080400F.Enabled = True
                様080400F.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_145.Enabled = True
                End If
            End If

            If g有無f1(59) = ボタン有り Then
                様080400.Enabled = True
                様080400.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_146.Enabled = True
                End If
            End If
            'ここから新表
            If g有無f1(24) = ボタン有り Then
                様060010.Enabled = True
                様060010.ForeColor = Drawing.Color.Black
                ' In the newer table section, each base button may have a Z variant. Here the base
                ' reads g有無f1(24) and its Z variant in the next block reads g有無f2(15), so the two
                ' can be enabled independently.
                If 処理4.Checked = True Then
                    SEL_147.Enabled = True
                End If
            End If

            If g有無f2(15) = ボタン有り Then
                様060010Z.Enabled = True
                様060010Z.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_148.Enabled = True
                End If
            End If

            ' Slots 76, 85, 86, 67 and 77 for 060020 to 060060 are out of order, so a new button
            ' in this run needs its slot checked against the arrays rather than inferred from its
            ' neighbours.
            If g有無f1(76) = ボタン有り Then
                様060020.Enabled = True
                様060020.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_149.Enabled = True
                End If
            End If

            If g有無f1(85) = ボタン有り Then
                様060030.Enabled = True
                様060030.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_150.Enabled = True
                End If
            End If

            If g有無f1(86) = ボタン有り Then
                様060040.Enabled = True
                様060040.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_151.Enabled = True
                End If
            End If

            If g有無f1(67) = ボタン有り Then
                様060050.Enabled = True
                様060050.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_152.Enabled = True
                End If
            End If

            If g有無f1(77) = ボタン有り Then
                様060060.Enabled = True
                様060060.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_153.Enabled = True
                End If
            End If

            ' 様0600B0 on slot 41 is also enabled by the mode-1 block when gLock is 0. So in mode 1
            ' it can be on while SEL_154 stays unchanged, because SEL_ controls open only in mode
            ' 4.
            If g有無f1(41) = ボタン有り Then
                様0600B0.Enabled = True
                様0600B0.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_154.Enabled = True
                End If
            End If

            If g有無f1(25) = ボタン有り Then
                様060110.Enabled = True
                様060110.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_155.Enabled = True
                End If
            End If

            If g有無f2(16) = ボタン有り Then
                様060110Z.Enabled = True
                様060110Z.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_156.Enabled = True
                End If
            End If

            ' 060111 and 060112, with their Z variants, take consecutive g有無f2 pairs 45/46 and
            ' 63/64.
            If g有無f2(45) = ボタン有り Then
                様060111.Enabled = True
                様060111.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_157.Enabled = True
                End If
            End If

            If g有無f2(46) = ボタン有り Then
                様060111Z.Enabled = True
                様060111Z.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_158.Enabled = True
                End If
            End If

            If g有無f2(63) = ボタン有り Then
                様060112.Enabled = True
                様060112.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_159.Enabled = True
                End If
            End If

            If g有無f2(64) = ボタン有り Then
                様060112Z.Enabled = True
                様060112Z.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_160.Enabled = True
                End If
            End If

            ' 060113 and 060114 move to g有無f3 (54/55 and 73/74). Their SEL_ controls 232, 233, 251
            ' and 252 fall outside the 128 to 191 run and are interleaved into the block order.
            If g有無f3(54) = ボタン有り Then
                様060113.Enabled = True
                様060113.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_232.Enabled = True
                End If
            End If

            If g有無f3(55) = ボタン有り Then
                様060113Z.Enabled = True
                様060113Z.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_233.Enabled = True
                End If
            End If

            If g有無f3(73) = ボタン有り Then
                様060114.Enabled = True
                様060114.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_251.Enabled = True
                End If
            End If

            If g有無f3(74) = ボタン有り Then
                様060114Z.Enabled = True
                様060114Z.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_252.Enabled = True
                End If
            End If

            ' 060120 to 060124 have no Z variants. Their slots come from all three arrays: f1(78),
            ' f2(47), f2(65), f3(56) and f3(75).
            If g有無f1(78) = ボタン有り Then
                様060120.Enabled = True
                様060120.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_161.Enabled = True
                End If
            End If

            If g有無f2(47) = ボタン有り Then
                様060121.Enabled = True
                様060121.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_162.Enabled = True
                End If
            End If

            If g有無f2(65) = ボタン有り Then
                様060122.Enabled = True
                様060122.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_163.Enabled = True
                End If
            End If

            If g有無f3(56) = ボタン有り Then
                様060123.Enabled = True
                様060123.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_234.Enabled = True
                End If
            End If

            If g有無f3(75) = ボタン有り Then
                様060124.Enabled = True
                様060124.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_253.Enabled = True
                End If
            End If

            If g有無f1(26) = ボタン有り Then
                様060210.Enabled = True
                様060210.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_164.Enabled = True
                End If
            End If

            If g有無f2(17) = ボタン有り Then
                様060210Z.Enabled = True
                様060210Z.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_165.Enabled = True
                End If
            End If

            If g有無f1(79) = ボタン有り Then
                様060220.Enabled = True
                様060220.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_166.Enabled = True
                End If
            End If

            If g有無f1(27) = ボタン有り Then
                様060310.Enabled = True
                様060310.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_167.Enabled = True
                End If
            End If

            If g有無f2(18) = ボタン有り Then
                様060310Z.Enabled = True
                様060310Z.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_168.Enabled = True
                End If
            End If

            If g有無f1(80) = ボタン有り Then
                様060320.Enabled = True
                様060320.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_169.Enabled = True
                End If
            End If

            ' 060400 on slot 62 is another button the mode-1 block also enables; enabling it twice
            ' has no further effect.
            If g有無f1(62) = ボタン有り Then
                様060400.Enabled = True
                様060400.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_170.Enabled = True
                End If
            End If

            ' The 09 series keeps the 06 shape without Z variants. Base buttons read g有無f1, the
            ' ...11 and ...21 buttons read g有無f2, and the ...12 and ...22 buttons read g有無f3.
            If g有無f1(28) = ボタン有り Then
                様090010.Enabled = True
                様090010.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_171.Enabled = True
                End If
            End If

            If g有無f1(81) = ボタン有り Then
                様090020.Enabled = True
                様090020.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_172.Enabled = True
                End If
            End If

            ' Slots 87 and 88, for 090030 and 090040, are the highest g有無f1 indexes read here,
            ' still inside the 99 filled by the loop.
            If g有無f1(87) = ボタン有り Then
                様090030.Enabled = True
                様090030.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_173.Enabled = True
                End If
            End If

            If g有無f1(88) = ボタン有り Then
                様090040.Enabled = True
                様090040.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_174.Enabled = True
                End If
            End If

            If g有無f1(68) = ボタン有り Then
                様090050.Enabled = True
                様090050.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_175.Enabled = True
                End If
            End If

            If g有無f1(82) = ボタン有り Then
                様090060.Enabled = True
                様090060.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_176.Enabled = True
                End If
            End If

            If g有無f1(29) = ボタン有り Then
                様090110.Enabled = True
                様090110.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_177.Enabled = True
                End If
            End If

            If g有無f2(48) = ボタン有り Then
                様090111.Enabled = True
                様090111.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_178.Enabled = True
                End If
            End If

            If g有無f3(57) = ボタン有り Then
                様090112.Enabled = True
                様090112.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_235.Enabled = True
                End If
            End If

            If g有無f1(83) = ボタン有り Then
                様090120.Enabled = True
                様090120.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_179.Enabled = True
                End If
            End If

            If g有無f2(49) = ボタン有り Then
                様090121.Enabled = True
                様090121.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_180.Enabled = True
                End If
            End If

            If g有無f3(58) = ボタン有り Then
                様090122.Enabled = True
                様090122.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_236.Enabled = True
                End If
            End If

            If g有無f1(30) = ボタン有り Then
                様090210.Enabled = True
                様090210.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_181.Enabled = True
                End If
            End If

            If g有無f1(84) = ボタン有り Then
                様090220.Enabled = True
                様090220.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_182.Enabled = True
                End If
            End If

            ' 様10, 様1101 and 様21 use g有無f1 slots 31 to 33, while 様1102 between them reads
            ' g有無f3(59) with SEL_237.
            If g有無f1(31) = ボタン有り Then
                様10.Enabled = True
                様10.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_183.Enabled = True
                End If
            End If

            If g有無f1(32) = ボタン有り Then
                様1101.Enabled = True
                様1101.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_184.Enabled = True
                End If
            End If

            If g有無f3(59) = ボタン有り Then
                様1102.Enabled = True
                様1102.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_237.Enabled = True
                End If
            End If

            If g有無f1(33) = ボタン有り Then
                様21.Enabled = True
                様21.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_185.Enabled = True
                End If
            End If

            ' 様0100 is the last of the buttons shared with the mode-1 year block. Here it needs
            ' only one of modes 4 to 6, with no lock check.
            If g有無f1(35) = ボタン有り Then
                様0100.Enabled = True
                様0100.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_186.Enabled = True
                End If
            End If

            If g有無f1(36) = ボタン有り Then
                様0102.Enabled = True
                様0102.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_187.Enabled = True
                End If
            End If

            ' The four 交 buttons use consecutive slots 37 to 40 and SEL_188 to SEL_191.
            If g有無f1(37) = ボタン有り Then
                交0404.Enabled = True
                交0404.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_188.Enabled = True
                End If
            End If

            If g有無f1(38) = ボタン有り Then
                交0404B.Enabled = True
                交0404B.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_189.Enabled = True
                End If
            End If

            If g有無f1(39) = ボタン有り Then
                交0405.Enabled = True
                交0405.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_190.Enabled = True
                End If
            End If

            ' SEL_191 is the last selection control this branch enables. The blue pass that
            ' follows runs only inside this mode 4 to 6 branch.
            If g有無f1(40) = ボタン有り Then
                交0405B.Enabled = True
                交0405B.ForeColor = Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_191.Enabled = True
                End If
            End If

            '5th -----------------------------------------------------------------------------

            If gJizen = jon Then

                ' Runs after the black colouring, inside the same branch, so the blue set here
                ' wins. If it were moved before the enable blocks, black would overwrite it. For
                ' example, with mode 6 checked and gJizen = 1, 様070110F ends enabled and blue.
                If g有無f1(10) = ボタン有り Then
                    様070110F.ForeColor = Drawing.Color.Blue
                End If

                ' Uses the same g有無f3(14) slot as the enable block for 様070110FZ. Each slot here
                ' has to stay in step with the one above, or a button could turn blue without
                ' being enabled.
                If g有無f3(14) = ボタン有り Then
                    様070110FZ.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(14) = ボタン有り Then
                    様070110.ForeColor = Drawing.Color.Blue
                End If

                ' The 070210 triple follows, with the same three slots (f1 11, f2 13, f1 44) as
                ' its enable blocks.
                If g有無f1(11) = ボタン有り Then
                    様070210F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f2(13) = ボタン有り Then
                    様070210FZ.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(44) = ボタン有り Then
                    様070210.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(57) = ボタン有り Then
                    様070220F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(58) = ボタン有り Then
                    様070220.ForeColor = Drawing.Color.Blue
                End If

                ' Only the listed 0701 to 0704 buttons are recoloured. 070130 to 070160, 070230 to
                ' 070260, 070330 to 070360 and 070430 to 070460 are left black.
                If g有無f1(12) = ボタン有り Then
                    様070310F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(47) = ボタン有り Then
                    様070310.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(22) = ボタン有り Then
                    様070320F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(23) = ボタン有り Then
                    様070320.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(13) = ボタン有り Then
                    様070410F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(50) = ボタン有り Then
                    様070410.ForeColor = Drawing.Color.Blue
                End If

                ' The 08 series from 080100 to 080400 is recoloured in full, including 080210FZ on
                ' g有無f2(14).
                If g有無f1(17) = ボタン有り Then
                    様080100F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(21) = ボタン有り Then
                    様080100.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(18) = ボタン有り Then
                    様080210F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f2(14) = ボタン有り Then
                    様080210FZ.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(53) = ボタン有り Then
                    様080210.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(60) = ボタン有り Then
                    様080220F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(61) = ボタン有り Then
                    様080220.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(19) = ボタン有り Then
                    様080310F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(56) = ボタン有り Then
                    様080310.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(54) = ボタン有り Then
                    様080320F.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(55) = ボタン有り Then
                    様080320.ForeColor = Drawing.Color.Blue
                End If

                If g有無f1(20) = ボタン有り Then
                    様080400F.ForeColor = Drawing.Color.Blue
                End If

                ' Last recolour. A gJizen other than 1 skips this whole pass and leaves these
                ' buttons black.
                If g有無f1(59) = ボタン有り Then
                    様080400.ForeColor = Drawing.Color.Blue
                End If

            End If

        End If

        ' In Visual Basic, And binds tighter than Or, so this reads as (mode 1 and unlocked) or
        ' (mode 3 and unlocked) or mode 4. With gLock = 1 and mode 4 checked, the bulk button is
        ' enabled; with gLock = 1 and mode 3, it is not. Mode 5 or 6 alone never enables it here.
        If 処理1.Checked = True And gLock = ロック無し Or 処理3.Checked = True And gLock = ロック無し Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If


        ' gLock = 1 hides the naming control and any other value shows it. For example, gLock = 2
        ' shows it while also failing the ロック無し tests above, so neither the mode-1 year buttons
        ' nor the bulk button via modes 1 or 3 come on.
        If gLock = ロックあり Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If

    End Sub


End Class
