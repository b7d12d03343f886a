' Decides, on each call, which action buttons and SEL_ selection checkboxes on the menu page can
' be used. It bases this on which 処理 options are checked and on the page-wide values gLock,
' gJizen, g状況f and g有無f, which are only read here. Prs_ボタンCtrl first runs two reset helpers, then
' each checked option's block switches on its own set of controls and gives them their active
' colour, and finally it sets the caption of 一括処理 and the visibility of 集計保険者. The CheckedChanged
' handlers of 処理1, 処理2 and 処理3 each rerun that whole pass, so the page is rebuilt from the current
' state each time. The option blocks are separate Ifs, not ElseIf, so if several options are
' checked at once their enablings add up.
Imports System.Web.UI.WebControls

Partial Public Class JMENU3
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets Enabled, colour and caption for the menu controls from scratch on every call. Enabled
    ''' is only ever set to True here, so the result depends on starting from the state the reset
    ''' calls leave. The active colours are Black for report buttons, Navy for 一括処理 and Green for
    ''' 集計保険者.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()

        ' Counter used only by the SEL_ cleanup loop inside the 処理4 block.
        Dim i As Integer

        '****************
        ' 初期化
        '****************
        Call Prs_ボタンCtrlOff()
        ' Both reset calls must run before the blocks below. Those blocks only switch controls on,
        ' so a control enabled on an earlier postback would otherwise stay enabled after the user
        ' changes option.
        Call Prs_ClientCtrl()

        '*****************
        ' 制御
        '*****************
        If (処理1.Checked = True And gLock = 0) Then
            ' Under 処理1, 一括処理 needs four conditions together: gLock = 0, gJizen = 2, g状況f(2) = 1
            ' and g状況f(3) = 0. For example, with g状況f(2) = 1 and g状況f(3) = 1 it stays as the reset
            ' left it. VB's And evaluates both sides, so every operand is read even when an
            ' earlier one is False.
            If (gJizen = 2 And g状況f(2) = 1 And g状況f(3) = 0) Then
                一括処理.Enabled = True
                一括処理.ForeColor = Drawing.Color.Navy
            End If
        End If

        ' 処理2 also requires gLock = 0. Unlike 処理3 and 処理4, it enables a fixed list without looking
        ' at any g有無f flag.
        If (処理2.Checked = True And gLock = 0) Then
            ' With gJizen = 2, this enables the 県 variants of 年B to 年CB, six 別 buttons and 年G.
            ' With any other gJizen value, only 別0601市 and 別0602市 come on. Either way, 集計保険者
            ' (Green) and 一括処理 (Navy) are enabled after this If.
            If (gJizen = 2) Then
                年B県.Enabled = True
                年B県.ForeColor = Drawing.Color.Black
                年C1県.Enabled = True
                年C1県.ForeColor = Drawing.Color.Black
                年C2県.Enabled = True
                年C2県.ForeColor = Drawing.Color.Black
                年C3県.Enabled = True
                年C3県.ForeColor = Drawing.Color.Black
                年CB県.Enabled = True
                年CB県.ForeColor = Drawing.Color.Black
                別0401.Enabled = True
                別0401.ForeColor = Drawing.Color.Black
                別0501.Enabled = True
                別0501.ForeColor = Drawing.Color.Black
                別05021.Enabled = True
                別05021.ForeColor = Drawing.Color.Black
                別0503.Enabled = True
                別0503.ForeColor = Drawing.Color.Black
                別0513.Enabled = True
                別0513.ForeColor = Drawing.Color.Black
                別0801.Enabled = True
                別0801.ForeColor = Drawing.Color.Black
                年G.Enabled = True
                年G.ForeColor = Drawing.Color.Black
            Else
                別0601市.Enabled = True
                別0601市.ForeColor = Drawing.Color.Black
                別0602市.Enabled = True
                別0602市.ForeColor = Drawing.Color.Black
            End If
            集計保険者.Enabled = True
            集計保険者.ForeColor = Drawing.Color.Green
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
        End If

        ' 処理3 has no gLock test, so it still enables buttons when gLock is 1. A button comes on
        ' only when its g有無f entry equals exactly 1; a value such as 0 or 2 leaves it off. This
        ' block never touches 一括処理 or the SEL_ boxes.
        If (処理3.Checked = True) Then
            ' gJizen = 2 selects the larger set, keyed by flags 1–15, 30–36, 54, 77, 78, 85 and
            ' 86. Any other gJizen consults only flags 48–51.
            If gJizen = 2 Then
                ' Flags 1 to 15 run in threes over 県, 市 and 組 for 年B, 年C1, 年C2, 年C3 and 年CB. For
                ' example, index 7 is 年C2県, 8 is 年C2市 and 9 is 年C2組.
                If g有無f(1) = 1 Then
                    年B県.Enabled = True
                    年B県.ForeColor = Drawing.Color.Black
                End If
                If g有無f(2) = 1 Then
                    年B市.Enabled = True
                    年B市.ForeColor = Drawing.Color.Black
                End If
                If g有無f(3) = 1 Then
                    年B組.Enabled = True
                    年B組.ForeColor = Drawing.Color.Black
                End If
                If g有無f(4) = 1 Then
                    年C1県.Enabled = True
                    年C1県.ForeColor = Drawing.Color.Black
                End If
                If g有無f(5) = 1 Then
                    年C1市.Enabled = True
                    年C1市.ForeColor = Drawing.Color.Black
                End If
                If g有無f(6) = 1 Then
                    年C1組.Enabled = True
                    年C1組.ForeColor = Drawing.Color.Black
                End If
                If g有無f(7) = 1 Then
                    年C2県.Enabled = True
                    年C2県.ForeColor = Drawing.Color.Black
                End If
                If g有無f(8) = 1 Then
                    年C2市.Enabled = True
                    年C2市.ForeColor = Drawing.Color.Black
                End If
                If g有無f(9) = 1 Then
                    年C2組.Enabled = True
                    年C2組.ForeColor = Drawing.Color.Black
                End If
                If g有無f(10) = 1 Then
                    年C3県.Enabled = True
                    年C3県.ForeColor = Drawing.Color.Black
                End If
                If g有無f(11) = 1 Then
                    年C3市.Enabled = True
                    年C3市.ForeColor = Drawing.Color.Black
                End If
                If g有無f(12) = 1 Then
                    年C3組.Enabled = True
                    年C3組.ForeColor = Drawing.Color.Black
                End If
                If g有無f(13) = 1 Then
                    年CB県.Enabled = True
                    年CB県.ForeColor = Drawing.Color.Black
                End If
                If g有無f(14) = 1 Then
                    年CB市.Enabled = True
                    年CB市.ForeColor = Drawing.Color.Black
                End If
                If g有無f(15) = 1 Then
                    年CB組.Enabled = True
                    年CB組.ForeColor = Drawing.Color.Black
                End If

                ' Indices 30–36 map in order to 別0501 and then 別05021 to 別05026. Indices 16–29 and
                ' 37–47 are not tested in this block, so those buttons stay off under 処理3.
                If g有無f(30) = 1 Then
                    別0501.Enabled = True
                    別0501.ForeColor = Drawing.Color.Black
                End If
                If g有無f(31) = 1 Then
                    別05021.Enabled = True
                    別05021.ForeColor = Drawing.Color.Black
                End If
                If g有無f(32) = 1 Then
                    別05022.Enabled = True
                    別05022.ForeColor = Drawing.Color.Black
                End If
                If g有無f(33) = 1 Then
                    別05023.Enabled = True
                    別05023.ForeColor = Drawing.Color.Black
                End If
                If g有無f(34) = 1 Then
                    別05024.Enabled = True
                    別05024.ForeColor = Drawing.Color.Black
                End If
                If g有無f(35) = 1 Then
                    別05025.Enabled = True
                    別05025.ForeColor = Drawing.Color.Black
                End If
                If g有無f(36) = 1 Then
                    別05026.Enabled = True
                    別05026.ForeColor = Drawing.Color.Black
                End If
                ' 年G uses index 54 in every block that reads flags, so the same flag governs it
                ' under 処理3 and 処理4.
                If g有無f(54) = 1 Then
                    年G.Enabled = True
                    年G.ForeColor = Drawing.Color.Black
                End If

                ' Indices 77, 78, 85 and 86 are the only 様 and 交 entries 処理3 tests. Buttons tied
                ' to 55–76, 79–84 and 87 stay off here.
                If g有無f(77) = 1 Then
                    様06B.Enabled = True
                    様06B.ForeColor = Drawing.Color.Black
                End If

                If g有無f(78) = 1 Then
                    様0901.Enabled = True
                    様0901.ForeColor = Drawing.Color.Black
                End If

                If g有無f(85) = 1 Then
                    様01.Enabled = True
                    様01.ForeColor = Drawing.Color.Black
                End If

                If g有無f(86) = 1 Then
                    交0401.Enabled = True
                    交0401.ForeColor = Drawing.Color.Black
                End If
            Else
                ' When gJizen is not 2, indices 48–51 cover the 市 and 組 variants of 別0601 and
                ' 別0602, in that order.
                If g有無f(48) = 1 Then
                    別0601市.Enabled = True
                    別0601市.ForeColor = Drawing.Color.Black
                End If
                If g有無f(49) = 1 Then
                    別0601組.Enabled = True
                    別0601組.ForeColor = Drawing.Color.Black
                End If
                If g有無f(50) = 1 Then
                    別0602市.Enabled = True
                    別0602市.ForeColor = Drawing.Color.Black
                End If
                If g有無f(51) = 1 Then
                    別0602組.Enabled = True
                    別0602組.ForeColor = Drawing.Color.Black
                End If

            End If
        End If

        ' 処理4 reads the same g有無f flags as 処理3 but over the full range. Each button it enables
        ' also gets its SEL_ checkbox enabled, named by the same index in three digits; for
        ' example, flag 16 enables 別0401 and SEL_016.
        If (処理4.Checked = True) Then
            ' As in 処理3, gJizen = 2 picks the large set, and any other value falls to the four
            ' 別0601/別0602 entries in the Else branch.
            If gJizen = 2 Then
                If g有無f(1) = 1 Then
                    年B県.Enabled = True
                    年B県.ForeColor = Drawing.Color.Black
                    ' A SEL_ box is enabled only together with its button, so under 処理4 every
                    ' selectable checkbox has a usable report next to it.
                    SEL_001.Enabled = True
                End If
                If g有無f(2) = 1 Then
                    年B市.Enabled = True
                    年B市.ForeColor = Drawing.Color.Black
                    SEL_002.Enabled = True
                End If
                If g有無f(3) = 1 Then
                    年B組.Enabled = True
                    年B組.ForeColor = Drawing.Color.Black
                    SEL_003.Enabled = True
                End If
                If g有無f(4) = 1 Then
                    年C1県.Enabled = True
                    年C1県.ForeColor = Drawing.Color.Black
                    SEL_004.Enabled = True
                End If
                If g有無f(5) = 1 Then
                    年C1市.Enabled = True
                    年C1市.ForeColor = Drawing.Color.Black
                    SEL_005.Enabled = True
                End If
                If g有無f(6) = 1 Then
                    年C1組.Enabled = True
                    年C1組.ForeColor = Drawing.Color.Black
                    SEL_006.Enabled = True
                End If
                If g有無f(7) = 1 Then
                    年C2県.Enabled = True
                    年C2県.ForeColor = Drawing.Color.Black
                    SEL_007.Enabled = True
                End If
                If g有無f(8) = 1 Then
                    年C2市.Enabled = True
                    年C2市.ForeColor = Drawing.Color.Black
                    SEL_008.Enabled = True
                End If
                If g有無f(9) = 1 Then
                    年C2組.Enabled = True
                    年C2組.ForeColor = Drawing.Color.Black
                    SEL_009.Enabled = True
                End If
                If g有無f(10) = 1 Then
                    年C3県.Enabled = True
                    年C3県.ForeColor = Drawing.Color.Black
                    SEL_010.Enabled = True
                End If
                If g有無f(11) = 1 Then
                    年C3市.Enabled = True
                    年C3市.ForeColor = Drawing.Color.Black
                    SEL_011.Enabled = True
                End If
                If g有無f(12) = 1 Then
                    年C3組.Enabled = True
                    年C3組.ForeColor = Drawing.Color.Black
                    SEL_012.Enabled = True
                End If
                If g有無f(13) = 1 Then
                    年CB県.Enabled = True
                    年CB県.ForeColor = Drawing.Color.Black
                    SEL_013.Enabled = True
                End If
                If g有無f(14) = 1 Then
                    年CB市.Enabled = True
                    年CB市.ForeColor = Drawing.Color.Black
                    SEL_014.Enabled = True
                End If
                If g有無f(15) = 1 Then
                    年CB組.Enabled = True
                    年CB組.ForeColor = Drawing.Color.Black
                    SEL_015.Enabled = True
                End If

                ' Indices 16–29 walk the 別04 buttons in listed order. The list jumps from 別0409 at
                ' 24 to 別0412 at 25, so the index and the report number do not line up.
                If g有無f(16) = 1 Then
                    別0401.Enabled = True
                    別0401.ForeColor = Drawing.Color.Black
                    SEL_016.Enabled = True
                End If
                If g有無f(17) = 1 Then
                    別0402.Enabled = True
                    別0402.ForeColor = Drawing.Color.Black
                    SEL_017.Enabled = True
                End If
                If g有無f(18) = 1 Then
                    別0403.Enabled = True
                    別0403.ForeColor = Drawing.Color.Black
                    SEL_018.Enabled = True
                End If
                If g有無f(19) = 1 Then
                    別0404.Enabled = True
                    別0404.ForeColor = Drawing.Color.Black
                    SEL_019.Enabled = True
                End If
                If g有無f(20) = 1 Then
                    別0405.Enabled = True
                    別0405.ForeColor = Drawing.Color.Black
                    SEL_020.Enabled = True
                End If
                If g有無f(21) = 1 Then
                    別0406.Enabled = True
                    別0406.ForeColor = Drawing.Color.Black
                    SEL_021.Enabled = True
                End If
                If g有無f(22) = 1 Then
                    別0407.Enabled = True
                    別0407.ForeColor = Drawing.Color.Black
                    SEL_022.Enabled = True
                End If
                If g有無f(23) = 1 Then
                    別0408.Enabled = True
                    別0408.ForeColor = Drawing.Color.Black
                    SEL_023.Enabled = True
                End If
                If g有無f(24) = 1 Then
                    別0409.Enabled = True
                    別0409.ForeColor = Drawing.Color.Black
                    SEL_024.Enabled = True
                End If
                If g有無f(25) = 1 Then
                    別0412.Enabled = True
                    別0412.ForeColor = Drawing.Color.Black
                    SEL_025.Enabled = True
                End If
                If g有無f(26) = 1 Then
                    別0413.Enabled = True
                    別0413.ForeColor = Drawing.Color.Black
                    SEL_026.Enabled = True
                End If
                If g有無f(27) = 1 Then
                    別0414.Enabled = True
                    別0414.ForeColor = Drawing.Color.Black
                    SEL_027.Enabled = True
                End If
                If g有無f(28) = 1 Then
                    別0415.Enabled = True
                    別0415.ForeColor = Drawing.Color.Black
                    SEL_028.Enabled = True
                End If
                If g有無f(29) = 1 Then
                    別0417.Enabled = True
                    別0417.ForeColor = Drawing.Color.Black
                    SEL_029.Enabled = True
                End If
                ' 別0418 and 別0419 use indices 88 and 89, outside the 16–29 run of the other 別04
                ' buttons. SEL_088 and SEL_089 are paired with them to match.
                If g有無f(88) = 1 Then
                    別0418.Enabled = True
                    別0418.ForeColor = Drawing.Color.Black
                    SEL_088.Enabled = True
                End If
                If g有無f(89) = 1 Then
                    別0419.Enabled = True
                    別0419.ForeColor = Drawing.Color.Black
                    SEL_089.Enabled = True
                End If
                ' This entry reads the flag at index 選択数 rather than a literal index, and pairs
                ' with SEL_090.
                If g有無f(選択数) = 1 Then
                    別0420.Enabled = True
                    別0420.ForeColor = Drawing.Color.Black
                    SEL_090.Enabled = True
                End If

                If g有無f(30) = 1 Then
                    別0501.Enabled = True
                    別0501.ForeColor = Drawing.Color.Black
                    SEL_030.Enabled = True
                End If
                If g有無f(31) = 1 Then
                    別05021.Enabled = True
                    別05021.ForeColor = Drawing.Color.Black
                    SEL_031.Enabled = True
                End If
                If g有無f(32) = 1 Then
                    別05022.Enabled = True
                    別05022.ForeColor = Drawing.Color.Black
                    SEL_032.Enabled = True
                End If
                If g有無f(33) = 1 Then
                    別05023.Enabled = True
                    別05023.ForeColor = Drawing.Color.Black
                    SEL_033.Enabled = True
                End If
                If g有無f(34) = 1 Then
                    別05024.Enabled = True
                    別05024.ForeColor = Drawing.Color.Black
                    SEL_034.Enabled = True
                End If
                If g有無f(35) = 1 Then
                    別05025.Enabled = True
                    別05025.ForeColor = Drawing.Color.Black
                    SEL_035.Enabled = True
                End If
                If g有無f(36) = 1 Then
                    別05026.Enabled = True
                    別05026.ForeColor = Drawing.Color.Black
                    SEL_036.Enabled = True
                End If
                ' Indices 37–47 run from 別0503 to 別0513 without gaps, one index per report number.
                If g有無f(37) = 1 Then
                    別0503.Enabled = True
                    別0503.ForeColor = Drawing.Color.Black
                    SEL_037.Enabled = True
                End If
                If g有無f(38) = 1 Then
                    別0504.Enabled = True
                    別0504.ForeColor = Drawing.Color.Black
                    SEL_038.Enabled = True
                End If
                If g有無f(39) = 1 Then
                    別0505.Enabled = True
                    別0505.ForeColor = Drawing.Color.Black
                    SEL_039.Enabled = True
                End If
                If g有無f(40) = 1 Then
                    別0506.Enabled = True
                    別0506.ForeColor = Drawing.Color.Black
                    SEL_040.Enabled = True
                End If
                If g有無f(41) = 1 Then
                    別0507.Enabled = True
                    別0507.ForeColor = Drawing.Color.Black
                    SEL_041.Enabled = True
                End If
                If g有無f(42) = 1 Then
                    別0508.Enabled = True
                    別0508.ForeColor = Drawing.Color.Black
                    SEL_042.Enabled = True
                End If
                If g有無f(43) = 1 Then
                    別0509.Enabled = True
                    別0509.ForeColor = Drawing.Color.Black
                    SEL_043.Enabled = True
                End If
                If g有無f(44) = 1 Then
                    別0510.Enabled = True
                    別0510.ForeColor = Drawing.Color.Black
                    SEL_044.Enabled = True
                End If
                If g有無f(45) = 1 Then
                    別0511.Enabled = True
                    別0511.ForeColor = Drawing.Color.Black
                    SEL_045.Enabled = True
                End If
                If g有無f(46) = 1 Then
                    別0512.Enabled = True
                    別0512.ForeColor = Drawing.Color.Black
                    SEL_046.Enabled = True
                End If
                If g有無f(47) = 1 Then
                    別0513.Enabled = True
                    別0513.ForeColor = Drawing.Color.Black
                    SEL_047.Enabled = True
                End If

                ' 別0801, 別0802 and 年G take indices 52–54, which leaves 48–51 for the gJizen-not-2
                ' branch.
                If g有無f(52) = 1 Then
                    別0801.Enabled = True
                    別0801.ForeColor = Drawing.Color.Black
                    SEL_052.Enabled = True
                End If
                If g有無f(53) = 1 Then
                    別0802.Enabled = True
                    別0802.ForeColor = Drawing.Color.Black
                    SEL_053.Enabled = True
                End If
                If g有無f(54) = 1 Then
                    年G.Enabled = True
                    年G.ForeColor = Drawing.Color.Black
                    SEL_054.Enabled = True
                End If
                ' Indices 55 and 56 are 様05 and 様05H. Indices 57–76 then walk the 様07 series in
                ' its listed order.
                If g有無f(55) = 1 Then
                    様05.Enabled = True
                    様05.ForeColor = Drawing.Color.Black
                    SEL_055.Enabled = True
                End If
                If g有無f(56) = 1 Then
                    様05H.Enabled = True
                    様05H.ForeColor = Drawing.Color.Black
                    SEL_056.Enabled = True
                End If
                If g有無f(57) = 1 Then
                    様07011.Enabled = True
                    様07011.ForeColor = Drawing.Color.Black
                    SEL_057.Enabled = True
                End If
                If g有無f(58) = 1 Then
                    様07013.Enabled = True
                    様07013.ForeColor = Drawing.Color.Black
                    SEL_058.Enabled = True
                End If
                If g有無f(59) = 1 Then
                    様07015.Enabled = True
                    様07015.ForeColor = Drawing.Color.Black
                    SEL_059.Enabled = True
                End If
                If g有無f(60) = 1 Then
                    様07016.Enabled = True
                    様07016.ForeColor = Drawing.Color.Black
                    SEL_060.Enabled = True
                End If
                If g有無f(61) = 1 Then
                    様07021.Enabled = True
                    様07021.ForeColor = Drawing.Color.Black
                    SEL_061.Enabled = True
                End If
                If g有無f(62) = 1 Then
                    様07022.Enabled = True
                    様07022.ForeColor = Drawing.Color.Black
                    SEL_062.Enabled = True
                End If
                If g有無f(63) = 1 Then
                    様07023.Enabled = True
                    様07023.ForeColor = Drawing.Color.Black
                    SEL_063.Enabled = True
                End If
                If g有無f(64) = 1 Then
                    様07024.Enabled = True
                    様07024.ForeColor = Drawing.Color.Black
                    SEL_064.Enabled = True
                End If
                If g有無f(65) = 1 Then
                    様07025.Enabled = True
                    様07025.ForeColor = Drawing.Color.Black
                    SEL_065.Enabled = True
                End If
                If g有無f(66) = 1 Then
                    様07026.Enabled = True
                    様07026.ForeColor = Drawing.Color.Black
                    SEL_066.Enabled = True
                End If
                If g有無f(67) = 1 Then
                    様07031.Enabled = True
                    様07031.ForeColor = Drawing.Color.Black
                    SEL_067.Enabled = True
                End If
                If g有無f(68) = 1 Then
                    様07032.Enabled = True
                    様07032.ForeColor = Drawing.Color.Black
                    SEL_068.Enabled = True
                End If
                If g有無f(69) = 1 Then
                    様07033.Enabled = True
                    様07033.ForeColor = Drawing.Color.Black
                    SEL_069.Enabled = True
                End If
                If g有無f(70) = 1 Then
                    様07034.Enabled = True
                    様07034.ForeColor = Drawing.Color.Black
                    SEL_070.Enabled = True
                End If
                If g有無f(71) = 1 Then
                    様07035.Enabled = True
                    様07035.ForeColor = Drawing.Color.Black
                    SEL_071.Enabled = True
                End If
                If g有無f(72) = 1 Then
                    様07036.Enabled = True
                    様07036.ForeColor = Drawing.Color.Black
                    SEL_072.Enabled = True
                End If
                If g有無f(73) = 1 Then
                    様07041.Enabled = True
                    様07041.ForeColor = Drawing.Color.Black
                    SEL_073.Enabled = True
                End If
                If g有無f(74) = 1 Then
                    様07043.Enabled = True
                    様07043.ForeColor = Drawing.Color.Black
                    SEL_074.Enabled = True
                End If
                If g有無f(75) = 1 Then
                    様07045.Enabled = True
                    様07045.ForeColor = Drawing.Color.Black
                    SEL_075.Enabled = True
                End If
                If g有無f(76) = 1 Then
                    様07046.Enabled = True
                    様07046.ForeColor = Drawing.Color.Black
                    SEL_076.Enabled = True
                End If
                ' Indices 77 to 84 are 様06B, 様0901 to 様0906, and 様10.
                If g有無f(77) = 1 Then
                    様06B.Enabled = True
                    様06B.ForeColor = Drawing.Color.Black
                    SEL_077.Enabled = True
                End If
                If g有無f(78) = 1 Then
                    様0901.Enabled = True
                    様0901.ForeColor = Drawing.Color.Black
                    SEL_078.Enabled = True
                End If
                If g有無f(79) = 1 Then
                    様0902.Enabled = True
                    様0902.ForeColor = Drawing.Color.Black
                    SEL_079.Enabled = True
                End If
                If g有無f(80) = 1 Then
                    様0903.Enabled = True
                    様0903.ForeColor = Drawing.Color.Black
                    SEL_080.Enabled = True
                End If
                If g有無f(81) = 1 Then
                    様0904.Enabled = True
                    様0904.ForeColor = Drawing.Color.Black
                    SEL_081.Enabled = True
                End If
                If g有無f(82) = 1 Then
                    様0905.Enabled = True
                    様0905.ForeColor = Drawing.Color.Black
                    SEL_082.Enabled = True
                End If
                If g有無f(83) = 1 Then
                    様0906.Enabled = True
                    様0906.ForeColor = Drawing.Color.Black
                    SEL_083.Enabled = True
                End If
                If g有無f(84) = 1 Then
                    様10.Enabled = True
                    様10.ForeColor = Drawing.Color.Black
                    SEL_084.Enabled = True
                End If
                ' Indices 85–87 are 様01, 交0401 and 交0401B. 処理3 tests 85 and 86 but not 87.
                If g有無f(85) = 1 Then
                    様01.Enabled = True
                    様01.ForeColor = Drawing.Color.Black
                    SEL_085.Enabled = True
                End If
                If g有無f(86) = 1 Then
                    交0401.Enabled = True
                    交0401.ForeColor = Drawing.Color.Black
                    SEL_086.Enabled = True
                End If
                ' 交0401B can be enabled only here, through flag 87, or unconditionally under 処理5.
                If g有無f(87) = 1 Then
                    交0401B.Enabled = True
                    交0401B.ForeColor = Drawing.Color.Black
                    SEL_087.Enabled = True
                End If
            Else
                ' When gJizen is not 2, only the four 別0601/別0602 buttons and SEL_048 to SEL_051
                ' can come on.
                If g有無f(48) = 1 Then
                    別0601市.Enabled = True
                    別0601市.ForeColor = Drawing.Color.Black
                    SEL_048.Enabled = True
                End If
                If g有無f(49) = 1 Then
                    別0601組.Enabled = True
                    別0601組.ForeColor = Drawing.Color.Black
                    SEL_049.Enabled = True
                End If
                If g有無f(50) = 1 Then
                    別0602市.Enabled = True
                    別0602市.ForeColor = Drawing.Color.Black
                    SEL_050.Enabled = True
                End If
                If g有無f(51) = 1 Then
                    別0602組.Enabled = True
                    別0602組.ForeColor = Drawing.Color.Black
                    SEL_051.Enabled = True
                End If

            End If
            一括処理.Enabled = True
            一括処理.ForeColor = Drawing.Color.Navy
            ' 一括処理 is enabled under 処理4 with no gLock or flag test. This loop then visits every
            ' index from 1 to 選択数 and clears any SEL_ box that stayed disabled. That way, a box
            ' ticked while its flag was 1 cannot stay ticked after the flag or gJizen changes.
            For i = 1 To 選択数
                ' The name uses a three-digit format: i = 7 gives "SEL_007" and i = 88 gives
                ' "SEL_088", matching the boxes enabled above. CType expects the found control to
                ' be a CheckBox.
                Dim cb1 As CheckBox = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
                ' Only disabled boxes are unchecked, so ticks on enabled boxes carry over across
                ' postbacks.
                If cb1.Enabled = False Then
                    cb1.Checked = False
                End If
            Next

        End If

        ' 処理5 enables a fixed list without reading gLock, gJizen or g有無f. It covers only the 県
        ' variants of 年B to 年CB and only 別0601市 and 別0602市. It leaves 一括処理, 集計保険者 and every SEL_
        ' box as the reset left them.
        If (処理5.Checked = True) Then

            年B県.Enabled = True
            年B県.ForeColor = Drawing.Color.Black
            年C1県.Enabled = True
            年C1県.ForeColor = Drawing.Color.Black
            年C2県.Enabled = True
            年C2県.ForeColor = Drawing.Color.Black
            年C3県.Enabled = True
            年C3県.ForeColor = Drawing.Color.Black
            年CB県.Enabled = True
            年CB県.ForeColor = Drawing.Color.Black

            別0401.Enabled = True
            別0401.ForeColor = Drawing.Color.Black
            別0402.Enabled = True
            別0402.ForeColor = Drawing.Color.Black
            別0403.Enabled = True
            別0403.ForeColor = Drawing.Color.Black
            別0404.Enabled = True
            別0404.ForeColor = Drawing.Color.Black
            別0405.Enabled = True
            別0405.ForeColor = Drawing.Color.Black
            別0406.Enabled = True
            別0406.ForeColor = Drawing.Color.Black
            別0407.Enabled = True
            別0407.ForeColor = Drawing.Color.Black
            別0408.Enabled = True
            別0408.ForeColor = Drawing.Color.Black
            別0409.Enabled = True
            別0409.ForeColor = Drawing.Color.Black
            別0412.Enabled = True
            別0412.ForeColor = Drawing.Color.Black
            別0413.Enabled = True
            別0413.ForeColor = Drawing.Color.Black
            別0414.Enabled = True
            別0414.ForeColor = Drawing.Color.Black
            別0415.Enabled = True
            別0415.ForeColor = Drawing.Color.Black
            別0417.Enabled = True
            別0417.ForeColor = Drawing.Color.Black
            別0418.Enabled = True
            別0418.ForeColor = Drawing.Color.Black
            別0419.Enabled = True
            別0419.ForeColor = Drawing.Color.Black
            別0420.Enabled = True
            別0420.ForeColor = Drawing.Color.Black

            別0501.Enabled = True
            別0501.ForeColor = Drawing.Color.Black
            別05021.Enabled = True
            別05021.ForeColor = Drawing.Color.Black
            別05022.Enabled = True
            別05022.ForeColor = Drawing.Color.Black
            別05023.Enabled = True
            別05023.ForeColor = Drawing.Color.Black
            別05024.Enabled = True
            別05024.ForeColor = Drawing.Color.Black
            別05025.Enabled = True
            別05025.ForeColor = Drawing.Color.Black
            別05026.Enabled = True
            別05026.ForeColor = Drawing.Color.Black

            別0503.Enabled = True
            別0503.ForeColor = Drawing.Color.Black
            別0504.Enabled = True
            別0504.ForeColor = Drawing.Color.Black
            別0505.Enabled = True
            別0505.ForeColor = Drawing.Color.Black
            別0506.Enabled = True
            別0506.ForeColor = Drawing.Color.Black
            別0507.Enabled = True
            別0507.ForeColor = Drawing.Color.Black
            別0508.Enabled = True
            別0508.ForeColor = Drawing.Color.Black
            別0509.Enabled = True
            別0509.ForeColor = Drawing.Color.Black
            別0510.Enabled = True
            別0510.ForeColor = Drawing.Color.Black
            別0511.Enabled = True
            別0511.ForeColor = Drawing.Color.Black
            別0512.Enabled = True
            別0512.ForeColor = Drawing.Color.Black
            別0513.Enabled = True
            別0513.ForeColor = Drawing.Color.Black

            別0601市.Enabled = True
            別0601市.ForeColor = Drawing.Color.Black
            別0602市.Enabled = True
            別0602市.ForeColor = Drawing.Color.Black

            別0801.Enabled = True
            別0801.ForeColor = Drawing.Color.Black
            別0802.Enabled = True
            別0802.ForeColor = Drawing.Color.Black

            年G.Enabled = True
            年G.ForeColor = Drawing.Color.Black

            様05.Enabled = True
            様05.ForeColor = Drawing.Color.Black
            様05H.Enabled = True
            様05H.ForeColor = Drawing.Color.Black

            様07011.Enabled = True
            様07011.ForeColor = Drawing.Color.Black
            様07013.Enabled = True
            様07013.ForeColor = Drawing.Color.Black
            様07015.Enabled = True
            様07015.ForeColor = Drawing.Color.Black
            様07016.Enabled = True
            様07016.ForeColor = Drawing.Color.Black
            様07021.Enabled = True
            様07021.ForeColor = Drawing.Color.Black
            様07022.Enabled = True
            様07022.ForeColor = Drawing.Color.Black
            様07023.Enabled = True
            様07023.ForeColor = Drawing.Color.Black
            様07024.Enabled = True
            様07024.ForeColor = Drawing.Color.Black
            様07025.Enabled = True
            様07025.ForeColor = Drawing.Color.Black
            様07026.Enabled = True
            様07026.ForeColor = Drawing.Color.Black
            様07031.Enabled = True
            様07031.ForeColor = Drawing.Color.Black
            様07032.Enabled = True
            様07032.ForeColor = Drawing.Color.Black
            様07033.Enabled = True
            様07033.ForeColor = Drawing.Color.Black
            様07034.Enabled = True
            様07034.ForeColor = Drawing.Color.Black
            様07035.Enabled = True
            様07035.ForeColor = Drawing.Color.Black
            様07036.Enabled = True
            様07036.ForeColor = Drawing.Color.Black
            様07041.Enabled = True
            様07041.ForeColor = Drawing.Color.Black
            様07043.Enabled = True
            様07043.ForeColor = Drawing.Color.Black
            様07045.Enabled = True
            様07045.ForeColor = Drawing.Color.Black
            様07046.Enabled = True
            様07046.ForeColor = Drawing.Color.Black

            様06B.Enabled = True
            様06B.ForeColor = Drawing.Color.Black
            様0901.Enabled = True
            様0901.ForeColor = Drawing.Color.Black
            様0902.Enabled = True
            様0902.ForeColor = Drawing.Color.Black
            様0903.Enabled = True
            様0903.ForeColor = Drawing.Color.Black
            様0904.Enabled = True
            様0904.ForeColor = Drawing.Color.Black
            様0905.Enabled = True
            様0905.ForeColor = Drawing.Color.Black
            様0906.Enabled = True
            様0906.ForeColor = Drawing.Color.Black

            様10.Enabled = True
            様10.ForeColor = Drawing.Color.Black

            様01.Enabled = True
            様01.ForeColor = Drawing.Color.Black

            交0401.Enabled = True
            交0401.ForeColor = Drawing.Color.Black
            交0401B.Enabled = True
            交0401B.ForeColor = Drawing.Color.Black

        End If

        ' The caption depends on SelStatus alone and runs whichever option is checked, even when
        ' 一括処理 stayed disabled. It is evaluated after the unchecking loop, so any checkbox state
        ' it reads under 処理4 is already cleaned up.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If


        ' Visibility is handled apart from enabling. gLock = 1 hides 集計保険者, and any other value
        ' shows it, but only gLock = 0 lets 処理2 enable it. For example, gLock = 2 shows the button
        ' but leaves it as the reset set it.
        If gLock = 1 Then
            集計保険者.Visible = False
        Else
            集計保険者.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' A change to any one option reruns the whole pass rather than only its own block, so
    ''' switching away from an option is undone by the reset at the start.
    ''' </summary>
    Protected Sub 処理1_CheckedChanged(sender As Object, e As EventArgs) Handles 処理1.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub

    ''' <summary>
    ''' 処理2's block tests gLock = 0, so on a locked page this rerun changes only the caption and
    ''' visibility steps.
    ''' </summary>
    Protected Sub 処理2_CheckedChanged(sender As Object, e As EventArgs) Handles 処理2.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
    ''' <summary>
    ''' 処理3's block ignores gLock, so even on a locked page this change can enable buttons whose
    ''' g有無f flag is 1.
    ''' </summary>
    Protected Sub 処理3_CheckedChanged(sender As Object, e As EventArgs) Handles 処理3.CheckedChanged
        Call Prs_ボタンCtrl()
    End Sub
End Class
