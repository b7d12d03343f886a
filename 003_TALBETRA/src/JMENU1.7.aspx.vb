' Decides, for each rendering of the JMENU1 page, which item checkboxes are shown, which menu
' buttons are enabled and in what colour, and which SEL_ selection boxes can be ticked.
' Prs_ボタンCtrl reads shared state held outside this class: the insurer number gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, the
' lock flag gLock, gJizen, gopt2, and the per-item flag arrays g有無f1, g有無f2 and g有無f3, together
' with the 複保 and 処理1 to 処理6 options on the page. It first calls the reset and hover-colour
' routines, then fills the insurer code and name. It then stacks range-based visibility,
' mode-based enabling and flag-based enabling on top of one another, and finally sets the batch
' button and two labels. The range, mode and flag layers only ever set Visible or Enabled to True,
' so a control that no branch reaches keeps the state the reset gave it.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Recomputes the whole control state on every call, so it can be rerun after any change to the
    ''' 処理 options, 複保 or the shared flags. Several blocks can touch the same control: 年B is enabled
    ''' by three different blocks, and 様070110F is set Black and then Blue. The last assignment
    ''' wins, so the order of the blocks is part of the behaviour and must be kept when code is
    ''' moved.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        ' The reset must run first. Everything after it only enables or shows controls, so without
        ' it a control enabled under an earlier mode or flag set could stay enabled when the
        ' current state no longer allows it.
        Prs_ボタンCtrlOff() '全てのボタンコントロールをオフ
        Prs_ClientCtrl()    'マウスオン、マウスオフ色替え設定 

        ' The insurer code and name are filled only while HCD is empty, so a value already in HCD
        ' is never overwritten and the name lookup is not repeated.
        If HCD.Text = "" Then
            ' Pads the insurer number to at least three digits: 5 becomes "005" and 42 becomes
            ' "042". A number with four or more digits is written in full, not cut.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The filter is built by joining the newly formatted HCD text and the prefecture
            ' number gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. With insurer 5 and prefecture 13 it reads "HCD = 005 and TCD
            ' = 13". The result goes straight into HNM, so HCD must be set before this call.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' Item checkbox visibility depends only on 複保 and the insurer number, never on the 処理
        ' options or gLock. When 複保 is ticked, none of the 有無 checkboxes below is made visible
        ' here.
        If 複保.Checked = False Then
            ' Three overlapping ranges choose the groups: 1 to 887, 1 to EdHcd市, and StHcd組 to
            ' 887, all inclusive. Each range that matches adds its own group, so a number inside
            ' two ranges shows both groups. Zero and negative numbers match none of them. A number
            ' above 887 can match only the EdHcd市 range, and only if EdHcd市 is that large.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                有無NB.Visible = True           ' もうれつきん請求名
                有無NC1.Visible = True          ' 特出し請求名
                有無NC2.Visible = True          ' 訓練等給付費請求名
                有無NC3.Visible = True          ' 家族療養費附加金
                有無NCB.Visible = True          ' 附加金

                有無Y070110F.Visible = True     '　出産育児一時金
                有無Y070110.Visible = True      '　出産育児一時金
                有無Y070210F.Visible = True     '　葬祭費
                有無Y070210FZ.Visible = True    '　葬祭費
                有無Y070210.Visible = True      '　葬祭費
                有無Y070220F.Visible = True     '　葬祭付加金
                有無Y070220.Visible = True      '　葬祭付加金
                有無Y070310F.Visible = True     '　高額療養費
                有無Y070310.Visible = True      '　高額療養費
                有無Y070320F.Visible = True     '　高額介護合算療養費
                有無Y070320.Visible = True      '　高額介護合算療養費

                有無Y070410F.Visible = True     '　移送費
                有無Y070410.Visible = True      '　移送費

                有無Y0100.Visible = True        '　療養費
            End If
            ' Second group, for numbers from 1 through EdHcd市. Every control in it is made visible
            ' without a flag check, except the はり 前期 box.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                有無NG.Visible = True           '　支払審査支払基金請求名

                有無Y0500.Visible = True        '　支払審査支払基金
                有無Y0500H.Visible = True       '　支払審査支払基金　＿返戻

                有無Y070110FZ.Visible = True    '　出産育児一時金　　＿前期
                有無Y070130F.Visible = True     '　療養費　＿過誤
                有無Y070130.Visible = True      '　療養費　＿
                有無Y070150F.Visible = True     '　療養費　＿災害
                有無Y070150.Visible = True      '　療養費　＿災害
                有無Y070160F.Visible = True     '　療養費　＿返戻　　　　　　（H24.8～）　
                有無Y070160.Visible = True      '　療養費　＿返戻　　　　　　（H24.8～）
                有無Y070230F.Visible = True     '　葬祭費　＿過誤
                有無Y070230.Visible = True      '　葬祭費　＿
                有無Y070240F.Visible = True     '　葬祭付加金　＿過誤
                有無Y070240.Visible = True      '　葬祭付加金　＿
                有無Y070250F.Visible = True     '　葬祭付加金　＿災害
                有無Y070250.Visible = True      '　葬祭付加金　＿災害
                有無Y070260F.Visible = True     '　葬祭付加金　＿返戻　　　　（H24.8～）
                有無Y070260.Visible = True      '　葬祭付加金　＿返戻　　　　（H24.8～）

                有無Y070330F.Visible = True     '　高額介護合算介護費　＿過誤
                有無Y070330.Visible = True      '　高額介護合算介護費　＿
                有無Y070340F.Visible = True     '　高額介護合算介護費　＿災害
                有無Y070340.Visible = True      '　高額介護合算介護費　＿災害
                有無Y070350F.Visible = True
                有無Y070350.Visible = True
                有無Y070360F.Visible = True     '　高額介護合算介護費　＿返戻　（H24.8～）
                有無Y070360.Visible = True      '　高額介護合算介護費　＿返戻　（H24.8～）

                有無Y070430F.Visible = True     '　移送費　＿過誤
                有無Y070430.Visible = True      '　移送費　＿
                有無Y070450F.Visible = True     '　移送費　＿災害
                有無Y070450.Visible = True      '　移送費　＿災害
                有無Y070460F.Visible = True     '　移送費　＿返戻　　　　　　（H24.8～）
                有無Y070460.Visible = True      '　移送費　＿返戻　　　　　　（H24.8～）

                有無Y060010.Visible = True     '  はり
                ' The 前期 box is shown only when its g有無f2 entry is exactly 1; 0, 2 or any other
                ' value leaves it in its reset state. The same entry later decides whether
                ' 様060010Z and SEL_148 are enabled, so visibility and enabling stay tied to one
                ' flag.
                If g有無f2(15) = 1 Then
                    'はり_前期
                    有無Y060010Z.Visible = True
                End If
                有無Y060020.Visible = True     '  きゅう
                有無Y060030.Visible = True     '  マッサージ
                有無Y060040.Visible = True     '  柔整
                有無Y060050.Visible = True      '  柔整_災害
                有無Y060060.Visible = True      '  移送費（療養費）
                有無Y0600B0.Visible = True

                有無Y090010.Visible = True      '　補装具
                有無Y090020.Visible = True      '　補装具　＿
                有無Y090030.Visible = True      '　補装具　＿災害
                有無Y090040.Visible = True      '　補装具　＿返戻
                有無Y090050.Visible = True      '　補装具　＿受領委任
                有無Y090060.Visible = True      '　補装具　＿災害受領委任
                有無Y10.Visible = True          '　基金共通
            End If
            ' Third group, from StHcd組 through 887. Its lower bound is not fixed here, so whether
            ' it overlaps the EdHcd市 group depends on those two values; a number in the overlap
            ' shows both groups.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                有無Y03.Visible = True          '　食事標準
                有無Y04.Visible = True          '　生活療養標準

                有無Y0501.Visible = True        '　支払審査　組合
                有無Y0501H.Visible = True       '　支払審査　組合＿返戻
                有無Y0502.Visible = True        '　支払審査　国保
                有無Y0502H.Visible = True       '　支払審査　国保＿返戻

                有無Y07011K.Visible = True      '　出産育児一時金　※組合
                有無Y07021K.Visible = True      '　葬祭費　　　　　※組合
                有無Y07022K.Visible = True      '　葬祭費　国保　　※国保
                有無Y07031K.Visible = True      '　葬祭付加金　　　※組合
                有無Y07032K.Visible = True      '　葬祭付加金　国保※国保
                有無Y07041K.Visible = True

                有無Y080100F.Visible = True     '　療養費　＿組合
                有無Y080100.Visible = True      '　療養費　＿組合
                有無Y080210F.Visible = True     '　高額療養費　　＿組合
                有無Y080210FZ.Visible = True    '　高額療養費　　＿組合　前期
                有無Y080210.Visible = True      '　高額療養費　　＿組合
                有無Y080220F.Visible = True     '　高額療養費　　＿組合　今回－前回
                有無Y080220.Visible = True      '　高額療養費　　＿組合　今回－前回
                有無Y080310F.Visible = True     '　高額介護合算療養費　　＿組合
                有無Y080310.Visible = True      '　高額介護合算療養費　　＿組合

                有無Y080320F.Visible = True     '　高額介護合算療養費　　＿組合　今回－前回
                有無Y080320.Visible = True      '　高額介護合算療養費　　＿組合　今回－前回

                有無Y080400F.Visible = True     '　移送費　　　　＿組合
                有無Y080400.Visible = True      '　移送費　　　　＿組合
                有無Y060110.Visible = True      '　はり　　　　　＿組合
                ' Same pattern as the other 前期 boxes. g有無f2 entry 16 gates 有無Y060110Z here and
                ' later gates 様060110Z and SEL_156.
                If g有無f2(16) = 1 Then
                    'はり_組合_前期
                    有無Y060110Z.Visible = True
                End If
                有無Y060111.Visible = True      '　きゅう
                ' Entry 46 of g有無f2 belongs to the きゅう 前期 box. The plain きゅう box just above is
                ' shown without any flag check.
                If g有無f2(46) = 1 Then
                    'きゅう_組合_前期
                    有無Y060111Z.Visible = True
                End If
                有無Y060112.Visible = True      '　マッサージ　　＿組合
                ' g有無f2 entry 64 gates the マッサージ 前期 box, while entry 63 of the same array is the
                ' one that later enables the plain 様060112 button.
                If g有無f2(64) = 1 Then
                    'マッサージ_組合_前期
                    有無Y060112Z.Visible = True
                End If
                有無Y060113.Visible = True      '　柔整
                ' The 柔整 前期 flags are kept in g有無f3, not g有無f2. Entry 55 here must match the entry
                ' used when 様060113Z and SEL_233 are enabled.
                If g有無f3(55) = 1 Then
                    '柔整_組合_前期
                    有無Y060113Z.Visible = True
                End If
                有無Y060114.Visible = True      '　柔整_災害
                ' g有無f3 entry 74 gates the 柔整 災害 前期 box here and later gates 様060114Z with
                ' SEL_252.
                If g有無f3(74) = 1 Then
                    '柔整_災害_組合_前期
                    有無Y060114Z.Visible = True
                End If
                有無Y060120.Visible = True      '　柔整二部　＿組合
                有無Y060121.Visible = True      '　柔整二部　＿組合
                有無Y060122.Visible = True      '　柔整二部　＿組合 
                有無Y060123.Visible = True      '　柔整二部　＿組合 
                有無Y060124.Visible = True      '　柔整二部　＿組合 

                有無Y060210.Visible = True      '　訓練等給付費　＿組合
                ' g有無f2 entry 17 gates the 訓練等給付費 前期 box here and later gates 様060210Z with
                ' SEL_165.
                If g有無f2(17) = 1 Then
                    '訓練等給付費　＿組合_前期
                    有無Y060210Z.Visible = True
                End If
                有無Y060220.Visible = True      '　訓練等給付費　＿組合 
                有無Y060310.Visible = True      '　療養費低所得　組合
                ' g有無f2 entry 18 gates the 低所得 前期 box here and later gates 様060310Z with SEL_168.
                If g有無f2(18) = 1 Then
                    '療養費_低所得_前期
                    有無Y060310Z.Visible = True
                End If
                有無Y060320.Visible = True      '　療養費　低所得　＿組合
                有無Y060400.Visible = True      '　高額医療　　　＿組合

                有無Y090110.Visible = True      '　補装具　　　　＿組合
                有無Y090111.Visible = True      '　補装具　　　　＿組合
                有無Y090112.Visible = True      '　補装具　　　　＿組合
                有無Y090120.Visible = True      '　補装具二部　　＿組合
                有無Y090121.Visible = True      '　補装具二部　　＿組合
                有無Y090122.Visible = True      '　補装具二部　　＿組合

                有無Y090210.Visible = True      '　補装具　低所得＿組合
                有無Y090220.Visible = True      '　高額医療（補装具＿組合
                有無Y1101.Visible = True        '　その他　一部負担金
                有無Y1102.Visible = True        '　その他　高額療養費多数
                有無Y21.Visible = True          '　その他　訪問看護療養費
                有無Y0102.Visible = True        '　退職療養

                有無K0404.Visible = True
                有無K0404B.Visible = True
                有無K0405.Visible = True
                有無K0405B.Visible = True

            End If
        End If

        ' Enabling for 処理1 needs gLock to be exactly 0. With gLock at 1, or any other value, this
        ' block is skipped even when 処理1 is ticked. Only a few buttons are opened here, each
        ' inside the range group it belongs to.
        If 処理1.Checked = True And gLock = 0 Then
            ' Each enabled button is also given Black text, so its colour matches its enabled
            ' state. A button that no block reaches keeps the colour the reset left.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                年B.Enabled = True
                年B.ForeColor = System.Drawing.Color.Black
                年C1.Enabled = True
                年C1.ForeColor = System.Drawing.Color.Black
                年C2.Enabled = True
                年C2.ForeColor = System.Drawing.Color.Black
                年C3.Enabled = True
                年C3.ForeColor = System.Drawing.Color.Black
            End If
            ' In the 処理1 case 様0600B0 opens only for numbers from 1 through EdHcd市.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                様0600B0.Enabled = True
                様0600B0.ForeColor = System.Drawing.Color.Black
            End If
            ' In the 処理1 case 様0100 belongs to the StHcd組 to 887 range, whereas the 処理2/処理6 block
            ' opens it for the whole 1 to 887 range.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                様060400.Enabled = True
                様060400.ForeColor = System.Drawing.Color.Black
                様0100.Enabled = True
                様0100.ForeColor = System.Drawing.Color.Black
            End If
        End If

        ' VB gives And higher precedence than Or, so this reads (処理2 ticked and gLock = 0) or 処理6
        ' ticked. With 処理2 ticked and gLock = 1 this block is skipped, and the flag-driven block
        ' further down handles that case. With 処理6 ticked the block runs whatever gLock holds.
        ' Each button in the matching ranges is opened here without checking the per-item flags,
        ' except the 前期 buttons.
        If 処理2.Checked = True And gLock = 0 Or 処理6.Checked = True Then
            '--------------------------------------------------
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then

                年B.Enabled = True
                年B.ForeColor = System.Drawing.Color.Black
                年C1.Enabled = True
                年C1.ForeColor = System.Drawing.Color.Black
                年C2.Enabled = True
                年C2.ForeColor = System.Drawing.Color.Black
                年C3.Enabled = True
                年C3.ForeColor = System.Drawing.Color.Black
                年CB.Enabled = True
                年CB.ForeColor = System.Drawing.Color.Black

                様070110F.Enabled = True        '　出産育児一時金
                様070110F.ForeColor = System.Drawing.Color.Black
                様070110.Enabled = True      '　出産育児一時金 
                様070110.ForeColor = System.Drawing.Color.Black

                様070210F.Enabled = True      '　葬祭費
                様070210F.ForeColor = System.Drawing.Color.Black
                様070210FZ.Enabled = True     '　葬祭費        _前期
                様070210FZ.ForeColor = System.Drawing.Color.Black
                様070210.Enabled = True     '　葬祭費 
                様070210.ForeColor = System.Drawing.Color.Black
                様070220F.Enabled = True     '　葬祭付加金
                様070220F.ForeColor = System.Drawing.Color.Black
                様070220.Enabled = True      '　葬祭付加金 
                様070220.ForeColor = System.Drawing.Color.Black
                様070310F.Enabled = True      '　高額療養費
                様070310F.ForeColor = System.Drawing.Color.Black
                様070310.Enabled = True      '　高額療養費
                様070310.ForeColor = System.Drawing.Color.Black
                様070320F.Enabled = True      '　高額介護合算療養費
                様070320F.ForeColor = System.Drawing.Color.Black
                様070320.Enabled = True      '　高額介護合算療養費
                様070320.ForeColor = System.Drawing.Color.Black

                様070410F.Enabled = True      '　移送費
                様070410F.ForeColor = System.Drawing.Color.Black
                様070410.Enabled = True      '　移送費
                様070410.ForeColor = System.Drawing.Color.Black

                様0100.Enabled = True      '　療養費
                様0100.ForeColor = System.Drawing.Color.Black
                ' The Blue recolouring must come after the Black assignments above it; moved
                ' earlier, each Blue would be overwritten by Black. With gJizen at 1, the 様0701xx
                ' to 様0704xx buttons of this group end up Blue, while 年B to 年CB and 様0100 stay
                ' Black.
                If gJizen = 1 Then
                    様070110F.ForeColor = System.Drawing.Color.Blue       '　出産育児一時金
                    様070110.ForeColor = System.Drawing.Color.Blue        '　出産育児一時金
                    様070210F.ForeColor = System.Drawing.Color.Blue       '　葬祭費
                    様070210FZ.ForeColor = System.Drawing.Color.Blue      '　葬祭費
                    様070210.ForeColor = System.Drawing.Color.Blue        '　葬祭費
                    様070220F.ForeColor = System.Drawing.Color.Blue       '　葬祭付加金
                    様070220.ForeColor = System.Drawing.Color.Blue        '　葬祭付加金
                    様070310F.ForeColor = System.Drawing.Color.Blue       '　高額療養費
                    様070310.ForeColor = System.Drawing.Color.Blue        '　高額療養費
                    様070320F.ForeColor = System.Drawing.Color.Blue       '　高額介護合算療養費
                    様070320.ForeColor = System.Drawing.Color.Blue        '　高額介護合算療養費
                    様070410F.ForeColor = System.Drawing.Color.Blue       '　移送費
                    様070410.ForeColor = System.Drawing.Color.Blue        '　移送費
                End If
            End If
            ' 年G and the 支払基金 screening buttons are opened only for numbers from 1 through EdHcd市.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                年G.Enabled = True
                年G.ForeColor = System.Drawing.Color.Black
                様0500.Enabled = True      '　支払審査支払基金         
                様0500.ForeColor = System.Drawing.Color.Black
                様0500H.Enabled = True     '　支払審査支払基金　＿返戻 
                様0500H.ForeColor = System.Drawing.Color.Black


                様070110FZ.Enabled = True     '　出産育児一時金　　＿前期
                様070110FZ.ForeColor = System.Drawing.Color.Black


                様070130F.Enabled = True      '　療養費　＿過誤   
                様070130F.ForeColor = System.Drawing.Color.Black
                様070130.Enabled = True      '　療養費　＿ 
                様070130.ForeColor = System.Drawing.Color.Black

                様070150F.Enabled = True      '　療養費　＿災害   
                様070150F.ForeColor = System.Drawing.Color.Black
                様070150.Enabled = True      '　療養費　＿災害 
                様070150.ForeColor = System.Drawing.Color.Black

                様070160F.Enabled = True      '　療養費　＿返戻　　　　　　（H24.8～）
                様070160F.ForeColor = System.Drawing.Color.Black
                様070160.Enabled = True      '　療養費　＿返戻　　　　　　（H24.8～）
                様070160.ForeColor = System.Drawing.Color.Black

                様070230F.Enabled = True      '　葬祭費　＿過誤
                様070230F.ForeColor = System.Drawing.Color.Black
                様070230.Enabled = True      '　葬祭費　＿
                様070230.ForeColor = System.Drawing.Color.Black

                様070240F.Enabled = True      '　葬祭付加金　＿過誤
                様070240F.ForeColor = System.Drawing.Color.Black
                様070240.Enabled = True      '　葬祭付加金　＿
                様070240.ForeColor = System.Drawing.Color.Black

                様070250F.Enabled = True      '　葬祭付加金　＿災害
                様070250F.ForeColor = System.Drawing.Color.Black
                様070250.Enabled = True      '　葬祭付加金　＿災害
                様070250.ForeColor = System.Drawing.Color.Black

                様070260F.Enabled = True      '　葬祭付加金　＿返戻　　　　（H24.8～）
                様070260F.ForeColor = System.Drawing.Color.Black
                様070260.Enabled = True      '　葬祭付加金　＿返戻　　　　（H24.8～）
                様070260.ForeColor = System.Drawing.Color.Black

                様070330F.Enabled = True      '　高額介護合算療養費　＿過誤
                様070330F.ForeColor = System.Drawing.Color.Black
                様070330.Enabled = True      '　高額介護合算療養費　＿
                様070330.ForeColor = System.Drawing.Color.Black

                様070340F.Enabled = True      '　高額介護合算療養費　＿災害
                様070340F.ForeColor = System.Drawing.Color.Black
                様070340.Enabled = True      '　高額介護合算療養費　＿災害
                様070340.ForeColor = System.Drawing.Color.Black

                様070350F.Enabled = True     '　高額介護合算療養費　＿返戻　（H24.8～）
                様070350F.ForeColor = System.Drawing.Color.Black
                様070350.Enabled = True      '　高額介護合算療養費　＿返戻　（H24.8～）
                様070350.ForeColor = System.Drawing.Color.Black

                様070360F.Enabled = True
                様070360F.ForeColor = System.Drawing.Color.Black
                様070360.Enabled = True
                様070360.ForeColor = System.Drawing.Color.Black

                様070430F.Enabled = True      '　移送費　＿過誤  
                様070430F.ForeColor = System.Drawing.Color.Black
                様070430.Enabled = True      '　移送費　＿
                様070430.ForeColor = System.Drawing.Color.Black

                様070450F.Enabled = True      '　移送費　＿災害
                様070450F.ForeColor = System.Drawing.Color.Black
                様070450.Enabled = True      '　移送費　＿災害
                様070450.ForeColor = System.Drawing.Color.Black

                様070460F.Enabled = True      '　移送費　＿返戻　　　　　　（H24.8～）
                様070460F.ForeColor = System.Drawing.Color.Black
                様070460.Enabled = True      '　移送費　＿返戻　　　　　　（H24.8～）
                様070460.ForeColor = System.Drawing.Color.Black

                様060010.Enabled = True      '　はり
                様060010.ForeColor = System.Drawing.Color.Black
                ' In this block a 前期 button opens when its g有無f2 flag is 1 or when 処理6 is ticked.
                ' Under 処理6 the flag is ignored, so 様060010Z is enabled even with the flag at 0,
                ' although its 有無 checkbox can still be hidden because visibility checks only the
                ' flag.
                If g有無f2(15) = 1 Or 処理6.Checked = True Then
                    様060010Z.Enabled = True    '　はり_前期
                    様060010Z.ForeColor = System.Drawing.Color.Black
                End If
                様060020.Enabled = True      '　きゅう
                様060020.ForeColor = System.Drawing.Color.Black
                様060030.Enabled = True      '　あんま・マッサージ
                様060030.ForeColor = System.Drawing.Color.Black
                様060040.Enabled = True      '　柔整
                様060040.ForeColor = System.Drawing.Color.Black
                様060050.Enabled = True      '　柔整　＿災害
                様060050.ForeColor = System.Drawing.Color.Black

                様060060.Enabled = True      '　移送費
                様060060.ForeColor = System.Drawing.Color.Black

                様0600B0.Enabled = True
                様0600B0.ForeColor = System.Drawing.Color.Black

                様090010.Enabled = True      '　補装具
                様090010.ForeColor = System.Drawing.Color.Black
                様090020.Enabled = True      '　補装具　＿
                様090020.ForeColor = System.Drawing.Color.Black
                様090030.Enabled = True      '　補装具　＿災害
                様090030.ForeColor = System.Drawing.Color.Black
                様090040.Enabled = True      '　補装具　＿返戻
                様090040.ForeColor = System.Drawing.Color.Black
                様090050.Enabled = True      '　補装具　＿受領委任
                様090050.ForeColor = System.Drawing.Color.Black

                様090060.Enabled = True      '　補装具　＿災害受領委任
                様090060.ForeColor = System.Drawing.Color.Black

                様10.Enabled = True          '　基金共通
                様10.ForeColor = System.Drawing.Color.Black
                ' In this range only 様070110FZ turns Blue under gJizen; every other button opened
                ' here stays Black.
                If gJizen = 1 Then
                    様070110FZ.ForeColor = System.Drawing.Color.Blue      '　出産育児一時金　　＿前期
                End If
            End If
            ' The 組 group of the 処理2/処理6 case. Every button here is opened without a per-item
            ' flag, except the 前期 buttons, which follow the same flag-or-処理6 rule as above.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                様03.Enabled = True          '　支払審査　標準負担額　
                様03.ForeColor = System.Drawing.Color.Black
                様04.Enabled = True          '　支払審査　生活　療養費負担額　
                様04.ForeColor = System.Drawing.Color.Black

                様0501.Enabled = True        '　支払審査　組合
                様0501.ForeColor = System.Drawing.Color.Black
                様0501H.Enabled = True        '　支払審査　組合＿返戻
                様0501H.ForeColor = System.Drawing.Color.Black
                様0502.Enabled = True        '　支払審査　国保        
                様0502.ForeColor = System.Drawing.Color.Black
                様0502H.Enabled = True        '　支払審査　国保＿返戻  
                様0502H.ForeColor = System.Drawing.Color.Black
                様07011K.Enabled = True      '　出産育児一時金　※組合
                様07011K.ForeColor = System.Drawing.Color.Black
                様07021K.Enabled = True      '　葬祭費　　　　　※組合
                様07021K.ForeColor = System.Drawing.Color.Black
                様07022K.Enabled = True      '　葬祭費　国保　　※国保
                様07022K.ForeColor = System.Drawing.Color.Black
                様07031K.Enabled = True      '　葬祭付加金　　　※組合
                様07031K.ForeColor = System.Drawing.Color.Black
                様07032K.Enabled = True      '　葬祭付加金　国保※国保
                様07032K.ForeColor = System.Drawing.Color.Black
                様07041K.Enabled = True
                様07041K.ForeColor = System.Drawing.Color.Black
                様080100F.Enabled = True     '　療養費　＿組合
                様080100F.ForeColor = System.Drawing.Color.Black
                様080100.Enabled = True      '　療養費　＿組合
                様080100.ForeColor = System.Drawing.Color.Black
                様080210F.Enabled = True     '　高額療養費　　＿組合
                様080210F.ForeColor = System.Drawing.Color.Black
                様080210FZ.Enabled = True    '　高額療養費　　＿組合　前期
                様080210FZ.ForeColor = System.Drawing.Color.Black
                様080210.Enabled = True     '　高額療養費　　＿組合
                様080210.ForeColor = System.Drawing.Color.Black
                様080220F.Enabled = True    '　高額療養費　　＿組合　今回－前回
                様080220F.ForeColor = System.Drawing.Color.Black
                様080220.Enabled = True     '　高額療養費　　＿組合　今回－前回
                様080220.ForeColor = System.Drawing.Color.Black
                様080310F.Enabled = True     '　高額介護合算療養費　　＿組合
                様080310F.ForeColor = System.Drawing.Color.Black
                様080310.Enabled = True      '　高額介護合算療養費　　＿組合
                様080310.ForeColor = System.Drawing.Color.Black

                様080320F.Enabled = True    '　高額介護合算療養費　　＿組合　今回－前回
                様080320F.ForeColor = System.Drawing.Color.Black
                様080320.Enabled = True     '　高額介護合算療養費　　＿組合　今回－前回
                様080320.ForeColor = System.Drawing.Color.Black

                様080400F.Enabled = True     '　移送費　　　　＿組合
                様080400F.ForeColor = System.Drawing.Color.Black
                様080400.Enabled = True      '　移送費　　　　＿組合
                様080400.ForeColor = System.Drawing.Color.Black
                様060110.Enabled = True      '　はり　　　　　＿組合
                様060110.ForeColor = System.Drawing.Color.Black
                ' Uses g有無f2 entry 16, the same entry that controls 有無Y060110Z visibility; 処理6
                ' overrides it.
                If g有無f2(16) = 1 Or 処理6.Checked = True Then
                    様060110Z.Enabled = True     '　はり　　　　　＿組合_前期
                    様060110Z.ForeColor = System.Drawing.Color.Black
                End If
                様060111.Enabled = True      '　きゅう　　　　＿組合
                様060111.ForeColor = System.Drawing.Color.Black
                ' Uses g有無f2 entry 46, matching the きゅう 前期 visibility check.
                If g有無f2(46) = 1 Or 処理6.Checked = True Then
                    様060111Z.Enabled = True    '　きゅう_前期
                    様060111Z.ForeColor = System.Drawing.Color.Black
                End If

                様060112.Enabled = True      '　あんま・マッサージ_組合
                様060112.ForeColor = System.Drawing.Color.Black

                ' Uses g有無f2 entry 64, matching the マッサージ 前期 visibility check.
                If g有無f2(64) = 1 Or 処理6.Checked = True Then
                    様060112Z.Enabled = True    '　あんま・マッサージ_組合_前期
                    様060112Z.ForeColor = System.Drawing.Color.Black
                End If
                様060113.Enabled = True     '　柔整　　　　　＿組合
                様060113.ForeColor = System.Drawing.Color.Black
                ' The flag here comes from g有無f3 entry 55, as in the visibility block.
                If g有無f3(55) = 1 Or 処理6.Checked = True Then
                    様060113Z.Enabled = True     '　柔整＿組合_前期
                    様060113Z.ForeColor = System.Drawing.Color.Black
                End If
                様060114.Enabled = True     '　柔整_災害
                様060114.ForeColor = System.Drawing.Color.Black
                ' Uses g有無f3 entry 74, as in the visibility block.
                If g有無f3(74) = 1 Or 処理6.Checked = True Then
                    様060114Z.Enabled = True     '柔整_災害_組合_前期
                    様060114Z.ForeColor = System.Drawing.Color.Black
                End If
                様060120.Enabled = True      '　柔整二部　＿組合
                様060120.ForeColor = System.Drawing.Color.Black
                様060121.Enabled = True      '　柔整二部　＿組合
                様060121.ForeColor = System.Drawing.Color.Black
                様060122.Enabled = True      '　柔整二部　＿組合 
                様060122.ForeColor = System.Drawing.Color.Black
                様060123.Enabled = True      '　柔整二部　＿組合 
                様060123.ForeColor = System.Drawing.Color.Black
                様060124.Enabled = True      '　柔整二部　＿組合 
                様060124.ForeColor = System.Drawing.Color.Black
                様060210.Enabled = True      '　訓練等給付費　＿組合
                様060210.ForeColor = System.Drawing.Color.Black
                ' Uses g有無f2 entry 17, shared with the 訓練等給付費 前期 visibility check.
                If g有無f2(17) = 1 Or 処理6.Checked = True Then
                    様060210Z.Enabled = True    '　訓練等給付費　＿組合_前期
                    様060210Z.ForeColor = System.Drawing.Color.Black
                End If

                様060220.Enabled = True      '　訓練等給付費　＿組合 
                様060220.ForeColor = System.Drawing.Color.Black
                様060310.Enabled = True      '　療養費_低所得_組合
                様060310.ForeColor = System.Drawing.Color.Black
                ' Uses g有無f2 entry 18, shared with the 低所得 前期 visibility check.
                If g有無f2(18) = 1 Or 処理6.Checked = True Then
                    様060310Z.Enabled = True     '　療養費_低所得_組合_前期
                    様060310Z.ForeColor = System.Drawing.Color.Black
                End If

                様060320.Enabled = True      '　療養費　低所得　＿組合
                様060320.ForeColor = System.Drawing.Color.Black
                様060400.Enabled = True      '　高額医療　　　＿組合
                様060400.ForeColor = System.Drawing.Color.Black


                様090110.Enabled = True      '　補装具　　　　＿組合
                様090110.ForeColor = System.Drawing.Color.Black
                様090111.Enabled = True      '　補装具　　　　＿組合
                様090111.ForeColor = System.Drawing.Color.Black
                様090112.Enabled = True      '　補装具　　　　＿組合
                様090112.ForeColor = System.Drawing.Color.Black
                様090120.Enabled = True      '　補装具二部　　＿組合
                様090120.ForeColor = System.Drawing.Color.Black
                様090121.Enabled = True      '　補装具二部　　＿組合
                様090121.ForeColor = System.Drawing.Color.Black
                様090122.Enabled = True      '　補装具二部　　＿組合
                様090122.ForeColor = System.Drawing.Color.Black
                様090210.Enabled = True      '　補装具　低所得＿組合
                様090210.ForeColor = System.Drawing.Color.Black
                様090220.Enabled = True      '　高額医療（補装具＿組合
                様090220.ForeColor = System.Drawing.Color.Black
                様1101.Enabled = True        '　その他　一部負担金
                様1101.ForeColor = System.Drawing.Color.Black
                様1102.Enabled = True        '　その他　高額療養費多数
                様1102.ForeColor = System.Drawing.Color.Black
                様21.Enabled = True          '　その他　訪問看護療養費
                様21.ForeColor = System.Drawing.Color.Black
                様0102.Enabled = True        '　退職療養
                様0102.ForeColor = System.Drawing.Color.Black

                交0404.Enabled = True
                交0404.ForeColor = System.Drawing.Color.Black
                交0404B.Enabled = True
                交0404B.ForeColor = System.Drawing.Color.Black
                交0405.Enabled = True
                交0405.ForeColor = System.Drawing.Color.Black
                交0405B.Enabled = True
                交0405B.ForeColor = System.Drawing.Color.Black
                ' Under gJizen only the K-suffixed 組 buttons and the 様0801xx to 様0804xx buttons
                ' turn Blue. The 支払審査, はり, 柔整 and 補装具 buttons in this group stay Black.
                If gJizen = 1 Then
                    様07011K.ForeColor = System.Drawing.Color.Blue        '　出産育児一時金　※組合
                    様07021K.ForeColor = System.Drawing.Color.Blue        '　葬祭費　　　　　※組合
                    様07022K.ForeColor = System.Drawing.Color.Blue        '　葬祭費　国保　　※国保
                    様07031K.ForeColor = System.Drawing.Color.Blue        '　葬祭付加金　　　※組合
                    様07032K.ForeColor = System.Drawing.Color.Blue        '　葬祭付加金　国保※国保
                    様07041K.ForeColor = System.Drawing.Color.Blue
                    様080100F.ForeColor = System.Drawing.Color.Blue       '　療養費　＿組合
                    様080100.ForeColor = System.Drawing.Color.Blue        '　療養費　＿組合
                    様080210F.ForeColor = System.Drawing.Color.Blue       '　高額療養費　　＿組合
                    様080210FZ.ForeColor = System.Drawing.Color.Blue      '　高額療養費　　＿組合　前期
                    様080210.ForeColor = System.Drawing.Color.Blue        '　高額療養費　　＿組合
                    様080220F.ForeColor = System.Drawing.Color.Blue       '　高額療養費　　＿組合　今回－前回
                    様080220.ForeColor = System.Drawing.Color.Blue        '　高額療養費　　＿組合　今回－前回
                    様080310F.ForeColor = System.Drawing.Color.Blue       '　高額介護合算療養費　　＿組合
                    様080310.ForeColor = System.Drawing.Color.Blue        '　高額介護合算療養費　　＿組合
                    様080320F.ForeColor = System.Drawing.Color.Blue       '　高額介護合算療養費　　＿組合　今回－前回
                    様080320.ForeColor = System.Drawing.Color.Blue        '　高額介護合算療養費　　＿組合　今回－前回
                    様080400F.ForeColor = System.Drawing.Color.Blue       '　移送費　　　　＿組合
                    様080400.ForeColor = System.Drawing.Color.Blue        '　移送費　　　　＿組合
                End If
            End If
        End If


        ' VB precedence makes this 処理4 or 処理5 or (処理2 and gLock = 1). 処理2 on its own therefore
        ' opens the mode block above only when gLock is 0, and this block only when gLock is 1.
        ' 処理4 and 処理5 take this path whatever gLock holds. Here each button opens only if its own
        ' entry in g有無f1, g有無f2 or g有無f3 is exactly 1. The insurer ranges are not checked, except
        ' for the K buttons at the end.
        If 処理4.Checked = True Or 処理5.Checked = True Or 処理2.Checked = True And gLock = 1 Then
            ' Each flag check below follows one pattern. A 1 opens the button, makes it Black and,
            ' under 処理4 only, enables the SEL_ box paired with that button. Under 処理5 or locked
            ' 処理2 the SEL_ boxes stay as the reset left them, and any that are disabled lose their
            ' tick in the sweep at the end of this block.
            If g有無f1(1) = 1 Then
                様03.Enabled = True            '　支払審査　標準負担額
                様03.ForeColor = System.Drawing.Color.Black
                ' SEL_001 becomes usable only under 処理4. Flag entry 1, button 様03 and SEL_001 form
                ' one triple and must be kept together when items are added or renumbered.
                If 処理4.Checked = True Then
                    SEL_001.Enabled = True
                End If
            End If
            If g有無f1(2) = 1 Then
                様04.Enabled = True            '　支払審査　生活　療養費負担額
                様04.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_002.Enabled = True
                End If
            End If


            ' Entry 3 of g有無f1 opens 年B, the same button the 処理1 and 処理2/処理6 blocks open by range
            ' alone.
            If g有無f1(3) = 1 Then
                年B.Enabled = True
                年B.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_003.Enabled = True
                End If
            End If
            If g有無f1(4) = 1 Then
                年C1.Enabled = True
                年C1.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_004.Enabled = True
                End If
            End If
            ' Flag entries and SEL_ numbers do not run in step: entry 42 pairs with SEL_005 and
            ' entry 43 with SEL_006, placed between entries 4 and 5. Each pairing has to be read
            ' from its own If, not worked out from a formula.
            If g有無f1(42) = 1 Then
                年C2.Enabled = True
                年C2.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_005.Enabled = True
                End If
            End If
            If g有無f1(43) = 1 Then
                年C3.Enabled = True
                年C3.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_006.Enabled = True
                End If
            End If
            ' 年CB reads g有無f1 entry 5 with SEL_007. The 処理1 block never opens 年CB; only the
            ' 処理2/処理6 block and this flag do.
            If g有無f1(5) = 1 Then
                年CB.Enabled = True
                年CB.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_007.Enabled = True
                End If
            End If

            ' 年G, opened by range in the mode block, depends here on g有無f1 entry 6 and pairs with
            ' SEL_008.
            If g有無f1(6) = 1 Then
                年G.Enabled = True
                年G.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_008.Enabled = True
                End If
            End If
            If g有無f1(7) = 1 Then
                様0500.Enabled = True              '　支払審査支払基金
                様0500.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_009.Enabled = True
                End If
            End If
            ' The 返戻 screening buttons use high entries 69, 70 and 71, while their plain partners
            ' use 7, 8 and 9. Their SEL_ numbers still run one after another from SEL_009 to
            ' SEL_014.
            If g有無f1(69) = 1 Then
                様0500H.Enabled = True          '　支払審査支払基金　＿返戻
                様0500H.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_010.Enabled = True
                End If
            End If
            If g有無f1(8) = 1 Then
                様0501.Enabled = True              '　支払審査　組合
                様0501.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_011.Enabled = True
                End If
            End If
            If g有無f1(70) = 1 Then
                様0501H.Enabled = True          '　支払審査　組合　＿返戻
                様0501H.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_012.Enabled = True
                End If
            End If
            If g有無f1(9) = 1 Then
                様0502.Enabled = True              '　支払審査　国保
                様0502.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_013.Enabled = True
                End If
            End If
            If g有無f1(71) = 1 Then
                様0502H.Enabled = True         '　支払審査　国保　＿返戻
                様0502H.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_014.Enabled = True
                End If
            End If
            ' The birth pair 様070110F and 様070110 read g有無f1 entries 10 and 14, with SEL_015 and
            ' SEL_016.
            If g有無f1(10) = 1 Then
                様070110F.Enabled = True            '　出産育児一時金
                様070110F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_015.Enabled = True
                End If
            End If
            ' The 前期 birth button takes its flag from g有無f3 entry 14 and pairs with SEL_192, far
            ' from its neighbours SEL_015 and SEL_016. The same g有無f3 entry also decides its Blue
            ' colour under gJizen further down.
            If g有無f3(14) = 1 Then
                様070110FZ.Enabled = True            '　出産育児一時金        ※前期
                様070110FZ.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_192.Enabled = True
                End If
            End If
            If g有無f1(14) = 1 Then
                様070110.Enabled = True            '　出産育児一時金 
                様070110.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_016.Enabled = True
                End If
            End If

            ' The 過誤 and plain 療養費 buttons read g有無f2 entries 1 and 2. The 災害 and 返戻 buttons that
            ' follow read g有無f1 entries 63, 15, 72 and 16, so the array and index must be taken
            ' from each If separately.
            If g有無f2(1) = 1 Then
                様070130F.Enabled = True            '　療養費　＿過誤 
                様070130F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_029.Enabled = True
                End If
            End If
            If g有無f2(2) = 1 Then
                様070130.Enabled = True            '　療養費　＿ 
                様070130.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_030.Enabled = True
                End If
            End If
            If g有無f1(63) = 1 Then
                様070150F.Enabled = True            '　療養費　＿災害 
                様070150F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_031.Enabled = True
                End If
            End If
            If g有無f1(15) = 1 Then
                様070150.Enabled = True            '　療養費　＿災害 
                様070150.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_032.Enabled = True
                End If
            End If

            If g有無f1(72) = 1 Then
                様070160F.Enabled = True            '　療養費　＿返戻　　　　　　（H24.8～）
                様070160F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_033.Enabled = True
                End If
            End If
            If g有無f1(16) = 1 Then
                様070160.Enabled = True            '　療養費　＿返戻　　　　　　（H24.8～）
                様070160.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_034.Enabled = True
                End If
            End If

            ' The funeral buttons also mix arrays: 様070210F uses g有無f1 entry 11 with SEL_035,
            ' while the 前期 様070210FZ uses g有無f2 entry 13 with SEL_036.
            If g有無f1(11) = 1 Then
                様070210F.Enabled = True            '　葬祭費
                様070210F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_035.Enabled = True
                End If
            End If
            If g有無f2(13) = 1 Then
                様070210FZ.Enabled = True           '　葬祭費        ※前期
                様070210FZ.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_036.Enabled = True
                End If
            End If
            If g有無f1(44) = 1 Then
                様070210.Enabled = True           '　葬祭費 
                様070210.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_037.Enabled = True
                End If
            End If
            ' SEL_056 and SEL_057 come straight after SEL_037 in this run of checks, so SEL_
            ' numbers are not given out in the order the buttons appear.
            If g有無f1(57) = 1 Then
                様070220F.Enabled = True           '　葬祭付加金
                様070220F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_056.Enabled = True
                End If
            End If
            If g有無f1(58) = 1 Then
                様070220.Enabled = True           '　葬祭付加金 
                様070220.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_057.Enabled = True
                End If
            End If
            If g有無f2(3) = 1 Then
                様070230F.Enabled = True            '　葬祭費　＿過誤
                様070230F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_070.Enabled = True
                End If
            End If
            If g有無f2(4) = 1 Then
                様070230.Enabled = True           '　葬祭費　＿ 
                様070230.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_071.Enabled = True
                End If
            End If

            If g有無f2(5) = 1 Then
                様070240F.Enabled = True            '　葬祭付加金　＿過誤
                様070240F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_072.Enabled = True
                End If
            End If
            If g有無f2(6) = 1 Then
                様070240.Enabled = True          '　葬祭付加金　＿ 
                様070240.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_073.Enabled = True
                End If
            End If
            If g有無f1(64) = 1 Then
                様070250F.Enabled = True          '　葬祭付加金　＿災害
                様070250F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_074.Enabled = True
                End If
            End If

            If g有無f1(45) = 1 Then
                様070250.Enabled = True          '　葬祭付加金　＿災害
                様070250.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_075.Enabled = True
                End If
            End If
            If g有無f1(73) = 1 Then
                様070260F.Enabled = True          '　葬祭付加金　＿返戻　　　　（H24.8～）
                様070260F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_076.Enabled = True
                End If
            End If
            If g有無f1(46) = 1 Then
                様070260.Enabled = True          '　葬祭付加金　＿返戻　　　　（H24.8～）
                様070260.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_077.Enabled = True
                End If
            End If
            ' The high-cost pair reads g有無f1 entries 12 and 47. Both entries are checked again in
            ' the gJizen recolouring, so the button colours follow the same flags that opened the
            ' buttons.
            If g有無f1(12) = 1 Then
                様070310F.Enabled = True          '　高額療養費
                様070310F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_078.Enabled = True
                End If
            End If
            If g有無f1(47) = 1 Then
                様070310.Enabled = True            '　高額療養費
                様070310.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_079.Enabled = True
                End If
            End If
            If g有無f1(22) = 1 Then
                様070320F.Enabled = True          '　高額介護合算療養費
                様070320F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_092.Enabled = True
                End If
            End If
            If g有無f1(23) = 1 Then
                様070320.Enabled = True            '　高額介護合算療養費
                様070320.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_093.Enabled = True
                End If
            End If


            ' The 過誤 and 災害 high-cost combined buttons read g有無f2 entries 7 to 10 in order, paired
            ' with SEL_106 to SEL_109.
            If g有無f2(7) = 1 Then
                様070330F.Enabled = True            '　高額介護合算療養費　＿過誤
                様070330F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_106.Enabled = True
                End If
            End If
            If g有無f2(8) = 1 Then
                様070330.Enabled = True            '　高額介護合算療養費　＿
                様070330.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_107.Enabled = True
                End If
            End If
            If g有無f2(9) = 1 Then
                様070340F.Enabled = True            '　高額介護合算療養費　＿災害
                様070340F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_108.Enabled = True
                End If
            End If
            If g有無f2(10) = 1 Then
                様070340.Enabled = True           '　高額介護合算療養費　＿災害
                様070340.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_109.Enabled = True
                End If
            End If
            ' The two 返戻 pairs read g有無f1 entries 65, 48, 74 and 49, paired with SEL_110 to
            ' SEL_113.
            If g有無f1(65) = 1 Then
                様070350F.Enabled = True          '　高額介護合算療養費　＿返戻　（H24.8～）
                様070350F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_110.Enabled = True
                End If
            End If
            If g有無f1(48) = 1 Then
                様070350.Enabled = True            '　高額介護合算療養費　＿返戻　（H24.8～）
                様070350.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_111.Enabled = True
                End If
            End If
            If g有無f1(74) = 1 Then
                様070360F.Enabled = True            '　高額介護合算療養費　＿返戻　（H24.8～）
                様070360F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_112.Enabled = True
                End If
            End If
            If g有無f1(49) = 1 Then
                様070360.Enabled = True           '　高額介護合算療養費　＿返戻　（H24.8～）
                様070360.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_113.Enabled = True
                End If
            End If
            ' The transport pair reads g有無f1 entries 13 and 50. The same entries decide their Blue
            ' colour under gJizen.
            If g有無f1(13) = 1 Then
                様070410F.Enabled = True          '　移送費
                様070410F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_114.Enabled = True
                End If
            End If
            If g有無f1(50) = 1 Then
                様070410.Enabled = True           '　移送費
                様070410.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_115.Enabled = True
                End If
            End If

            If g有無f2(11) = 1 Then
                様070430F.Enabled = True          '　移送費　＿過誤  
                様070430F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_128.Enabled = True
                End If
            End If
            If g有無f2(12) = 1 Then
                様070430.Enabled = True          '　移送費　＿ 
                様070430.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_129.Enabled = True
                End If
            End If

            If g有無f1(66) = 1 Then
                様070450F.Enabled = True      '　移送費　＿災害 
                様070450F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_130.Enabled = True
                End If
            End If
            If g有無f1(51) = 1 Then
                様070450.Enabled = True      '　移送費　＿災害
                様070450.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_131.Enabled = True
                End If
            End If
            If g有無f1(75) = 1 Then
                様070460F.Enabled = True      '　移送費　＿返戻　　　　　　（H24.8～）
                様070460F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_132.Enabled = True
                End If
            End If
            If g有無f1(52) = 1 Then
                様070460.Enabled = True      '　移送費　＿返戻　　　　　　（H24.8～）
                様070460.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_133.Enabled = True
                End If
            End If


            ' From here on, the 組 buttons are opened by flag alone. Unlike the mode block, no
            ' StHcd組 or 887 check guards them, so a set flag opens a 組 button for any insurer
            ' number.
            If g有無f1(17) = 1 Then
                様080100F.Enabled = True    '　療養費　＿組合
                様080100F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_134.Enabled = True
                End If
            End If
            If g有無f1(21) = 1 Then
                様080100.Enabled = True    '　療養費　＿組合
                様080100.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_135.Enabled = True
                End If
            End If
            If g有無f1(18) = 1 Then
                様080210F.Enabled = True    '　高額療養費　　＿組合
                様080210F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_136.Enabled = True
                End If
            End If
            ' The 前期 high-cost 組 button reads g有無f2 entry 14. It is the only g有無f2 entry among the
            ' 様0802xx checks; the others read g有無f1.
            If g有無f2(14) = 1 Then
                様080210FZ.Enabled = True   '　高額療養費　　＿組合　※前期
                様080210FZ.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_137.Enabled = True
                End If
            End If
            If g有無f1(53) = 1 Then
                様080210.Enabled = True    '　高額療養費　　＿組合
                様080210.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_138.Enabled = True
                End If
            End If
            If g有無f1(60) = 1 Then
                様080220F.Enabled = True    '　高額療養費　　＿組合　今回－前回
                様080220F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_139.Enabled = True
                End If
            End If
            If g有無f1(61) = 1 Then
                様080220.Enabled = True    '　高額療養費　　＿組合　今回－前回
                様080220.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_140.Enabled = True
                End If
            End If
            If g有無f1(19) = 1 Then
                様080310F.Enabled = True    '　高額介護合算療養費　　＿組合
                様080310F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_141.Enabled = True
                End If
            End If
            If g有無f1(56) = 1 Then
                様080310.Enabled = True    '　高額介護合算療養費　　＿組合
                様080310.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_142.Enabled = True
                End If
            End If
            If g有無f1(54) = 1 Then
                様080320F.Enabled = True    '　高額介護合算療養費　　＿組合　今回－前回
                様080320F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_143.Enabled = True
                End If
            End If
            If g有無f1(55) = 1 Then
                様080320.Enabled = True    '　高額介護合算療養費　　＿組合　今回－前回
                様080320.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_144.Enabled = True
                End If
            End If
            If g有無f1(20) = 1 Then
                様080400F.Enabled = True    '　移送費　　　　＿組合
                様080400F.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_145.Enabled = True
                End If
            End If
            If g有無f1(59) = 1 Then
                様080400.Enabled = True    '　移送費　　　　＿組合
                様080400.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_146.Enabled = True
                End If
            End If

            ' はり buttons: 様060010 uses g有無f1 entry 24 with SEL_147, and its 前期 partner uses g有無f2
            ' entry 15 with SEL_148. Unlike in the mode block, 処理6 plays no part here; only the
            ' flag counts.
            If g有無f1(24) = 1 Then
                様060010.Enabled = True    '　はり
                様060010.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_147.Enabled = True
                End If
            End If
            If g有無f2(15) = 1 Then
                様060010Z.Enabled = True    '　はり_前期
                様060010Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_148.Enabled = True
                End If
            End If
            ' きゅう 様060020 reads g有無f1 entry 76 with SEL_149; the next two buttons read entries 85
            ' and 86 with SEL_150 and SEL_151.
            If g有無f1(76) = 1 Then
                様060020.Enabled = True    '　きゅう
                様060020.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_149.Enabled = True
                End If
            End If
            If g有無f1(85) = 1 Then
                様060030.Enabled = True    '　あん摩マッサージ指圧
                様060030.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_150.Enabled = True
                End If
            End If
            If g有無f1(86) = 1 Then
                様060040.Enabled = True      '　柔整
                様060040.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_151.Enabled = True
                End If
            End If
            If g有無f1(67) = 1 Then
                様060050.Enabled = True      '　柔整　＿災害
                様060050.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_152.Enabled = True
                End If
            End If
            ' 様060060 reads g有無f1 entry 77 with SEL_153.
            If g有無f1(77) = 1 Then
                様060060.Enabled = True      '　移送費
                様060060.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_153.Enabled = True
                End If
            End If
            ' Here 様0600B0 depends on g有無f1 entry 41 and SEL_154, while in the 処理1 block it opens
            ' for the 1 to EdHcd市 range without a flag.
            If g有無f1(41) = 1 Then
                様0600B0.Enabled = True
                様0600B0.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_154.Enabled = True
                End If
            End If
            If g有無f1(25) = 1 Then
                様060110.Enabled = True      '　はり　　　　　＿組合
                様060110.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_155.Enabled = True
                End If
            End If
            If g有無f2(16) = 1 Then
                様060110Z.Enabled = True      '　はり　　　　　＿組合_前期
                様060110Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_156.Enabled = True
                End If
            End If
            ' The plain 様060111 reads g有無f2 entry 45, but its 有無Y060111 checkbox is shown without
            ' any flag check. The checkbox can therefore be visible while this button stays
            ' disabled.
            If g有無f2(45) = 1 Then
                様060111.Enabled = True      '　きゅう　　　　＿組合
                様060111.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_157.Enabled = True
                End If
            End If
            If g有無f2(46) = 1 Then
                様060111Z.Enabled = True      '　きゅう_前期
                様060111Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_158.Enabled = True
                End If
            End If
            If g有無f2(63) = 1 Then
                様060112.Enabled = True      '　あんま・マッサージ　＿組合
                様060112.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_159.Enabled = True
                End If
            End If
            If g有無f2(64) = 1 Then
                様060112Z.Enabled = True      '　あんま・マッサージ　＿組合_前期
                様060112Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_160.Enabled = True
                End If
            End If

            ' The 柔整 組 buttons take g有無f3 entries 54 and 55, with SEL_232 and SEL_233. Entry 55 is
            ' the one that also gates 有無Y060113Z visibility.
            If g有無f3(54) = 1 Then
                様060113.Enabled = True      '　柔整　　　　　＿組合
                様060113.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_232.Enabled = True
                End If
            End If
            If g有無f3(55) = 1 Then
                様060113Z.Enabled = True      '　柔整_前期　　　　　＿組合
                様060113Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_233.Enabled = True
                End If
            End If
            ' 様060114 and its 前期 partner read g有無f3 entries 73 and 74, paired with SEL_251 and
            ' SEL_252.
            If g有無f3(73) = 1 Then
                様060114.Enabled = True
                様060114.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_251.Enabled = True
                End If
            End If
            If g有無f3(74) = 1 Then
                様060114Z.Enabled = True
                様060114Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_252.Enabled = True
                End If
            End If

            ' The five 柔整二部 buttons draw on all three flag arrays: g有無f1 entry 78, g有無f2 entries
            ' 47 and 65, and g有無f3 entries 56 and 75.
            If g有無f1(78) = 1 Then
                様060120.Enabled = True      '　柔整二部　＿組合
                様060120.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_161.Enabled = True
                End If
            End If
            If g有無f2(47) = 1 Then
                様060121.Enabled = True      '　柔整二部　＿組合
                様060121.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_162.Enabled = True
                End If
            End If
            If g有無f2(65) = 1 Then
                様060122.Enabled = True      '　柔整二部　＿組合
                様060122.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_163.Enabled = True
                End If
            End If

            If g有無f3(56) = 1 Then
                様060123.Enabled = True      '　柔整二部　＿組合
                様060123.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_234.Enabled = True
                End If
            End If
            If g有無f3(75) = 1 Then
                様060124.Enabled = True      '　柔整二部　＿組合
                様060124.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_253.Enabled = True
                End If
            End If

            ' 訓練等給付費 組 buttons: g有無f1 entry 26 with SEL_164, g有無f2 entry 17 with SEL_165 for 前期,
            ' and g有無f1 entry 79 with SEL_166.
            If g有無f1(26) = 1 Then
                様060210.Enabled = True      '　訓練等給付費　＿組合
                様060210.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_164.Enabled = True
                End If
            End If
            If g有無f2(17) = 1 Then
                様060210Z.Enabled = True      '　訓練等給付費　＿組合_前期
                様060210Z.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_165.Enabled = True
                End If
            End If
            If g有無f1(79) = 1 Then
                様060220.Enabled = True      '　訓練等給付費　＿組合
                様060220.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_166.Enabled = True
                End If
            End If

            If g有無f1(27) = 1 Then
                様060310.Enabled = True      '　療養費　低所得　＿組合
                様060310.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_167.Enabled = True
                End If
            End If
            ' Uses g有無f2 entry 18, the same entry as 有無Y060310Z visibility. SEL_168 is enabled
            ' only under 処理4.
            If g有無f2(18) = 1 Then
                様060310Z.Enabled = True      '療養費　低所得　＿組合_前期
                様060310Z.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_168.Enabled = True
                End If
            End If
            ' 様060320 and 様060400 read g有無f1 entries 80 and 62, with SEL_169 and SEL_170.
            If g有無f1(80) = 1 Then
                様060320.Enabled = True      '　療養費　低所得　＿組合
                様060320.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_169.Enabled = True
                End If
            End If
            If g有無f1(62) = 1 Then
                様060400.Enabled = True      '　高額医療　　　＿組合
                様060400.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_170.Enabled = True
                End If
            End If
            ' 補装具 buttons 様090010 to 様090060 read g有無f1 entries 28, 81, 87, 88, 68 and 82, paired
            ' with SEL_171 to SEL_176 in order.
            If g有無f1(28) = 1 Then
                様090010.Enabled = True      '　補装具
                様090010.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_171.Enabled = True
                End If
            End If
            If g有無f1(81) = 1 Then
                様090020.Enabled = True      '　補装具　＿
                様090020.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_172.Enabled = True
                End If
            End If
            If g有無f1(87) = 1 Then
                様090030.Enabled = True      '　補装具　＿災害
                様090030.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_173.Enabled = True
                End If
            End If
            If g有無f1(88) = 1 Then
                様090040.Enabled = True      '　補装具　＿返戻
                様090040.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_174.Enabled = True
                End If
            End If
            If g有無f1(68) = 1 Then
                様090050.Enabled = True      '　補装具　＿受領委任
                様090050.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_175.Enabled = True
                End If
            End If
            If g有無f1(82) = 1 Then
                様090060.Enabled = True
                様090060.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_176.Enabled = True
                End If
            End If

            ' 組 補装具 buttons: 様090110 reads g有無f1 entry 29 with SEL_177, 様090111 reads g有無f2 entry
            ' 48 with SEL_178, and 様090112 reads g有無f3 entry 57 with SEL_235.
            If g有無f1(29) = 1 Then
                様090110.Enabled = True      '　補装具　　　　＿組合
                様090110.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_177.Enabled = True
                End If
            End If

            If g有無f2(48) = 1 Then
                様090111.Enabled = True      '　補装具　＿組合
                様090111.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_178.Enabled = True
                End If
            End If
            If g有無f3(57) = 1 Then
                様090112.Enabled = True
                様090112.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_235.Enabled = True
                End If
            End If
            ' 補装具二部 follows the same three-array pattern: g有無f1 entry 83 with SEL_179, g有無f2 entry
            ' 49 with SEL_180, and g有無f3 entry 58 with SEL_236.
            If g有無f1(83) = 1 Then
                様090120.Enabled = True      '　補装具二部　　＿組合
                様090120.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_179.Enabled = True
                End If
            End If

            If g有無f2(49) = 1 Then
                様090121.Enabled = True
                様090121.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_180.Enabled = True
                End If
            End If
            If g有無f3(58) = 1 Then
                様090122.Enabled = True
                様090122.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_236.Enabled = True
                End If
            End If

            ' 様090210 and 様090220 read g有無f1 entries 30 and 84, with SEL_181 and SEL_182.
            If g有無f1(30) = 1 Then
                様090210.Enabled = True      '　補装具　低所得＿組合
                様090210.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_181.Enabled = True
                End If
            End If
            If g有無f1(84) = 1 Then
                様090220.Enabled = True      '　高額医療（補装具＿組合
                様090220.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_182.Enabled = True
                End If
            End If
            ' 基金共通 様10 reads g有無f1 entry 31 here. In the mode block it opens for the whole 1 to
            ' EdHcd市 range instead.
            If g有無f1(31) = 1 Then
                様10.Enabled = True          '　基金共通
                様10.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_183.Enabled = True
                End If
            End If


            ' 様1101 reads g有無f1 entry 32 with SEL_184, but 様1102 reads g有無f3 entry 59 and pairs
            ' with SEL_237.
            If g有無f1(32) = 1 Then
                様1101.Enabled = True        '　その他　一部負担金
                様1101.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_184.Enabled = True
                End If
            End If
            If g有無f3(59) = 1 Then
                様1102.Enabled = True        '　その他　高額療養費多数
                様1102.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_237.Enabled = True
                End If
            End If
            ' 様21 reads g有無f1 entry 33 with SEL_185.
            If g有無f1(33) = 1 Then
                様21.Enabled = True          '　その他　訪問看護療養費
                様21.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_185.Enabled = True
                End If
            End If

            ' 様0100 reads g有無f1 entry 35 with SEL_186. It has three different routes to being
            ' enabled: a range in the 処理1 block, a wider range in the 処理2/処理6 block, and this
            ' flag.
            If g有無f1(35) = 1 Then
                様0100.Enabled = True      '　療養費
                様0100.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_186.Enabled = True
                End If
            End If
            ' 退職療養 様0102 reads g有無f1 entry 36 with SEL_187. In the mode block it opens for the
            ' StHcd組 to 887 range without a flag.
            If g有無f1(36) = 1 Then
                様0102.Enabled = True        '　退職療養
                様0102.ForeColor = System.Drawing.Color.Black

                If 処理4.Checked = True Then
                    SEL_187.Enabled = True
                End If
            End If

            ' The four 交 buttons read g有無f1 entries 37 to 40 in order and pair with SEL_188 to
            ' SEL_191.
            If g有無f1(37) = 1 Then
                交0404.Enabled = True
                交0404.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_188.Enabled = True
                End If
            End If
            If g有無f1(38) = 1 Then
                交0404B.Enabled = True
                交0404B.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_189.Enabled = True
                End If
            End If
            If g有無f1(39) = 1 Then
                交0405.Enabled = True
                交0405.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_190.Enabled = True
                End If
            End If
            If g有無f1(40) = 1 Then
                交0405B.Enabled = True
                交0405B.ForeColor = System.Drawing.Color.Black
                If 処理4.Checked = True Then
                    SEL_191.Enabled = True
                End If
            End If

            ' The K buttons have no flag and no SEL_ box. On this path they are opened purely by
            ' the StHcd組 to 887 range, so any number in that range gets all six whatever the flags
            ' hold.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                様07011K.Enabled = True      '　出産育児一時金　※組合
                様07011K.ForeColor = System.Drawing.Color.Black
                様07021K.Enabled = True      '　葬祭費　　　　　※組合
                様07021K.ForeColor = System.Drawing.Color.Black
                様07022K.Enabled = True      '　葬祭費　国保　　※国保
                様07022K.ForeColor = System.Drawing.Color.Black
                様07031K.Enabled = True      '　葬祭付加金　　　※組合
                様07031K.ForeColor = System.Drawing.Color.Black
                様07032K.Enabled = True      '　葬祭付加金　国保※国保
                様07032K.ForeColor = System.Drawing.Color.Black
                様07041K.Enabled = True
                様07041K.ForeColor = System.Drawing.Color.Black
            End If

            ' Clean-up sweep, run only on this flag-driven path. Each SEL_ box numbered 1 to 選択数
            ' that is still disabled after the checks above loses its tick, so a selection cannot
            ' survive on a box the current mode or flags do not allow. It must come after all the
            ' SEL_ enabling; placed earlier, it would clear boxes that are about to be enabled.
            Dim i As Integer
            ' If 選択数 is 0 or negative, the loop body never runs and no box is cleared. Values
            ' above 999 produce four-digit IDs such as SEL_1000.
            For i = 1 To 選択数
                ' The ID uses three-digit padding, so i = 7 looks up "SEL_007" and i = 192 looks
                ' up "SEL_192". CType gives Nothing when no control has that ID, but raises
                ' InvalidCastException if a control with that ID is not a CheckBox.
                Dim cb1 As CheckBox = CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox)
                ' Numbers that match no control are skipped rather than treated as errors.
                If cb1 IsNot Nothing Then
                    ' Only disabled boxes are changed; an enabled box keeps whatever tick it
                    ' already had.
                    If cb1.Enabled = False Then
                        cb1.Checked = False
                    End If
                End If
            Next
            ' The gJizen recolouring on this path checks the same flag as the enabling If for each
            ' button, so only buttons just opened turn Blue. It has to come after the enabling
            ' code, because that code sets Black.
            If gJizen = 1 Then
                If g有無f1(10) = 1 Then
                    様070110F.ForeColor = System.Drawing.Color.Blue        '　出産育児一時金
                End If
                If g有無f3(14) = 1 Then
                    様070110FZ.ForeColor = System.Drawing.Color.Blue       '　出産育児一時金
                End If
                If g有無f1(14) = 1 Then
                    様070110.ForeColor = System.Drawing.Color.Blue         '　出産育児一時金
                End If
                If g有無f1(11) = 1 Then
                    様070210F.ForeColor = System.Drawing.Color.Blue        '　葬祭費
                End If
                ' The 前期 funeral button uses g有無f2 entry 13 here, matching its enabling check.
                If g有無f2(13) = 1 Then
                    様070210FZ.ForeColor = System.Drawing.Color.Blue      '　葬祭費 
                End If
                If g有無f1(44) = 1 Then
                    様070210.ForeColor = System.Drawing.Color.Blue         '　葬祭費
                End If
                If g有無f1(57) = 1 Then
                    様070220F.ForeColor = System.Drawing.Color.Blue        '　葬祭付加金
                End If
                If g有無f1(58) = 1 Then
                    様070220.ForeColor = System.Drawing.Color.Blue         '　葬祭付加金
                End If
                If g有無f1(12) = 1 Then
                    様070310F.ForeColor = System.Drawing.Color.Blue        '　高額療養費
                End If
                If g有無f1(47) = 1 Then
                    様070310.ForeColor = System.Drawing.Color.Blue         '　高額療養費
                End If
                If g有無f1(22) = 1 Then
                    様070320F.ForeColor = System.Drawing.Color.Blue        '　高額介護合算療養費
                End If
                If g有無f1(23) = 1 Then
                    様070320.ForeColor = System.Drawing.Color.Blue         '　高額介護合算療養費
                End If


                If g有無f1(13) = 1 Then
                    様070410F.ForeColor = System.Drawing.Color.Blue        '　移送費
                End If
                If g有無f1(50) = 1 Then
                    様070410.ForeColor = System.Drawing.Color.Blue         '　移送費
                End If
                ' The 様0801xx to 様0804xx buttons are recoloured by their own flags, with no range
                ' check, in the same way they were opened.
                If g有無f1(17) = 1 Then
                    様080100F.ForeColor = System.Drawing.Color.Blue   '　療養費　＿組合
                End If
                If g有無f1(21) = 1 Then
                    様080100.ForeColor = System.Drawing.Color.Blue    '　療養費　＿組合
                End If
                If g有無f1(18) = 1 Then
                    様080210F.ForeColor = System.Drawing.Color.Blue    '　高額療養費　　＿組合
                End If
                If g有無f2(14) = 1 Then
                    様080210FZ.ForeColor = System.Drawing.Color.Blue   '　高額療養費　　＿組合　前期
                End If
                If g有無f1(53) = 1 Then
                    様080210.ForeColor = System.Drawing.Color.Blue     '　高額療養費　　＿組合
                End If
                If g有無f1(60) = 1 Then
                    様080220F.ForeColor = System.Drawing.Color.Blue    '　高額療養費　　＿組合　今回－前回
                End If
                If g有無f1(61) = 1 Then
                    様080220.ForeColor = System.Drawing.Color.Blue    '　高額療養費　　＿組合　今回－前回
                End If
                If g有無f1(19) = 1 Then
                    様080310F.ForeColor = System.Drawing.Color.Blue    '　高額介護合算療養費　　＿組合
                End If
                If g有無f1(56) = 1 Then
                    様080310.ForeColor = System.Drawing.Color.Blue    '　高額介護合算療養費　　＿組合
                End If
                If g有無f1(54) = 1 Then
                    様080320F.ForeColor = System.Drawing.Color.Blue    '　高額介護合算療養費　　＿組合　今回－前回
                End If
                If g有無f1(55) = 1 Then
                    様080320.ForeColor = System.Drawing.Color.Blue    '　高額介護合算療養費　　＿組合　今回－前回
                End If
                If g有無f1(20) = 1 Then
                    様080400F.ForeColor = System.Drawing.Color.Blue    '　移送費　　　　＿組合
                End If
                If g有無f1(59) = 1 Then
                    様080400.ForeColor = System.Drawing.Color.Blue    '　移送費　　　　＿組合
                End If
                ' The K buttons are recoloured by range, mirroring the range check that opened
                ' them on this path.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    様07011K.ForeColor = System.Drawing.Color.Blue        '　出産育児一時金　※組合
                    様07021K.ForeColor = System.Drawing.Color.Blue        '　葬祭費　　　　　※組合
                    様07022K.ForeColor = System.Drawing.Color.Blue        '　葬祭費　国保　　※国保
                    様07031K.ForeColor = System.Drawing.Color.Blue        '　葬祭付加金　　　※組合
                    様07032K.ForeColor = System.Drawing.Color.Blue        '　葬祭付加金　国保※国保
                    様07041K.ForeColor = System.Drawing.Color.Blue
                End If
            End If
        End If

        ' Batch button: opened for 処理1 or 処理3 only while gLock is 0, and for 処理4 at any gLock. For
        ' example, 処理3 with gLock 1 leaves it in its reset state, while 処理4 with gLock 1 opens it.
        ' Its text is Navy rather than the Black used for the other buttons.
        If (処理1.Checked = True And gLock = 0) Or (処理3.Checked = True And gLock = 0) Or 処理4.Checked = True Then
            一括処理.Enabled = True
            一括処理.ForeColor = System.Drawing.Color.Navy
        End If

        ' 事業名設定 is hidden only when gLock is exactly 1; 0 and any other value show it. Both
        ' branches set Visible, so this control never keeps the value the reset left.
        If gLock = 1 Then
            事業名設定.Visible = False
        Else
            事業名設定.Visible = True
        End If


        ' gopt2 is compared as a string with "1"; any other value shows lbl報告.
        If gopt2 = "1" Then
            lbl報告.Visible = False
        Else
            lbl報告.Visible = True
        End If

        ' The batch button text is set last, after all enabling. It reads 選択処理 when SelStatus
        ' returns True and 一括処理 otherwise, and it is set whether or not the button was enabled
        ' above.
        If SelStatus() = True Then
            一括処理.Text = "選択処理"
        Else
            一括処理.Text = "一括処理"
        End If

    End Sub
End Class
