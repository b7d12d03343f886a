' Part of the JMENU2 page class: a routine that puts the menu into multi-insurer mode and decides
' which menu buttons, selection boxes and extra commands become usable. It runs as one straight
' pass. First it blanks and locks the single-insurer fields. Then it raises every availability
' flag in g有無f1, g有無f2 and g有無f3, and walks the 処理1 group, the 処理4/5/6 group with its optional
' blue recolouring, and finally 一括処理 and 事業名設定. The flag arrays, gLock and gJizen are not local to
' the routine, so whatever they hold is shared with the rest of the class. The flags are written
' before they are read, so their earlier values at indices 1 to 99 never affect the outcome.
Imports System.Web.UI.WebControls
Imports System.Data.OleDb

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

#Region "共通サブルーチン"

    ''' <summary>
    ''' Switches the menu to multi-insurer mode. It reads the 処理 options, gLock and gJizen as they
    ''' stand at call time. Apart from HCD, it only ever turns controls on: nothing here disables a
    ''' data-set button, a SEL_ box or 一括処理, so anything enabled before the call stays enabled.
    ''' </summary>
    Private Sub Prs_ボタンCtrlFk()
        複数保険者設定.Enabled = True
        複数保険者設定.ForeColor = System.Drawing.Color.Green

        ' The insurer code is disabled and emptied because this mode covers several insurers at
        ' once, so no code typed earlier stays on the page.
        HCD.Enabled = False
        ' The colour is built from red 255, green 255 and blue 192, which gives a pale yellow.
        ' Only Enabled, BackColor and Text change on HCD here, and nothing later in this routine
        ' sets them back, so the box stays locked and tinted until some other code resets it.
        HCD.BackColor = Drawing.Color.FromArgb(255, 255, 192)
        ' The text is cleared as well as disabled. A disabled text box could otherwise keep
        ' showing an old insurer code that no longer matches the multi-insurer label set just
        ' below.
        HCD.Text = ""
        ' HNM shows a fixed label instead of an insurer name, since HCD is blank. The check and
        ' print times just below are cleared for the same reason, so nothing tied to a single
        ' insurer code is left on screen.
        HNM.Text = "複数保険者処理"

        ﾁｪｯｸ日時.Text = ""
        印刷日時.Text = ""

        ' Every flag from 1 to 99 in all three arrays is set to 1 here. As a result, each
        ' g有無f1/f2/f3 test later in this routine passes and every listed item is enabled. The
        ' tests only narrow the list if this loop changes. Index 0 is left as it was. Each array
        ' needs an upper bound of at least 99, or this loop throws.
        For iLP01 As Integer = 1 To 99
            ' g有無f1 supplies the flag for most buttons below, at indices from 1 up to 88. For
            ' example, after this line g有無f1(88) is 1, so 様090040 passes its test later on.
            g有無f1(iLP01) = 1
            ' g有無f2 serves the Z variants and several pairs such as 様070130, 様070230, 様070240,
            ' 様070330, 様070340 and 様070430, at indices 1 to 18, 45 to 49 and 63 to 65.
            g有無f2(iLP01) = 1
            ' g有無f3 is read at only a few indices: 14, 54 to 59 and 73 to 75. Those are the
            ' entries whose SEL_ boxes fall outside the main run, namely SEL_192 and SEL_232 to
            ' SEL_237 and SEL_251 to SEL_253.
            g有無f3(iLP01) = 1
        Next

        ' gLock must be exactly 0; any other value skips this group. These seven controls are
        ' enabled without any flag test. All seven are also enabled below under 処理4/5/6 through
        ' their own flags (3, 4, 42, 43, 41, 62, 35), so either path alone turns them on.
        If 処理1.Checked = True And gLock = 0 Then
            年B.Enabled = True : 年B.ForeColor = System.Drawing.Color.Black
            年C1.Enabled = True : 年C1.ForeColor = System.Drawing.Color.Black
            年C2.Enabled = True : 年C2.ForeColor = System.Drawing.Color.Black
            年C3.Enabled = True : 年C3.ForeColor = System.Drawing.Color.Black
            様0600B0.Enabled = True : 様0600B0.ForeColor = System.Drawing.Color.Black
            様060400.Enabled = True : 様060400.ForeColor = System.Drawing.Color.Black
            様0100.Enabled = True : 様0100.ForeColor = System.Drawing.Color.Black
        End If

        ' Unlike the 処理1 branch, this block does not look at gLock, so its buttons are enabled
        ' even while the page is locked.
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理6.Checked = True Then
            ' Each entry enables one data-set button when its flag is set and resets it to black.
            ' Only under 処理4 does it also enable the matching SEL_ box; under 処理5 or 処理6 the
            ' buttons come on but no SEL_ box does.
            If g有無f1(1) = 1 Then : 様03.Enabled = True : 様03.ForeColor = System.Drawing.Color.Black
                ' 処理4.Checked is read again for each entry, not once for the block. Because every
                ' flag is 1 after the loop above, checking 処理4 turns on every SEL_ box listed in
                ' this block, from SEL_001 through SEL_253. Under 処理5 or 処理6 each SEL_ box keeps
                ' whatever Enabled value it had before the call.
                If 処理4.Checked = True Then : SEL_001.Enabled = True : End If
            End If
            ' 様04 is paired with flag 2 and SEL_002. The first six entries keep flag index and
            ' SEL_ number in the same order, but that match ends at 年C2.
            If g有無f1(2) = 1 Then : 様04.Enabled = True : 様04.ForeColor = System.Drawing.Color.Black
                ' When 処理4 is not checked this inner test fails silently. No Else branch disables
                ' SEL_002, so an earlier True survives the call.
                If 処理4.Checked = True Then : SEL_002.Enabled = True : End If
            End If

            ' Through flag 3 this turns 年B on even when gLock is not 0 and the 処理1 branch above
            ' skipped it.
            If g有無f1(3) = 1 Then : 年B.Enabled = True : 年B.ForeColor = System.Drawing.Color.Black
                ' The 処理1 branch above never touches any SEL_ box. So under 処理1 alone, 年B comes on
                ' but SEL_003 keeps its previous state.
                If 処理4.Checked = True Then : SEL_003.Enabled = True : End If
            End If
            ' 年C1 uses flag 4. It is one of the seven controls that 処理1 with gLock = 0 also
            ' enables directly.
            If g有無f1(4) = 1 Then : 年C1.Enabled = True : 年C1.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_004.Enabled = True : End If
            End If
            ' 年C2 and 年C3 use flags 42 and 43, not 5 and 6, which belong to 年CB and 年G below. For
            ' example, clearing only g有無f1(5) would leave 年CB off while 年C2 would still come on.
            If g有無f1(42) = 1 Then : 年C2.Enabled = True : 年C2.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_005.Enabled = True : End If
            End If
            If g有無f1(43) = 1 Then : 年C3.Enabled = True : 年C3.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_006.Enabled = True : End If
            End If

            ' 年CB and 年G are not in the 処理1 list, so they come on only through this 処理4/5/6 block.
            ' With 処理1 checked alone they keep their earlier state.
            If g有無f1(5) = 1 Then : 年CB.Enabled = True : 年CB.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_007.Enabled = True : End If
            End If
            If g有無f1(6) = 1 Then : 年G.Enabled = True : 年G.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_008.Enabled = True : End If
            End If

            ' 様0500 takes flag 7, while its H variant just below takes 69. The three H variants
            ' use the consecutive flags 69, 70 and 71.
            If g有無f1(7) = 1 Then : 様0500.Enabled = True : 様0500.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_009.Enabled = True : End If
            End If
            ' 様0500H is enabled independently of 様0500. Either can be on while the other is off if
            ' their flags differ.
            If g有無f1(69) = 1 Then : 様0500H.Enabled = True : 様0500H.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_010.Enabled = True : End If
            End If

            ' 様0501 and 様0501H follow the same pattern as the 様0500 pair, with flags 8 and 70 and
            ' SEL_011 and SEL_012.
            If g有無f1(8) = 1 Then : 様0501.Enabled = True : 様0501.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_011.Enabled = True : End If
            End If
            If g有無f1(70) = 1 Then : 様0501H.Enabled = True : 様0501H.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_012.Enabled = True : End If
            End If

            ' 様0502 and 様0502H use flags 9 and 71 and close the run of SEL_ numbers that keeps
            ' step with the button order, which lasts up to SEL_015.
            If g有無f1(9) = 1 Then : 様0502.Enabled = True : 様0502.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_013.Enabled = True : End If
            End If
            If g有無f1(71) = 1 Then : 様0502H.Enabled = True : 様0502H.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_014.Enabled = True : End If
            End If

            ' Flag 10 is tested again in the gJizen block. With gJizen = 1 this button ends Blue,
            ' and with any other gJizen it stays Black.
            If g有無f1(10) = 1 Then : 様070110F.Enabled = True : 様070110F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_015.Enabled = True : End If
            End If
            ' g有無f3(14) and g有無f1(14) are separate flags; an index only has meaning within its own
            ' array. The SEL_ numbers follow neither the order here nor the flag index (SEL_192
            ' sits between SEL_015 and SEL_016). Each button, its flag and its SEL_ box must
            ' therefore be kept together entry by entry.
            If g有無f3(14) = 1 Then : 様070110FZ.Enabled = True : 様070110FZ.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_192.Enabled = True : End If
            End If
            ' 様070110 reads g有無f1(14), while 様070110FZ above reads g有無f3(14). With the current
            ' loop both pass, but they would diverge if either array were set separately.
            If g有無f1(14) = 1 Then : 様070110.Enabled = True : 様070110.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_016.Enabled = True : End If
            End If
            ' From here the flag array switches among f1, f2 and f3 from entry to entry. Copy the
            ' array name as well as the index when adding or moving an entry.
            If g有無f2(1) = 1 Then : 様070130F.Enabled = True : 様070130F.ForeColor = System.Drawing.Color.Black
                ' SEL_029 follows SEL_016 directly in this routine. SEL_017 to SEL_028 are not set
                ' anywhere in this routine.
                If 処理4.Checked = True Then : SEL_029.Enabled = True : End If
            End If
            If g有無f2(2) = 1 Then : 様070130.Enabled = True : 様070130.ForeColor = System.Drawing.Color.Black
                ' 様070130 and its F partner both read g有無f2, and neither appears in the gJizen
                ' list. Under gJizen = 1 they therefore stay Black.
                If 処理4.Checked = True Then : SEL_030.Enabled = True : End If
            End If

            ' The F button of the 070150 pair reads flag 63 and the plain button reads flag 15.
            ' Within a pair the F entry does not always have the lower flag.
            If g有無f1(63) = 1 Then : 様070150F.Enabled = True : 様070150F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_031.Enabled = True : End If
            End If
            If g有無f1(15) = 1 Then : 様070150.Enabled = True : 様070150.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_032.Enabled = True : End If
            End If

            ' 様070160F uses flag 72 and 様070160 uses flag 16, giving SEL_033 and SEL_034.
            If g有無f1(72) = 1 Then : 様070160F.Enabled = True : 様070160F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_033.Enabled = True : End If
            End If
            If g有無f1(16) = 1 Then : 様070160.Enabled = True : 様070160.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_034.Enabled = True : End If
            End If

            ' The 070210 group has three entries, F, FZ and plain, each with its own flag: f1(11),
            ' f2(13) and f1(44). All three are repeated in the gJizen block.
            If g有無f1(11) = 1 Then : 様070210F.Enabled = True : 様070210F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_035.Enabled = True : End If
            End If
            ' FZ entries in this group read g有無f2, except 様070110FZ, which reads g有無f3. Check the
            ' array name when copying an FZ entry.
            If g有無f2(13) = 1 Then : 様070210FZ.Enabled = True : 様070210FZ.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_036.Enabled = True : End If
            End If
            If g有無f1(44) = 1 Then : 様070210.Enabled = True : 様070210.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_037.Enabled = True : End If
            End If

            ' After SEL_037 the numbering jumps to SEL_056. SEL_038 to SEL_055 are not set in this
            ' routine.
            If g有無f1(57) = 1 Then : 様070220F.Enabled = True : 様070220F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_056.Enabled = True : End If
            End If
            If g有無f1(58) = 1 Then : 様070220.Enabled = True : 様070220.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_057.Enabled = True : End If
            End If

            ' The 070230 and 070240 pairs read g有無f2(3) to (6) and are not in the gJizen list, so
            ' they stay Black under gJizen = 1.
            If g有無f2(3) = 1 Then : 様070230F.Enabled = True : 様070230F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_070.Enabled = True : End If
            End If
            If g有無f2(4) = 1 Then : 様070230.Enabled = True : 様070230.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_071.Enabled = True : End If
            End If

            If g有無f2(5) = 1 Then : 様070240F.Enabled = True : 様070240F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_072.Enabled = True : End If
            End If
            If g有無f2(6) = 1 Then : 様070240.Enabled = True : 様070240.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_073.Enabled = True : End If
            End If
            ' 様070250F reads flag 64 and 様070250 reads flag 45. Neither is recoloured by the
            ' gJizen block.
            If g有無f1(64) = 1 Then : 様070250F.Enabled = True : 様070250F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_074.Enabled = True : End If
            End If
            If g有無f1(45) = 1 Then : 様070250.Enabled = True : 様070250.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_075.Enabled = True : End If
            End If

            ' The 070260 pair uses flags 73 and 46 and SEL_076 and SEL_077. It has no gJizen
            ' recolouring.
            If g有無f1(73) = 1 Then : 様070260F.Enabled = True : 様070260F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_076.Enabled = True : End If
            End If
            If g有無f1(46) = 1 Then : 様070260.Enabled = True : 様070260.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_077.Enabled = True : End If
            End If

            ' 様070310F and 様070310 use flags 12 and 47. Both come back in the gJizen block, so
            ' under gJizen = 1 they end Blue.
            If g有無f1(12) = 1 Then : 様070310F.Enabled = True : 様070310F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_078.Enabled = True : End If
            End If
            If g有無f1(47) = 1 Then : 様070310.Enabled = True : 様070310.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_079.Enabled = True : End If
            End If

            ' The numbering jumps from SEL_079 to SEL_092 here. Flags 22 and 23 are also tested
            ' for the Blue colour further down.
            If g有無f1(22) = 1 Then : 様070320F.Enabled = True : 様070320F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_092.Enabled = True : End If
            End If
            If g有無f1(23) = 1 Then : 様070320.Enabled = True : 様070320.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_093.Enabled = True : End If
            End If

            ' The 070330 and 070340 pairs read g有無f2(7) to (10) and stay Black whatever gJizen
            ' holds.
            If g有無f2(7) = 1 Then : 様070330F.Enabled = True : 様070330F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_106.Enabled = True : End If
            End If
            If g有無f2(8) = 1 Then : 様070330.Enabled = True : 様070330.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_107.Enabled = True : End If
            End If

            If g有無f2(9) = 1 Then : 様070340F.Enabled = True : 様070340F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_108.Enabled = True : End If
            End If
            If g有無f2(10) = 1 Then : 様070340.Enabled = True : 様070340.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_109.Enabled = True : End If
            End If
            ' 様070350F uses flag 65 and 様070350 uses flag 48. The 0703x0 F/plain pairs that read
            ' g有無f1 are not all recoloured: 070350 and 070360 stay Black.
            If g有無f1(65) = 1 Then : 様070350F.Enabled = True : 様070350F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_110.Enabled = True : End If
            End If
            If g有無f1(48) = 1 Then : 様070350.Enabled = True : 様070350.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_111.Enabled = True : End If
            End If

            ' The 070360 pair uses flags 74 and 49 and SEL_112 and SEL_113.
            If g有無f1(74) = 1 Then : 様070360F.Enabled = True : 様070360F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_112.Enabled = True : End If
            End If
            If g有無f1(49) = 1 Then : 様070360.Enabled = True : 様070360.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_113.Enabled = True : End If
            End If

            ' 様070410F and 様070410 use flags 13 and 50. This is the last 0704 pair that the gJizen
            ' block turns Blue.
            If g有無f1(13) = 1 Then : 様070410F.Enabled = True : 様070410F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_114.Enabled = True : End If
            End If
            If g有無f1(50) = 1 Then : 様070410.Enabled = True : 様070410.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_115.Enabled = True : End If
            End If

            ' The 070430 pair reads g有無f2(11) and (12), and the numbering jumps from SEL_115 to
            ' SEL_128.
            If g有無f2(11) = 1 Then : 様070430F.Enabled = True : 様070430F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_128.Enabled = True : End If
            End If
            If g有無f2(12) = 1 Then : 様070430.Enabled = True : 様070430.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_129.Enabled = True : End If
            End If

            ' The 070450 and 070460 pairs use flags 66, 51, 75 and 52. Neither pair is recoloured.
            If g有無f1(66) = 1 Then : 様070450F.Enabled = True : 様070450F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_130.Enabled = True : End If
            End If
            If g有無f1(51) = 1 Then : 様070450.Enabled = True : 様070450.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_131.Enabled = True : End If
            End If
            If g有無f1(75) = 1 Then : 様070460F.Enabled = True : 様070460F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_132.Enabled = True : End If
            End If
            If g有無f1(52) = 1 Then : 様070460.Enabled = True : 様070460.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_133.Enabled = True : End If
            End If

            ' Every button in the 0801 to 0804 series that is enabled from here down to 様080400 is
            ' repeated in the gJizen block, so under gJizen = 1 all of them end Blue.
            If g有無f1(17) = 1 Then : 様080100F.Enabled = True : 様080100F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_134.Enabled = True : End If
            End If
            If g有無f1(21) = 1 Then : 様080100.Enabled = True : 様080100.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_135.Enabled = True : End If
            End If

            If g有無f1(18) = 1 Then : 様080210F.Enabled = True : 様080210F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_136.Enabled = True : End If
            End If
            ' 様080210FZ reads g有無f2(14), the same array and index that its Blue test uses in the
            ' gJizen block.
            If g有無f2(14) = 1 Then : 様080210FZ.Enabled = True : 様080210FZ.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_137.Enabled = True : End If
            End If
            If g有無f1(53) = 1 Then : 様080210.Enabled = True : 様080210.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_138.Enabled = True : End If
            End If

            ' The 080220 pair uses flags 60 and 61. They sit between the 080210 and 080310 groups
            ' in the SEL_ numbering as well.
            If g有無f1(60) = 1 Then : 様080220F.Enabled = True : 様080220F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_139.Enabled = True : End If
            End If
            If g有無f1(61) = 1 Then : 様080220.Enabled = True : 様080220.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_140.Enabled = True : End If
            End If

            ' 様080310F uses flag 19 and 様080310 uses flag 56, giving SEL_141 and SEL_142.
            If g有無f1(19) = 1 Then : 様080310F.Enabled = True : 様080310F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_141.Enabled = True : End If
            End If
            If g有無f1(56) = 1 Then : 様080310.Enabled = True : 様080310.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_142.Enabled = True : End If
            End If

            ' The 080320 pair uses flags 54 and 55, SEL_143 and SEL_144.
            If g有無f1(54) = 1 Then : 様080320F.Enabled = True : 様080320F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_143.Enabled = True : End If
            End If
            If g有無f1(55) = 1 Then : 様080320.Enabled = True : 様080320.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_144.Enabled = True : End If
            End If

            ' 様080400F uses flag 20 and 様080400 uses flag 59. These are the last entries that the
            ' gJizen block recolours.
            If g有無f1(20) = 1 Then : 様080400F.Enabled = True : 様080400F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_145.Enabled = True : End If
            End If
            If g有無f1(59) = 1 Then : 様080400.Enabled = True : 様080400.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_146.Enabled = True : End If
            End If

            ' From the 0600 series on, no button is recoloured by the gJizen block, so everything
            ' enabled from here down stays Black.
            If g有無f1(24) = 1 Then : 様060010.Enabled = True : 様060010.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_147.Enabled = True : End If
            End If
            If g有無f2(15) = 1 Then : 様060010Z.Enabled = True : 様060010Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_148.Enabled = True : End If
            End If
            ' 様060020 to 様060060 use the scattered f1 flags 76, 85, 86, 67 and 77, while their
            ' SEL_ boxes run in sequence from SEL_149 to SEL_153.
            If g有無f1(76) = 1 Then : 様060020.Enabled = True : 様060020.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_149.Enabled = True : End If
            End If
            If g有無f1(85) = 1 Then : 様060030.Enabled = True : 様060030.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_150.Enabled = True : End If
            End If
            If g有無f1(86) = 1 Then : 様060040.Enabled = True : 様060040.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_151.Enabled = True : End If
            End If
            If g有無f1(67) = 1 Then : 様060050.Enabled = True : 様060050.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_152.Enabled = True : End If
            End If
            If g有無f1(77) = 1 Then : 様060060.Enabled = True : 様060060.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_153.Enabled = True : End If
            End If
            ' 様0600B0 is also enabled by the 処理1 branch. Under 処理4 only this entry turns on
            ' SEL_154.
            If g有無f1(41) = 1 Then : 様0600B0.Enabled = True : 様0600B0.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_154.Enabled = True : End If
            End If
            If g有無f1(25) = 1 Then : 様060110.Enabled = True : 様060110.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_155.Enabled = True : End If
            End If
            If g有無f2(16) = 1 Then : 様060110Z.Enabled = True : 様060110Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_156.Enabled = True : End If
            End If
            ' The 060111 and 060112 buttons and their Z variants read g有無f2 at 45, 46, 63 and 64,
            ' giving SEL_157 to SEL_160.
            If g有無f2(45) = 1 Then : 様060111.Enabled = True : 様060111.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_157.Enabled = True : End If
            End If
            If g有無f2(46) = 1 Then : 様060111Z.Enabled = True : 様060111Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_158.Enabled = True : End If
            End If
            If g有無f2(63) = 1 Then : 様060112.Enabled = True : 様060112.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_159.Enabled = True : End If
            End If
            If g有無f2(64) = 1 Then : 様060112Z.Enabled = True : 様060112Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_160.Enabled = True : End If
            End If
            ' 様060113 and 様060113Z read g有無f3(54) and (55) and map to SEL_232 and SEL_233, well
            ' outside the SEL_15x range of their neighbours.
            If g有無f3(54) = 1 Then : 様060113.Enabled = True : 様060113.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_232.Enabled = True : End If
            End If
            If g有無f3(55) = 1 Then : 様060113Z.Enabled = True : 様060113Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_233.Enabled = True : End If
            End If
            ' 様060114 and 様060114Z read g有無f3(73) and (74) and map to SEL_251 and SEL_252.
            If g有無f3(73) = 1 Then : 様060114.Enabled = True : 様060114.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_251.Enabled = True : End If
            End If
            If g有無f3(74) = 1 Then : 様060114Z.Enabled = True : 様060114Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_252.Enabled = True : End If
            End If
            If g有無f1(78) = 1 Then : 様060120.Enabled = True : 様060120.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_161.Enabled = True : End If
            End If
            If g有無f2(47) = 1 Then : 様060121.Enabled = True : 様060121.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_162.Enabled = True : End If
            End If
            If g有無f2(65) = 1 Then : 様060122.Enabled = True : 様060122.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_163.Enabled = True : End If
            End If
            ' 様060123 and 様060124 read g有無f3(56) and (75). They map to SEL_234 and SEL_253, the
            ' highest SEL_ number set in this routine.
            If g有無f3(56) = 1 Then : 様060123.Enabled = True : 様060123.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_234.Enabled = True : End If
            End If
            If g有無f3(75) = 1 Then : 様060124.Enabled = True : 様060124.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_253.Enabled = True : End If
            End If
            If g有無f1(26) = 1 Then : 様060210.Enabled = True : 様060210.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_164.Enabled = True : End If
            End If
            If g有無f2(17) = 1 Then : 様060210Z.Enabled = True : 様060210Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_165.Enabled = True : End If
            End If
            If g有無f1(79) = 1 Then : 様060220.Enabled = True : 様060220.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_166.Enabled = True : End If
            End If
            If g有無f1(27) = 1 Then : 様060310.Enabled = True : 様060310.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_167.Enabled = True : End If
            End If
            If g有無f2(18) = 1 Then : 様060310Z.Enabled = True : 様060310Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_168.Enabled = True : End If
            End If
            If g有無f1(80) = 1 Then : 様060320.Enabled = True : 様060320.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_169.Enabled = True : End If
            End If
            ' 様060400 reads flag 62. It is the last of the seven controls that the 処理1 branch also
            ' enables.
            If g有無f1(62) = 1 Then : 様060400.Enabled = True : 様060400.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_170.Enabled = True : End If
            End If
            ' The 0900 series follows the same layout as the 0600 series, with f1 flags for the
            ' base buttons and f2 or f3 flags for the 111, 112, 121 and 122 variants.
            If g有無f1(28) = 1 Then : 様090010.Enabled = True : 様090010.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_171.Enabled = True : End If
            End If
            If g有無f1(81) = 1 Then : 様090020.Enabled = True : 様090020.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_172.Enabled = True : End If
            End If
            If g有無f1(87) = 1 Then : 様090030.Enabled = True : 様090030.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_173.Enabled = True : End If
            End If
            If g有無f1(88) = 1 Then : 様090040.Enabled = True : 様090040.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_174.Enabled = True : End If
            End If
            If g有無f1(68) = 1 Then : 様090050.Enabled = True : 様090050.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_175.Enabled = True : End If
            End If
            If g有無f1(82) = 1 Then : 様090060.Enabled = True : 様090060.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_176.Enabled = True : End If
            End If
            If g有無f1(29) = 1 Then : 様090110.Enabled = True : 様090110.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_177.Enabled = True : End If
            End If
            If g有無f2(48) = 1 Then : 様090111.Enabled = True : 様090111.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_178.Enabled = True : End If
            End If
            ' 様090112 reads g有無f3(57) and maps to SEL_235, while 様090122 below reads g有無f3(58) and
            ' maps to SEL_236.
            If g有無f3(57) = 1 Then : 様090112.Enabled = True : 様090112.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_235.Enabled = True : End If
            End If
            If g有無f1(83) = 1 Then : 様090120.Enabled = True : 様090120.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_179.Enabled = True : End If
            End If
            If g有無f2(49) = 1 Then : 様090121.Enabled = True : 様090121.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_180.Enabled = True : End If
            End If
            If g有無f3(58) = 1 Then : 様090122.Enabled = True : 様090122.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_236.Enabled = True : End If
            End If
            If g有無f1(30) = 1 Then : 様090210.Enabled = True : 様090210.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_181.Enabled = True : End If
            End If
            If g有無f1(84) = 1 Then : 様090220.Enabled = True : 様090220.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_182.Enabled = True : End If
            End If
            ' 様10 and 様1101 use flags 31 and 32. 様1102 uses g有無f3(59) and SEL_237.
            If g有無f1(31) = 1 Then : 様10.Enabled = True : 様10.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_183.Enabled = True : End If
            End If
            If g有無f1(32) = 1 Then : 様1101.Enabled = True : 様1101.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_184.Enabled = True : End If
            End If
            If g有無f3(59) = 1 Then : 様1102.Enabled = True : 様1102.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_237.Enabled = True : End If
            End If
            If g有無f1(33) = 1 Then : 様21.Enabled = True : 様21.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_185.Enabled = True : End If
            End If

            ' 様0100 reads flag 35 and is also enabled by the 処理1 branch. Under 処理4 it additionally
            ' enables SEL_186.
            If g有無f1(35) = 1 Then : 様0100.Enabled = True : 様0100.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_186.Enabled = True : End If
            End If
            If g有無f1(36) = 1 Then : 様0102.Enabled = True : 様0102.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_187.Enabled = True : End If
            End If
            ' The four 交 buttons use the consecutive flags 37 to 40 and SEL_188 to SEL_191.
            ' SEL_191 is the last number in this sequence before the separate SEL_192.
            If g有無f1(37) = 1 Then : 交0404.Enabled = True : 交0404.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_188.Enabled = True : End If
            End If
            If g有無f1(38) = 1 Then : 交0404B.Enabled = True : 交0404B.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_189.Enabled = True : End If
            End If
            If g有無f1(39) = 1 Then : 交0405.Enabled = True : 交0405.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_190.Enabled = True : End If
            End If
            If g有無f1(40) = 1 Then : 交0405B.Enabled = True : 交0405B.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then : SEL_191.Enabled = True : End If
            End If
            '受診年月別データ件数把握(被保検索用)
            様07011K.Enabled = True : 様07011K.ForeColor = System.Drawing.Color.Black
            様07021K.Enabled = True : 様07021K.ForeColor = System.Drawing.Color.Black
            様07022K.Enabled = True : 様07022K.ForeColor = System.Drawing.Color.Black
            様07031K.Enabled = True : 様07031K.ForeColor = System.Drawing.Color.Black
            様07032K.Enabled = True : 様07032K.ForeColor = System.Drawing.Color.Black
            様07041K.Enabled = True : 様07041K.ForeColor = System.Drawing.Color.Black

            ' This must come after the Black assignments above, or they would overwrite the Blue.
            ' Each test repeats the one that enabled the same control, so only controls enabled in
            ' this pass turn blue; keep the two lists in step when a pair is added. Only gJizen
            ' equal to exactly 1 applies the colour. Because this sits inside the 処理4/5/6 block,
            ' an item enabled only by the 処理1 branch stays black.
            If gJizen = 1 Then
                ' If gJizen is 1 and g有無f1(10) is 1, 様070110F ends Blue; the earlier Black
                ' assignment in this pass is overwritten.
                If g有無f1(10) = 1 Then : 様070110F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f3(14) = 1 Then : 様070110FZ.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(14) = 1 Then : 様070110.ForeColor = System.Drawing.Color.Blue : End If

                ' The three 070210 tests here must use the same arrays as their enabling tests,
                ' f1, f2 and f1. Otherwise a button that was not enabled in this pass could still
                ' turn Blue.
                If g有無f1(11) = 1 Then : 様070210F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f2(13) = 1 Then : 様070210FZ.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(44) = 1 Then : 様070210.ForeColor = System.Drawing.Color.Blue : End If

                ' The 070220 pair is recoloured with flags 57 and 58, the same flags that enabled
                ' it above.
                If g有無f1(57) = 1 Then : 様070220F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(58) = 1 Then : 様070220.ForeColor = System.Drawing.Color.Blue : End If

                ' 070310 uses flags 12 and 47, the same flags as its enabling entries.
                If g有無f1(12) = 1 Then : 様070310F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(47) = 1 Then : 様070310.ForeColor = System.Drawing.Color.Blue : End If

                ' 070320 uses flags 22 and 23, the same flags as its enabling entries.
                If g有無f1(22) = 1 Then : 様070320F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(23) = 1 Then : 様070320.ForeColor = System.Drawing.Color.Blue : End If

                ' 070410 uses flags 13 and 50. No 0704 pair after it is recoloured.
                If g有無f1(13) = 1 Then : 様070410F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(50) = 1 Then : 様070410.ForeColor = System.Drawing.Color.Blue : End If

                ' 080100 uses flags 17 and 21, the same flags as its enabling entries.
                If g有無f1(17) = 1 Then : 様080100F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(21) = 1 Then : 様080100.ForeColor = System.Drawing.Color.Blue : End If

                ' The three 080210 tests use f1(18), f2(14) and f1(53), matching their enabling
                ' entries array by array.
                If g有無f1(18) = 1 Then : 様080210F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f2(14) = 1 Then : 様080210FZ.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(53) = 1 Then : 様080210.ForeColor = System.Drawing.Color.Blue : End If

                ' 080220 uses flags 60 and 61, the same flags as its enabling entries.
                If g有無f1(60) = 1 Then : 様080220F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(61) = 1 Then : 様080220.ForeColor = System.Drawing.Color.Blue : End If

                ' 080310 uses flags 19 and 56, the same flags as its enabling entries.
                If g有無f1(19) = 1 Then : 様080310F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(56) = 1 Then : 様080310.ForeColor = System.Drawing.Color.Blue : End If

                ' 080320 uses flags 54 and 55, the same flags as its enabling entries.
                If g有無f1(54) = 1 Then : 様080320F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(55) = 1 Then : 様080320.ForeColor = System.Drawing.Color.Blue : End If

                ' 080400 uses flags 20 and 59, the last pair tested before the six 件数 buttons,
                ' which turn Blue without any flag test.
                If g有無f1(20) = 1 Then : 様080400F.ForeColor = System.Drawing.Color.Blue : End If
                If g有無f1(59) = 1 Then : 様080400.ForeColor = System.Drawing.Color.Blue : End If

                '受診年月別データ件数把握(被保検索用)
                様07011K.ForeColor = System.Drawing.Color.Blue
                様07021K.ForeColor = System.Drawing.Color.Blue
                様07022K.ForeColor = System.Drawing.Color.Blue
                様07031K.ForeColor = System.Drawing.Color.Blue
                様07032K.ForeColor = System.Drawing.Color.Blue
                様07041K.ForeColor = System.Drawing.Color.Blue
            End If
        End If

        ' 処理4 enables 一括処理 regardless of gLock, while 処理1 and 処理3 need gLock = 0. 処理5 and 処理6
        ' never enable it here. Nothing in this routine turns it off again.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or (処理4.Checked = True) Then '1:一括処理での更新,3:広域保険者送信は常に表示 2012.08.31
            一括処理.Enabled = True : 一括処理.ForeColor = System.Drawing.Color.Navy
        End If
        ' Only gLock = 1 hides the business-name setting. Any other value shows it, including
        ' values other than 0 that still block the gLock = 0 branches above.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If
    End Sub


#End Region

End Class
