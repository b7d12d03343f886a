' Computes, on each call, which menu buttons, 有無 indicators and SEL boxes are shown or enabled,
' and their colours, from shared state: the insurer code gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, the lock flag gLock, the
' gJizen colour flag, the per-item flags in g有無f1, g有無f2 and g有無f3, and the bounds EdHcd市 and
' StHcd組. Control runs through the reset, Prs_ClientCtrl and a default fill of HCD and HNM, then
' takes either the multi-insurer handler or the path used when 複保 is unchecked. On that path,
' indicators follow code ranges, and the checked processing mode then enables buttons by code
' range (処理1, unlocked 処理2, 処理6) or by per-button flags paired with SEL boxes (処理4, 処理5, locked
' 処理2). Colour is layered: each enable paints Black, gJizen repaints some buttons Blue afterwards,
' and the batch button and its caption are settled last.
Imports System.Configuration.ConfigurationManager
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Array
Imports System.Object
Imports System.Drawing
Imports System.Web.UI.WebControls

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Sets visibility, enabled state and colour of every form button for the current insurer code,
    ''' processing mode and lock state. Apart from 事業名設定 and the SEL tick clearing, each step below
    ''' only switches things on. Any button not switched on here keeps the state it has after the
    ''' reset at the top.
    ''' </summary>
    Private Sub Prs_ボタンCtrl()
        ' Must stay first. The steps after it only set Visible or Enabled to True, so they cannot
        ' undo a state left from an earlier pass.
        Prs_ボタンCtrlOff()

        ' Prs_ClientCtrl runs between the reset and the first enable step, so whatever it changes
        ' is not undone by the reset. Any later step in this method that sets the same property on
        ' the same control has the final word over it.
        Prs_ClientCtrl()

        'ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ認識時は保険者名称を取得　2014/03/24
        If HCD.Text = "" Then
            ' Fills an empty HCD with the code padded to three digits, e.g. 5 gives "005" and 42
            ' gives "042". A value already in HCD is kept as it is.
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The padded text goes straight into the condition passed to cm.Refer. HNM is looked
            ' up only when HCD was empty, so a code already in HCD keeps whatever HNM already
            ' shows.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
        End If

        ' With 複保 checked, only Prs_ボタンCtrlFk runs. None of the steps below apply on that path,
        ' including the 事業名設定 visibility and the 一括処理 caption.
        If 複保.Checked Then
            ' By the time this runs, an empty HCD has already been filled with the padded global
            ' code and HNM looked up. The multi-insurer handler therefore starts from those values
            ' and not from an empty box.
            Prs_ボタンCtrlFk()
        Else
            '保険者１選択
            HCD.Enabled = True
            ' In single-insurer mode, HCD is editable with a white background, and 複数保険者設定 is
            ' disabled and greyed.
            HCD.BackColor = Color.White
            複数保険者設定.Enabled = False
            複数保険者設定.ForeColor = Color.Gray
            'ﾎｹﾝｼｬﾊﾞﾝｺﾞｳ認識時は値を取得　2014/03/24
            If HCD.Text = "" Then
                ' Same default fill as at the top of the method, on the path taken when 複保 is
                ' unchecked. HCD is written only if it is still empty at this point, so a code
                ' already in the box is left alone.
                HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
                HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "")
            End If
            ' This test sits inside the Else of the 複保 test, so it holds whenever it is reached.
            ' The three indicator groups below are therefore evaluated on every call that does not
            ' take the 複保 path.
            If 複保.Checked = False Then
                ' The 有無 indicators depend only on the code range, not on the processing mode or
                ' gLock. A code of 0 or below, or above 887, shows none of them. The three ranges
                ' are tested separately, so a code inside more than one range shows every matching
                ' group.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    有無NB.Visible = True
                    有無NC1.Visible = True
                    有無NC2.Visible = True
                    有無NC3.Visible = True
                    有無NCB.Visible = True
                    有無Y070110F.Visible = True
                    有無Y070110.Visible = True
                    有無Y070210F.Visible = True
                    有無Y070210FZ.Visible = True
                    有無Y070210.Visible = True
                    有無Y070220F.Visible = True
                    有無Y070220.Visible = True
                    有無Y070310F.Visible = True
                    有無Y070310.Visible = True
                    有無Y070320F.Visible = True
                    有無Y070320.Visible = True
                    有無Y070410F.Visible = True
                    有無Y070410.Visible = True
                    有無Y0100.Visible = True
                End If
                ' The upper bound is EdHcd市, not 887. A code above EdHcd市 but within 887 shows the
                ' first group without this one.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    有無NG.Visible = True
                    有無Y0500.Visible = True
                    有無Y0500H.Visible = True
                    有無Y070110FZ.Visible = True
                    有無Y070130F.Visible = True
                    有無Y070130.Visible = True
                    有無Y070150F.Visible = True
                    有無Y070150.Visible = True
                    有無Y070160F.Visible = True
                    有無Y070160.Visible = True
                    有無Y070230F.Visible = True
                    有無Y070230.Visible = True
                    有無Y070240F.Visible = True
                    有無Y070240.Visible = True
                    有無Y070250F.Visible = True
                    有無Y070250.Visible = True
                    有無Y070260F.Visible = True
                    有無Y070260.Visible = True
                    有無Y070330F.Visible = True
                    有無Y070330.Visible = True
                    有無Y070340F.Visible = True
                    有無Y070340.Visible = True
                    有無Y070350F.Visible = True
                    有無Y070350.Visible = True
                    有無Y070360F.Visible = True
                    有無Y070360.Visible = True
                    有無Y070430F.Visible = True
                    有無Y070430.Visible = True
                    有無Y070450F.Visible = True
                    有無Y070450.Visible = True
                    有無Y070460F.Visible = True
                    有無Y070460.Visible = True
                    有無Y060010.Visible = True
                    ' A Z indicator is shown only when its flag is 1, while its plain counterpart
                    ' is shown for every code in range. The same flag gates the matching Z button
                    ' in both enable blocks below.
                    If g有無f2(15) = 1 Then 有無Y060010Z.Visible = True
                    有無Y060020.Visible = True
                    有無Y060030.Visible = True
                    有無Y060040.Visible = True
                    有無Y060050.Visible = True
                    有無Y060060.Visible = True
                    有無Y0600B0.Visible = True
                    有無Y090010.Visible = True
                    有無Y090020.Visible = True
                    有無Y090030.Visible = True
                    有無Y090040.Visible = True
                    有無Y090050.Visible = True
                    有無Y090060.Visible = True
                    有無Y10.Visible = True
                End If
                ' The lower bound is StHcd組. A code below it shows none of this group, even though
                ' it passes the 1 to 887 test above.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    有無Y03.Visible = True
                    有無Y04.Visible = True
                    有無Y0501.Visible = True
                    有無Y0501H.Visible = True
                    有無Y0502.Visible = True
                    有無Y0502H.Visible = True
                    有無Y07011K.Visible = True
                    有無Y07021K.Visible = True
                    有無Y07022K.Visible = True
                    有無Y07031K.Visible = True
                    有無Y07032K.Visible = True
                    有無Y07041K.Visible = True
                    有無Y080100F.Visible = True
                    有無Y080100.Visible = True
                    有無Y080210F.Visible = True
                    有無Y080210FZ.Visible = True
                    有無Y080210.Visible = True
                    有無Y080220F.Visible = True
                    有無Y080220.Visible = True
                    有無Y080310F.Visible = True
                    有無Y080310.Visible = True
                    有無Y080320F.Visible = True
                    有無Y080320.Visible = True
                    有無Y080400F.Visible = True
                    有無Y080400.Visible = True
                    有無Y060110.Visible = True
                    ' g有無f2(16) is the flag that also gates 様060110Z and SEL_156 further down.
                    If g有無f2(16) = 1 Then 有無Y060110Z.Visible = True
                    有無Y060111.Visible = True
                    ' g有無f2(46) also gates 様060111Z. The plain 様060111 button follows a different
                    ' flag, g有無f2(45).
                    If g有無f2(46) = 1 Then 有無Y060111Z.Visible = True
                    有無Y060112.Visible = True
                    ' g有無f2(64) also gates 様060112Z, while 様060112 follows g有無f2(63).
                    If g有無f2(64) = 1 Then 有無Y060112Z.Visible = True
                    有無Y060113.Visible = True
                    ' This flag comes from g有無f3, not g有無f2. g有無f3(55) also gates 様060113Z and
                    ' SEL_233.
                    If g有無f3(55) = 1 Then 有無Y060113Z.Visible = True
                    有無Y060114.Visible = True
                    ' g有無f3(74) also gates 様060114Z and SEL_252.
                    If g有無f3(74) = 1 Then 有無Y060114Z.Visible = True
                    有無Y060120.Visible = True
                    有無Y060121.Visible = True
                    有無Y060122.Visible = True
                    有無Y060123.Visible = True
                    有無Y060124.Visible = True
                    有無Y060210.Visible = True
                    ' g有無f2(17) also gates 様060210Z and SEL_165.
                    If g有無f2(17) = 1 Then 有無Y060210Z.Visible = True
                    有無Y060220.Visible = True
                    有無Y060310.Visible = True
                    ' g有無f2(18) also gates 様060310Z and SEL_168.
                    If g有無f2(18) = 1 Then 有無Y060310Z.Visible = True
                    有無Y060320.Visible = True
                    有無Y060400.Visible = True
                    有無Y090110.Visible = True
                    有無Y090111.Visible = True
                    有無Y090112.Visible = True
                    有無Y090120.Visible = True
                    有無Y090121.Visible = True
                    有無Y090122.Visible = True
                    有無Y090210.Visible = True
                    有無Y090220.Visible = True
                    有無Y1101.Visible = True
                    有無Y1102.Visible = True
                    有無Y21.Visible = True
                    有無Y0102.Visible = True
                    有無K0404.Visible = True
                    有無K0404B.Visible = True
                    有無K0405.Visible = True
                    有無K0405B.Visible = True
                End If
            End If
            ' Unlocked 処理1 enables only 年B, 年C1 to 年C3, 様0600B0, 様060400 and 様0100. With gLock 1,
            ' 処理1 enables no form button in this method and does not enable 一括処理 either.
            If 処理1.Checked = True And gLock = 0 Then
                ' Only a code from 1 to 887 opens these four buttons. For example, code 5 enables
                ' 年B to 年C3 in unlocked 処理1, while code 0 or 900 leaves all four untouched by this
                ' block.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    年B.Enabled = True
                    年B.ForeColor = Color.Black
                    年C1.Enabled = True
                    年C1.ForeColor = Color.Black
                    年C2.Enabled = True
                    年C2.ForeColor = Color.Black
                    年C3.Enabled = True
                    年C3.ForeColor = Color.Black
                End If
                ' In 処理1, 様0600B0 is the only button from the EdHcd市 range.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    様0600B0.Enabled = True
                    様0600B0.ForeColor = Color.Black
                End If
                ' Here 様0100 needs a code from StHcd組 to 887. The 処理2/処理6 block enables it for any
                ' code from 1 to 887.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    様060400.Enabled = True
                    様060400.ForeColor = Color.Black
                    様0100.Enabled = True
                    様0100.ForeColor = Color.Black
                End If
            End If
            ' And binds tighter than Or, so this reads as (処理2 with gLock 0) Or 処理6. That means
            ' 処理6 enables every range-driven button below even when gLock is 1. And and Or do not
            ' short-circuit, so both sides are always evaluated; a call added to either side
            ' always runs.
            If 処理2.Checked = True And gLock = 0 Or 処理6.Checked = True Then

                ' 年CB is enabled here, but not in the 処理1 block above.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then

                    年B.Enabled = True
                    年B.ForeColor = Color.Black

                    年C1.Enabled = True
                    年C1.ForeColor = Color.Black

                    年C2.Enabled = True
                    年C2.ForeColor = Color.Black

                    年C3.Enabled = True
                    年C3.ForeColor = Color.Black

                    年CB.Enabled = True
                    年CB.ForeColor = Color.Black
                    様070110F.Enabled = True
                    様070110F.ForeColor = Color.Black

                    様070110.Enabled = True
                    様070110.ForeColor = Color.Black

                    様070210F.Enabled = True
                    様070210F.ForeColor = Color.Black
                    様070210FZ.Enabled = True
                    様070210FZ.ForeColor = Color.Black

                    様070210.Enabled = True
                    様070210.ForeColor = Color.Black
                    様070220F.Enabled = True
                    様070220F.ForeColor = Color.Black

                    様070220.Enabled = True
                    様070220.ForeColor = Color.Black

                    様070310F.Enabled = True
                    様070310F.ForeColor = Color.Black
                    様070310.Enabled = True
                    様070310.ForeColor = Color.Black
                    様070320F.Enabled = True
                    様070320F.ForeColor = Color.Black
                    様070320.Enabled = True
                    様070320.ForeColor = Color.Black
                    様070410F.Enabled = True
                    様070410F.ForeColor = Color.Black
                    様070410.Enabled = True
                    様070410.ForeColor = Color.Black

                    様0100.Enabled = True
                    様0100.ForeColor = Color.Black

                    ' For these buttons, Blue replaces the Black set just above when gJizen is 1.
                    ' It must come after the Black assignments or it would be overwritten. Enabled
                    ' state is not affected.
                    If gJizen = 1 Then
                        様070110F.ForeColor = Color.Blue
                        様070110.ForeColor = Color.Blue
                        様070210F.ForeColor = Color.Blue
                        様070210FZ.ForeColor = Color.Blue
                        様070210.ForeColor = Color.Blue
                        様070220F.ForeColor = Color.Blue
                        様070220.ForeColor = Color.Blue
                        様070310F.ForeColor = Color.Blue
                        様070310.ForeColor = Color.Blue
                        様070320F.ForeColor = Color.Blue
                        様070320.ForeColor = Color.Blue
                        様070410F.ForeColor = Color.Blue
                        様070410.ForeColor = Color.Blue

                    End If
                End If

                ' A code inside both this range and the StHcd組 range gets both groups enabled.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= EdHcd市 Then
                    年G.Enabled = True
                    年G.ForeColor = Color.Black

                    様0500.Enabled = True
                    様0500.ForeColor = Color.Black

                    様0500H.Enabled = True
                    様0500H.ForeColor = Color.Black

                    様070110FZ.Enabled = True
                    様070110FZ.ForeColor = Color.Black
                    様070130F.Enabled = True
                    様070130F.ForeColor = Color.Black
                    様070130.Enabled = True
                    様070130.ForeColor = Color.Black
                    様070150F.Enabled = True
                    様070150F.ForeColor = Color.Black
                    様070150.Enabled = True
                    様070150.ForeColor = Color.Black
                    様070160F.Enabled = True
                    様070160F.ForeColor = Color.Black
                    様070160.Enabled = True
                    様070160.ForeColor = Color.Black
                    様070230F.Enabled = True
                    様070230F.ForeColor = Color.Black
                    様070230.Enabled = True
                    様070230.ForeColor = Color.Black
                    様070240F.Enabled = True
                    様070240F.ForeColor = Color.Black
                    様070240.Enabled = True
                    様070240.ForeColor = Color.Black
                    様070250F.Enabled = True
                    様070250F.ForeColor = Color.Black
                    様070250.Enabled = True
                    様070250.ForeColor = Color.Black
                    様070260F.Enabled = True
                    様070260F.ForeColor = Color.Black
                    様070260.Enabled = True
                    様070260.ForeColor = Color.Black
                    様070330F.Enabled = True
                    様070330F.ForeColor = Color.Black
                    様070330.Enabled = True
                    様070330.ForeColor = Color.Black
                    様070340F.Enabled = True
                    様070340F.ForeColor = Color.Black
                    様070340.Enabled = True
                    様070340.ForeColor = Color.Black
                    様070350F.Enabled = True
                    様070350F.ForeColor = Color.Black
                    様070350.Enabled = True
                    様070350.ForeColor = Color.Black
                    様070360F.Enabled = True
                    様070360F.ForeColor = Color.Black
                    様070360.Enabled = True
                    様070360.ForeColor = Color.Black
                    様070430F.Enabled = True
                    様070430F.ForeColor = Color.Black
                    様070430.Enabled = True
                    様070430.ForeColor = Color.Black
                    様070450F.Enabled = True
                    様070450F.ForeColor = Color.Black
                    様070450.Enabled = True
                    様070450.ForeColor = Color.Black
                    様070460F.Enabled = True
                    様070460F.ForeColor = Color.Black
                    様070460.Enabled = True
                    様070460.ForeColor = Color.Black

                    様060010.Enabled = True
                    様060010.ForeColor = Color.Black

                    ' In 処理6 the Z buttons open whatever their flag is, but in 処理2 only when the
                    ' flag is 1. In 処理6 with the flag at 0, the button is enabled while its 有無
                    ' indicator stays hidden.
                    If g有無f2(15) = 1 Or 処理6.Checked = True Then
                        様060010Z.Enabled = True
                        様060010Z.ForeColor = Color.Black
                    End If
                    様060020.Enabled = True
                    様060020.ForeColor = Color.Black

                    様060030.Enabled = True
                    様060030.ForeColor = Color.Black

                    様060040.Enabled = True
                    様060040.ForeColor = Color.Black

                    様060050.Enabled = True
                    様060050.ForeColor = Color.Black

                    様060060.Enabled = True
                    様060060.ForeColor = Color.Black

                    様0600B0.Enabled = True
                    様0600B0.ForeColor = Color.Black

                    様090010.Enabled = True
                    様090010.ForeColor = Color.Black

                    様090020.Enabled = True
                    様090020.ForeColor = Color.Black

                    様090030.Enabled = True
                    様090030.ForeColor = Color.Black

                    様090040.Enabled = True
                    様090040.ForeColor = Color.Black

                    様090050.Enabled = True
                    様090050.ForeColor = Color.Black

                    様090060.Enabled = True
                    様090060.ForeColor = Color.Black

                    様10.Enabled = True
                    様10.ForeColor = Color.Black

                    ' Under gJizen, 様070110FZ is the only button in this group that turns blue.
                    If gJizen = 1 Then
                        様070110FZ.ForeColor = Color.Blue
                    End If

                End If

                ' Same range as the indicator group above, so every button enabled here has a
                ' matching indicator shown.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    様03.Enabled = True
                    様03.ForeColor = Color.Black

                    様04.Enabled = True
                    様04.ForeColor = Color.Black

                    様0501.Enabled = True
                    様0501.ForeColor = Color.Black

                    様0501H.Enabled = True
                    様0501H.ForeColor = Color.Black

                    様0502.Enabled = True
                    様0502.ForeColor = Color.Black

                    様0502H.Enabled = True
                    様0502H.ForeColor = Color.Black

                    '事業主記号破線追加
                    様07011K.Enabled = True
                    様07011K.ForeColor = Color.Black
                    様07021K.Enabled = True
                    様07021K.ForeColor = Color.Black
                    様07022K.Enabled = True
                    様07022K.ForeColor = Color.Black
                    様07031K.Enabled = True
                    様07031K.ForeColor = Color.Black
                    様07032K.Enabled = True
                    様07032K.ForeColor = Color.Black
                    様07041K.Enabled = True
                    様07041K.ForeColor = Color.Black

                    様080100F.Enabled = True
                    様080100F.ForeColor = Color.Black
                    様080100.Enabled = True
                    様080100.ForeColor = Color.Black
                    様080210F.Enabled = True
                    様080210F.ForeColor = Color.Black
                    様080210FZ.Enabled = True
                    様080210FZ.ForeColor = Color.Black

                    様080210.Enabled = True
                    様080210.ForeColor = Color.Black
                    様080220F.Enabled = True
                    様080220F.ForeColor = Color.Black
                    様080220.Enabled = True
                    様080220.ForeColor = Color.Black
                    様080310F.Enabled = True
                    様080310F.ForeColor = Color.Black
                    様080310.Enabled = True
                    様080310.ForeColor = Color.Black
                    様080320F.Enabled = True
                    様080320F.ForeColor = Color.Black
                    様080320.Enabled = True
                    様080320.ForeColor = Color.Black
                    様080400F.Enabled = True
                    様080400F.ForeColor = Color.Black
                    様080400.Enabled = True
                    様080400.ForeColor = Color.Black

                    様060110.Enabled = True
                    様060110.ForeColor = Color.Black

                    ' Same pattern as 様060010Z: either the g有無f2(16) flag or 処理6.
                    If g有無f2(16) = 1 Or 処理6.Checked = True Then
                        様060110Z.Enabled = True
                        様060110Z.ForeColor = Color.Black
                    End If

                    様060111.Enabled = True
                    様060111.ForeColor = Color.Black
                    ' The Z button follows g有無f2(46), while its plain partner 様060111 is enabled
                    ' without any flag in this block.
                    If g有無f2(46) = 1 Or 処理6.Checked = True Then
                        様060111Z.Enabled = True
                        様060111Z.ForeColor = Color.Black
                    End If

                    様060112.Enabled = True
                    様060112.ForeColor = Color.Black
                    ' In 処理2 this Z button needs g有無f2(64), the same flag that shows 有無Y060112Z,
                    ' while 様060112 just above opens on the code range alone. For example, with
                    ' g有無f2(64) = 0, 処理2 enables 様060112 but not 様060112Z, and 処理6 enables both.
                    If g有無f2(64) = 1 Or 処理6.Checked = True Then
                        様060112Z.Enabled = True
                        様060112Z.ForeColor = Color.Black
                    End If

                    様060113.Enabled = True
                    様060113.ForeColor = Color.Black
                    ' The 060113 and 060114 Z buttons are gated by g有無f3 rather than g有無f2.
                    If g有無f3(55) = 1 Or 処理6.Checked = True Then
                        様060113Z.Enabled = True
                        様060113Z.ForeColor = Color.Black
                    End If

                    様060114.Enabled = True
                    様060114.ForeColor = Color.Black
                    ' g有無f3(74) also shows 有無Y060114Z. With it at 0, 処理2 opens 様060114 but not
                    ' 様060114Z, while 処理6 opens both whatever the flag holds.
                    If g有無f3(74) = 1 Or 処理6.Checked = True Then
                        様060114Z.Enabled = True
                        様060114Z.ForeColor = Color.Black
                    End If

                    様060120.Enabled = True
                    様060120.ForeColor = Color.Black

                    様060121.Enabled = True
                    様060121.ForeColor = Color.Black

                    様060122.Enabled = True
                    様060122.ForeColor = Color.Black

                    様060123.Enabled = True
                    様060123.ForeColor = Color.Black

                    様060124.Enabled = True
                    様060124.ForeColor = Color.Black

                    様060210.Enabled = True
                    様060210.ForeColor = Color.Black
                    ' In 処理2 with g有無f2(17) = 0, 様060210 is enabled and 様060210Z is not enabled
                    ' here. 処理6 enables both whatever the flag holds.
                    If g有無f2(17) = 1 Or 処理6.Checked = True Then
                        様060210Z.Enabled = True
                        様060210Z.ForeColor = Color.Black
                    End If

                    様060220.Enabled = True
                    様060220.ForeColor = Color.Black

                    様060310.Enabled = True
                    様060310.ForeColor = Color.Black
                    ' Same layout as the 060210 pair: 様060310 opens on the code range, and its Z
                    ' partner opens on g有無f2(18) in 処理2 or unconditionally in 処理6. The flag-driven
                    ' block below uses the same flag for SEL_168.
                    If g有無f2(18) = 1 Or 処理6.Checked = True Then
                        様060310Z.Enabled = True
                        様060310Z.ForeColor = Color.Black
                    End If

                    様060320.Enabled = True
                    様060320.ForeColor = Color.Black

                    様060400.Enabled = True
                    様060400.ForeColor = Color.Black

                    様090110.Enabled = True
                    様090110.ForeColor = Color.Black

                    様090111.Enabled = True
                    様090111.ForeColor = Color.Black

                    様090112.Enabled = True
                    様090112.ForeColor = Color.Black

                    様090120.Enabled = True
                    様090120.ForeColor = Color.Black

                    様090121.Enabled = True
                    様090121.ForeColor = Color.Black

                    様090122.Enabled = True
                    様090122.ForeColor = Color.Black

                    様090210.Enabled = True
                    様090210.ForeColor = Color.Black

                    様090220.Enabled = True
                    様090220.ForeColor = Color.Black

                    様1101.Enabled = True
                    様1101.ForeColor = Color.Black

                    様1102.Enabled = True
                    様1102.ForeColor = Color.Black

                    様21.Enabled = True
                    様21.ForeColor = Color.Black

                    様0102.Enabled = True
                    様0102.ForeColor = Color.Black

                    交0404.Enabled = True
                    交0404.ForeColor = Color.Black

                    交0404B.Enabled = True
                    交0404B.ForeColor = Color.Black

                    交0405.Enabled = True
                    交0405.ForeColor = Color.Black

                    交0405B.Enabled = True
                    交0405B.ForeColor = Color.Black
                    ' Under gJizen, the six K buttons and the 0801 to 0804 buttons turn blue. The
                    ' 0600, 0900, 1101, 1102, 21, 0102 and 交 buttons stay black.
                    If gJizen = 1 Then
                        様07011K.ForeColor = Color.Blue
                        様07021K.ForeColor = Color.Blue
                        様07022K.ForeColor = Color.Blue
                        様07031K.ForeColor = Color.Blue
                        様07032K.ForeColor = Color.Blue
                        様07041K.ForeColor = Color.Blue
                        様080100F.ForeColor = Color.Blue
                        様080100.ForeColor = Color.Blue
                        様080210F.ForeColor = Color.Blue
                        様080210FZ.ForeColor = Color.Blue
                        様080210.ForeColor = Color.Blue
                        様080220F.ForeColor = Color.Blue
                        様080220.ForeColor = Color.Blue
                        様080310F.ForeColor = Color.Blue
                        様080310.ForeColor = Color.Blue
                        様080320F.ForeColor = Color.Blue
                        様080320.ForeColor = Color.Blue
                        様080400F.ForeColor = Color.Blue
                        様080400.ForeColor = Color.Blue

                    End If

                End If

            End If

            ' This reads as 処理4 Or 処理5 Or (処理2 with gLock 1). 処理4 and 処理5 reach this flag-driven
            ' block whatever gLock is, while 処理2 comes here only when locked. Unlocked 処理2 is
            ' handled by the range-driven block above. If both conditions hold at once, both
            ' blocks run and their enables add up, because neither turns anything off.
            If 処理4.Checked = True Or 処理5.Checked = True Or 処理2.Checked = True And gLock = 1 Then

                ' From here on, each button opens only when its availability flag is 1, and its
                ' SEL box opens only in 処理4. Flag indexes do not follow button order: 年C2 uses
                ' g有無f1(42) and 様0500H uses g有無f1(69). SEL numbers are not consecutive either:
                ' 様070110FZ uses SEL_192, placed between SEL_015 and SEL_016. Each button, flag
                ' and box must stay paired exactly as written.
                If g有無f1(1) = 1 Then
                    様03.Enabled = True
                    様03.ForeColor = Color.Black
                    ' SEL_001 pairs with 様03 and g有無f1(1). In 処理5 and locked 処理2, no SEL box is
                    ' enabled by this method.
                    If 処理4.Checked = True Then
                        ' Reached only in 処理4 with g有無f1(1) = 1. With the flag at 0, neither 様03
                        ' nor SEL_001 is enabled here, and the clearing loop at the end of this
                        ' block unticks SEL_001 if it finds it disabled.
                        SEL_001.Enabled = True
                    End If
                End If
                ' No code-range test applies in this block. With g有無f1(2) = 1, 様04 opens even for
                ' a code below StHcd組, although its 有無Y04 indicator stays hidden for such a code.
                If g有無f1(2) = 1 Then
                    様04.Enabled = True
                    様04.ForeColor = Color.Black
                    ' The SEL test is nested inside the flag test, so a box opens only when its
                    ' button's flag is 1 and 処理4 is checked. For example, 処理5 with g有無f1(2) = 1
                    ' enables 様04 but leaves SEL_002 to the clearing loop below.
                    If 処理4.Checked = True Then
                        ' Only Enabled changes here. The box keeps whatever tick it already had,
                        ' because the clearing loop below skips enabled boxes.
                        SEL_002.Enabled = True
                    End If
                End If
                ' In the 処理1 and 処理2/処理6 blocks, 年B opens on any code from 1 to 887. Here the code
                ' plays no part and g有無f1(3) alone decides.
                If g有無f1(3) = 1 Then
                    年B.Enabled = True
                    年B.ForeColor = Color.Black
                    ' SEL_003 pairs with 年B, so box numbers follow the button order from SEL_001
                    ' and not the flag index.
                    If 処理4.Checked = True Then
                        SEL_003.Enabled = True
                    End If
                End If
                ' g有無f1(4) gates 年C1 and, in 処理4, SEL_004. The next two buttons jump to g有無f1(42)
                ' and g有無f1(43), so a flag index cannot be derived from a box number or from its
                ' neighbour's flag.
                If g有無f1(4) = 1 Then
                    年C1.Enabled = True
                    年C1.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_004.Enabled = True
                    End If
                End If

                ' 年C2 and 年C3 use g有無f1(42) and (43) but sit between SEL_004 and SEL_007 in box
                ' order.
                If g有無f1(42) = 1 Then
                    年C2.Enabled = True
                    年C2.ForeColor = Color.Black
                    ' In 処理4 with g有無f1(42) = 1 and g有無f1(43) = 0, SEL_005 opens while SEL_006 is
                    ' not enabled and is unticked by the loop below when it reaches it.
                    If 処理4.Checked = True Then
                        SEL_005.Enabled = True
                    End If
                End If

                If g有無f1(43) = 1 Then
                    年C3.Enabled = True
                    年C3.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_006.Enabled = True
                    End If
                End If

                ' 年CB is never enabled by the 処理1 block. It opens on the code range in the 処理2/処理6
                ' block and on g有無f1(5) here.
                If g有無f1(5) = 1 Then
                    年CB.Enabled = True
                    年CB.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_007.Enabled = True
                    End If
                End If
                ' Elsewhere in this method 年G needs a code from 1 to EdHcd市. Here a code above
                ' EdHcd市 still opens it when g有無f1(6) is 1, while its 有無NG indicator stays hidden
                ' for that code.
                If g有無f1(6) = 1 Then
                    年G.Enabled = True
                    年G.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_008.Enabled = True
                    End If
                End If
                ' 様0500, 様0501 and 様0502 read g有無f1(7), (8) and (9), and each H partner reads a
                ' flag from 69 to 71. The plain and H buttons of a pair can therefore differ; for
                ' example g有無f1(7) = 1 with g有無f1(69) = 0 opens 様0500 alone, and in 処理4 only
                ' SEL_009.
                If g有無f1(7) = 1 Then
                    様0500.Enabled = True
                    様0500.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_009.Enabled = True
                    End If
                End If

                ' The H variants use flags in the high range of g有無f1 (69, 70, 71) while keeping
                ' consecutive SEL numbers 010, 012 and 014.
                If g有無f1(69) = 1 Then
                    様0500H.Enabled = True
                    様0500H.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_010.Enabled = True
                    End If
                End If

                ' SEL_011 for 様0501 sits between SEL_010 and SEL_012 of the H buttons, so plain
                ' and H boxes alternate from SEL_009 to SEL_014.
                If g有無f1(8) = 1 Then
                    様0501.Enabled = True
                    様0501.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_011.Enabled = True
                    End If
                End If

                If g有無f1(70) = 1 Then
                    様0501H.Enabled = True
                    様0501H.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_012.Enabled = True
                    End If
                End If

                If g有無f1(9) = 1 Then
                    様0502.Enabled = True
                    様0502.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_013.Enabled = True
                    End If
                End If
                If g有無f1(71) = 1 Then
                    様0502H.Enabled = True
                    様0502H.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_014.Enabled = True
                    End If
                End If
                ' The gJizen step at the end of this block tests g有無f1(10) again before painting
                ' 様070110F blue. The enable test and the colour test must keep the same flag, or a
                ' button could be painted without being enabled.
                If g有無f1(10) = 1 Then
                    様070110F.Enabled = True
                    様070110F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_015.Enabled = True
                    End If
                End If
                ' g有無f3(14) and SEL_192 belong to 様070110FZ. Both fall outside the numbering
                ' around them.
                If g有無f3(14) = 1 Then
                    様070110FZ.Enabled = True
                    様070110FZ.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_192.Enabled = True
                    End If
                End If
                ' After SEL_192 the sequence returns to SEL_016. Nothing in this block enables
                ' SEL_017 to SEL_028, so in 処理4 the clearing loop unticks any of those boxes it
                ' finds disabled.
                If g有無f1(14) = 1 Then
                    様070110.Enabled = True
                    様070110.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_016.Enabled = True
                    End If
                End If

                ' The 070130 to 070160 buttons open on the 1 to EdHcd市 range in the 処理2/処理6 block.
                ' Here they read g有無f2(1), g有無f2(2), g有無f1(63), g有無f1(15), g有無f1(72) and
                ' g有無f1(16), in that order, paired with SEL_029 to SEL_034.
                If g有無f2(1) = 1 Then
                    様070130F.Enabled = True
                    様070130F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_029.Enabled = True
                    End If
                End If
                If g有無f2(2) = 1 Then
                    様070130.Enabled = True
                    様070130.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_030.Enabled = True
                    End If
                End If
                ' 様070150F reads g有無f1(63) while 様070150 reads g有無f1(15). The F and plain buttons
                ' of a pair have independent flags, so either can open without the other, and
                ' likewise their SEL boxes.
                If g有無f1(63) = 1 Then
                    様070150F.Enabled = True
                    様070150F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_031.Enabled = True
                    End If
                End If
                If g有無f1(15) = 1 Then
                    様070150.Enabled = True
                    様070150.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_032.Enabled = True
                    End If
                End If

                If g有無f1(72) = 1 Then
                    様070160F.Enabled = True
                    様070160F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_033.Enabled = True
                    End If
                End If
                If g有無f1(16) = 1 Then
                    様070160.Enabled = True
                    様070160.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_034.Enabled = True
                    End If
                End If
                ' 様070210F reads g有無f1(11) and pairs with SEL_035. SEL_035 to SEL_037 cover the F,
                ' FZ and plain 070210 buttons in that order.
                If g有無f1(11) = 1 Then
                    様070210F.Enabled = True
                    様070210F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_035.Enabled = True
                    End If
                End If
                ' 様070210FZ uses g有無f2(13) and SEL_036, whereas 様070110FZ above uses g有無f3(14) and
                ' SEL_192.
                If g有無f2(13) = 1 Then
                    様070210FZ.Enabled = True
                    様070210FZ.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_036.Enabled = True
                    End If
                End If

                ' g有無f1(44) opens 様070210 and SEL_037, and it is the flag tested again in the
                ' gJizen step below to paint this button blue.
                If g有無f1(44) = 1 Then
                    様070210.Enabled = True
                    様070210.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_037.Enabled = True
                    End If
                End If
                ' Box numbers jump here from SEL_037 to SEL_056, and no box from SEL_038 to
                ' SEL_055 is enabled in this block. The 070220 pair reads g有無f1(57) and g有無f1(58).
                If g有無f1(57) = 1 Then
                    様070220F.Enabled = True
                    様070220F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_056.Enabled = True
                    End If
                End If

                If g有無f1(58) = 1 Then
                    様070220.Enabled = True
                    様070220.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_057.Enabled = True
                    End If
                End If

                ' Boxes jump again, from SEL_057 to SEL_070, and the flags switch to g有無f2(3)
                ' through g有無f2(6) for the 070230 and 070240 buttons.
                If g有無f2(3) = 1 Then
                    様070230F.Enabled = True
                    様070230F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_070.Enabled = True
                    End If
                End If

                If g有無f2(4) = 1 Then
                    様070230.Enabled = True
                    様070230.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_071.Enabled = True
                    End If
                End If
                If g有無f2(5) = 1 Then
                    様070240F.Enabled = True
                    様070240F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_072.Enabled = True
                    End If
                End If
                If g有無f2(6) = 1 Then
                    様070240.Enabled = True
                    様070240.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_073.Enabled = True
                    End If
                End If
                ' The 070250 and 070260 buttons read g有無f1(64), (45), (73) and (46), so each F
                ' button's flag sits higher in g有無f1 than its plain partner's. The same holds for
                ' the 0350, 0360, 0450 and 0460 pairs further down.
                If g有無f1(64) = 1 Then
                    様070250F.Enabled = True
                    様070250F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_074.Enabled = True
                    End If
                End If
                If g有無f1(45) = 1 Then
                    様070250.Enabled = True
                    様070250.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_075.Enabled = True
                    End If
                End If
                If g有無f1(73) = 1 Then
                    様070260F.Enabled = True
                    様070260F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_076.Enabled = True
                    End If
                End If
                If g有無f1(46) = 1 Then
                    様070260.Enabled = True
                    様070260.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_077.Enabled = True
                    End If
                End If
                ' The 070310 pair reads g有無f1(12) and g有無f1(47), and the gJizen step below tests
                ' both flags again to paint these buttons blue.
                If g有無f1(12) = 1 Then
                    様070310F.Enabled = True
                    様070310F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_078.Enabled = True
                    End If
                End If
                If g有無f1(47) = 1 Then
                    様070310.Enabled = True
                    様070310.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_079.Enabled = True
                    End If
                End If


                ' Boxes jump from SEL_079 to SEL_092 for the 070320 pair, so SEL_080 to SEL_091
                ' are not enabled in this block.
                If g有無f1(22) = 1 Then
                    様070320F.Enabled = True
                    様070320F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_092.Enabled = True
                    End If
                End If
                If g有無f1(23) = 1 Then
                    様070320.Enabled = True
                    様070320.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_093.Enabled = True
                    End If
                End If
                ' SEL_094 to SEL_105 are skipped here. The 070330 and 070340 buttons read g有無f2(7)
                ' to g有無f2(10) and open SEL_106 to SEL_109.
                If g有無f2(7) = 1 Then
                    様070330F.Enabled = True
                    様070330F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_106.Enabled = True
                    End If
                End If
                If g有無f2(8) = 1 Then
                    様070330.Enabled = True
                    様070330.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_107.Enabled = True
                    End If
                End If
                If g有無f2(9) = 1 Then
                    様070340F.Enabled = True
                    様070340F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_108.Enabled = True
                    End If
                End If
                If g有無f2(10) = 1 Then
                    様070340.Enabled = True
                    様070340.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_109.Enabled = True
                    End If
                End If
                ' 様070350F reads g有無f1(65) and 様070350 reads g有無f1(48), following the same
                ' higher-flag-for-F layout as the 0250 and 0260 pairs.
                If g有無f1(65) = 1 Then
                    様070350F.Enabled = True
                    様070350F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_110.Enabled = True
                    End If
                End If
                If g有無f1(48) = 1 Then
                    様070350.Enabled = True
                    様070350.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_111.Enabled = True
                    End If
                End If

                If g有無f1(74) = 1 Then
                    様070360F.Enabled = True
                    様070360F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_112.Enabled = True
                    End If
                End If

                If g有無f1(49) = 1 Then
                    様070360.Enabled = True
                    様070360.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_113.Enabled = True
                    End If
                End If

                ' 様070410F reads g有無f1(13) and 様070410 reads g有無f1(50). Both flags are tested
                ' again in the gJizen step below.
                If g有無f1(13) = 1 Then
                    様070410F.Enabled = True
                    様070410F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_114.Enabled = True
                    End If
                End If

                If g有無f1(50) = 1 Then
                    様070410.Enabled = True
                    様070410.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_115.Enabled = True
                    End If
                End If
                ' SEL_116 to SEL_127 are skipped, and the 070430 pair reads g有無f2(11) and
                ' g有無f2(12) with SEL_128 and SEL_129.
                If g有無f2(11) = 1 Then
                    様070430F.Enabled = True
                    様070430F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_128.Enabled = True
                    End If
                End If
                If g有無f2(12) = 1 Then
                    様070430.Enabled = True
                    様070430.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_129.Enabled = True
                    End If
                End If
                If g有無f1(66) = 1 Then
                    様070450F.Enabled = True
                    様070450F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_130.Enabled = True
                    End If
                End If
                If g有無f1(51) = 1 Then
                    様070450.Enabled = True
                    様070450.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_131.Enabled = True
                    End If
                End If

                If g有無f1(75) = 1 Then
                    様070460F.Enabled = True
                    様070460F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_132.Enabled = True
                    End If
                End If

                If g有無f1(52) = 1 Then
                    様070460.Enabled = True
                    様070460.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_133.Enabled = True
                    End If
                End If

                ' 様080100F and 様080100 use g有無f1(17) and (21); their SEL boxes 134 and 135 are
                ' consecutive even though the flags are not.
                If g有無f1(17) = 1 Then
                    様080100F.Enabled = True
                    様080100F.ForeColor = Color.Black
                    ' In 処理4 with g有無f1(17) = 1 and g有無f1(21) = 0, SEL_134 opens while SEL_135 is
                    ' not enabled here and loses any tick when the loop below reaches it.
                    If 処理4.Checked = True Then
                        SEL_134.Enabled = True
                    End If
                End If
                If g有無f1(21) = 1 Then
                    様080100.Enabled = True
                    様080100.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_135.Enabled = True
                    End If
                End If

                If g有無f1(18) = 1 Then
                    様080210F.Enabled = True
                    様080210F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_136.Enabled = True
                    End If
                End If
                ' 様080210FZ reads g有無f2(14), in the same way that 様070210FZ reads g有無f2(13). The
                ' gJizen step below tests both again before painting them blue.
                If g有無f2(14) = 1 Then
                    様080210FZ.Enabled = True
                    様080210FZ.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_137.Enabled = True
                    End If
                End If

                ' The 0802 buttons read g有無f1(18), g有無f2(14), g有無f1(53), g有無f1(60) and g有無f1(61)
                ' against the consecutive boxes SEL_136 to SEL_140, so a flag and its box stay
                ' paired only as written.
                If g有無f1(53) = 1 Then
                    様080210.Enabled = True
                    様080210.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_138.Enabled = True
                    End If
                End If

                If g有無f1(60) = 1 Then
                    様080220F.Enabled = True
                    様080220F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_139.Enabled = True
                    End If
                End If
                If g有無f1(61) = 1 Then
                    様080220.Enabled = True
                    様080220.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_140.Enabled = True
                    End If
                End If
                If g有無f1(19) = 1 Then
                    様080310F.Enabled = True
                    様080310F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_141.Enabled = True
                    End If
                End If

                If g有無f1(56) = 1 Then
                    様080310.Enabled = True
                    様080310.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_142.Enabled = True
                    End If
                End If

                If g有無f1(54) = 1 Then
                    様080320F.Enabled = True
                    様080320F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_143.Enabled = True
                    End If
                End If
                If g有無f1(55) = 1 Then
                    様080320.Enabled = True
                    様080320.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_144.Enabled = True
                    End If
                End If
                ' The 0804 pair reads g有無f1(20) and g有無f1(59) with SEL_145 and SEL_146. Both flags
                ' are tested again in the gJizen step below.
                If g有無f1(20) = 1 Then
                    様080400F.Enabled = True
                    様080400F.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_145.Enabled = True
                    End If
                End If

                If g有無f1(59) = 1 Then
                    様080400.Enabled = True
                    様080400.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_146.Enabled = True
                    End If
                End If
                'Ｈ27年度追加
                If g有無f1(24) = 1 Then
                    様060010.Enabled = True
                    様060010.ForeColor = Color.Black
                    ' From SEL_147 on, the boxes run in steps of one through the 0600, 0900 and
                    ' later buttons up to SEL_191, except for the entries that read g有無f3, which
                    ' take boxes in the 230s and 250s.
                    If 処理4.Checked = True Then
                        SEL_147.Enabled = True
                    End If
                End If

                ' Unlike the 処理6 path above, 様060010Z here needs g有無f2(15) set. No mode overrides
                ' a flag inside this block.
                If g有無f2(15) = 1 Then
                    様060010Z.Enabled = True
                    様060010Z.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_148.Enabled = True
                    End If
                End If

                ' 様060020 to 様060060 read g有無f1(76), (85), (86), (67) and (77). Their boxes
                ' SEL_149 to SEL_153 are consecutive even though the flags are not.
                If g有無f1(76) = 1 Then
                    様060020.Enabled = True
                    様060020.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_149.Enabled = True
                    End If
                End If
                If g有無f1(85) = 1 Then
                    様060030.Enabled = True
                    様060030.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_150.Enabled = True
                    End If
                End If

                If g有無f1(86) = 1 Then
                    様060040.Enabled = True
                    様060040.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_151.Enabled = True
                    End If
                End If

                ' g有無f1(67) gates 様060050 only in this block. In the 処理2/処理6 block it opens for
                ' any code from 1 to EdHcd市.
                If g有無f1(67) = 1 Then
                    様060050.Enabled = True
                    様060050.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_152.Enabled = True
                    End If
                End If

                If g有無f1(77) = 1 Then
                    様060060.Enabled = True
                    様060060.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_153.Enabled = True
                    End If
                End If


                ' In unlocked 処理1, 様0600B0 opens on the 1 to EdHcd市 range. Here g有無f1(41) alone
                ' decides it, together with SEL_154 in 処理4.
                If g有無f1(41) = 1 Then
                    様0600B0.Enabled = True
                    様0600B0.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_154.Enabled = True
                    End If
                End If
                ' 様060110 reads g有無f1(25) and its Z partner reads g有無f2(16), the flag that also
                ' shows 有無Y060110Z. For example, g有無f1(25) = 1 with g有無f2(16) = 0 opens 様060110
                ' and SEL_155 but not the Z button or SEL_156.
                If g有無f1(25) = 1 Then
                    様060110.Enabled = True
                    様060110.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_155.Enabled = True
                    End If
                End If
                If g有無f2(16) = 1 Then
                    様060110Z.Enabled = True
                    様060110Z.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_156.Enabled = True
                    End If
                End If
                ' 様060111 follows g有無f2(45), while its Z partner follows g有無f2(46), the same flag
                ' that shows 有無Y060111Z.
                If g有無f2(45) = 1 Then
                    様060111.Enabled = True
                    様060111.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_157.Enabled = True
                    End If
                End If

                ' g有無f2(46) opens 様060111Z and SEL_158. For codes in the StHcd組 range it also
                ' shows 有無Y060111Z, so there the indicator and this button follow the same flag.
                If g有無f2(46) = 1 Then
                    様060111Z.Enabled = True
                    様060111Z.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_158.Enabled = True
                    End If
                End If

                ' 様060112 and 様060112Z read g有無f2(63) and g有無f2(64) and pair with SEL_159 and
                ' SEL_160.
                If g有無f2(63) = 1 Then
                    様060112.Enabled = True
                    様060112.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_159.Enabled = True
                    End If
                End If
                If g有無f2(64) = 1 Then
                    様060112Z.Enabled = True
                    様060112Z.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_160.Enabled = True
                    End If
                End If
                ' The 060113, 060114, 060123, 060124, 090112, 090122 and 1102 entries read g有無f3
                ' and use SEL boxes in the 230s and 250s.
                If g有無f3(54) = 1 Then
                    様060113.Enabled = True
                    様060113.ForeColor = Color.Black
                    ' The 060113 pair reads g有無f3(54) and g有無f3(55) and opens SEL_232 and SEL_233.
                    ' No box from SEL_193 to SEL_231 is enabled in this block.
                    If 処理4.Checked = True Then
                        SEL_232.Enabled = True
                    End If
                End If
                If g有無f3(55) = 1 Then
                    様060113Z.Enabled = True
                    様060113Z.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_233.Enabled = True
                    End If
                End If
                ' The 060114 pair jumps to SEL_251 and SEL_252, so SEL_238 to SEL_250 are not
                ' enabled in this block.
                If g有無f3(73) = 1 Then
                    様060114.Enabled = True
                    様060114.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_251.Enabled = True
                    End If
                End If
                If g有無f3(74) = 1 Then
                    様060114Z.Enabled = True
                    様060114Z.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_252.Enabled = True
                    End If
                End If
                ' The sequence returns to SEL_161 after the g有無f3 entries, so box numbers are not
                ' in line order within this part of the block.
                If g有無f1(78) = 1 Then
                    様060120.Enabled = True
                    様060120.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_161.Enabled = True
                    End If
                End If

                ' 様060121 reads g有無f2(47) and 様060122 reads g有無f2(65), while 様060120 above reads
                ' g有無f1(78). The three share no flag array index pattern.
                If g有無f2(47) = 1 Then
                    様060121.Enabled = True
                    様060121.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_162.Enabled = True
                    End If
                End If

                If g有無f2(65) = 1 Then
                    様060122.Enabled = True
                    様060122.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_163.Enabled = True
                    End If
                End If
                ' 様060123 and 様060124 read g有無f3(56) and g有無f3(75) and open SEL_234 and SEL_253.
                If g有無f3(56) = 1 Then
                    様060123.Enabled = True
                    様060123.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_234.Enabled = True
                    End If
                End If
                If g有無f3(75) = 1 Then
                    様060124.Enabled = True
                    様060124.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_253.Enabled = True
                    End If
                End If
                ' 様060210 reads g有無f1(26) and 様060210Z reads g有無f2(17), the flag that also shows
                ' 有無Y060210Z. The plain button's 有無 indicator has no flag test and shows on the
                ' code range alone.
                If g有無f1(26) = 1 Then
                    様060210.Enabled = True
                    様060210.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_164.Enabled = True
                    End If
                End If
                If g有無f2(17) = 1 Then
                    様060210Z.Enabled = True
                    様060210Z.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_165.Enabled = True
                    End If
                End If
                If g有無f1(79) = 1 Then
                    様060220.Enabled = True
                    様060220.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_166.Enabled = True
                    End If
                End If
                ' 様060310 reads g有無f1(27) and its Z partner reads g有無f2(18), with the same layout
                ' as the 060210 pair above.
                If g有無f1(27) = 1 Then
                    様060310.Enabled = True
                    様060310.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_167.Enabled = True
                    End If
                End If
                If g有無f2(18) = 1 Then
                    様060310Z.Enabled = True
                    様060310Z.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_168.Enabled = True
                    End If
                End If
                If g有無f1(80) = 1 Then
                    様060320.Enabled = True
                    様060320.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_169.Enabled = True
                    End If
                End If
                ' In unlocked 処理1, 様060400 opens on the StHcd組 to 887 range. Here g有無f1(62)
                ' decides it, with SEL_170 in 処理4.
                If g有無f1(62) = 1 Then
                    様060400.Enabled = True
                    様060400.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_170.Enabled = True
                    End If
                End If
                ' The 0900 buttons read g有無f1(28), (81), (87), (88), (68) and (82) and open
                ' SEL_171 to SEL_176 in step.
                If g有無f1(28) = 1 Then
                    様090010.Enabled = True
                    様090010.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_171.Enabled = True
                    End If
                End If
                If g有無f1(81) = 1 Then
                    様090020.Enabled = True
                    様090020.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_172.Enabled = True
                    End If
                End If
                If g有無f1(87) = 1 Then
                    様090030.Enabled = True
                    様090030.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_173.Enabled = True
                    End If
                End If
                If g有無f1(88) = 1 Then
                    様090040.Enabled = True
                    様090040.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_174.Enabled = True
                    End If
                End If
                If g有無f1(68) = 1 Then
                    様090050.Enabled = True
                    様090050.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_175.Enabled = True
                    End If
                End If

                If g有無f1(82) = 1 Then
                    様090060.Enabled = True
                    様090060.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_176.Enabled = True
                    End If
                End If

                ' The 0901 and 0902 buttons read g有無f1(29), g有無f2(48), g有無f3(57), g有無f1(83),
                ' g有無f2(49), g有無f3(58), g有無f1(30) and g有無f1(84), drawing on all three flag arrays.
                If g有無f1(29) = 1 Then
                    様090110.Enabled = True
                    様090110.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_177.Enabled = True
                    End If
                End If
                If g有無f2(48) = 1 Then
                    様090111.Enabled = True
                    様090111.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_178.Enabled = True
                    End If
                End If
                ' 様090112 reads g有無f3(57) and takes SEL_235, which falls between SEL_178 and
                ' SEL_179 in line order.
                If g有無f3(57) = 1 Then
                    様090112.Enabled = True
                    様090112.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_235.Enabled = True
                    End If
                End If
                If g有無f1(83) = 1 Then
                    様090120.Enabled = True
                    様090120.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_179.Enabled = True
                    End If
                End If
                If g有無f2(49) = 1 Then
                    様090121.Enabled = True
                    様090121.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_180.Enabled = True
                    End If
                End If

                ' 様090122 reads g有無f3(58) and opens SEL_236.
                If g有無f3(58) = 1 Then
                    様090122.Enabled = True
                    様090122.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_236.Enabled = True
                    End If
                End If

                If g有無f1(30) = 1 Then
                    様090210.Enabled = True
                    様090210.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_181.Enabled = True
                    End If
                End If

                If g有無f1(84) = 1 Then
                    様090220.Enabled = True
                    様090220.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_182.Enabled = True
                    End If
                End If

                ' 様10 reads g有無f1(31) and opens SEL_183. In the 処理2/処理6 block it needs a code from
                ' 1 to EdHcd市 instead.
                If g有無f1(31) = 1 Then
                    様10.Enabled = True
                    様10.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_183.Enabled = True
                    End If
                End If
                ' 様1101 reads g有無f1(32) and 様21 reads g有無f1(33). In the 処理2/処理6 block both need a
                ' code from StHcd組 to 887.
                If g有無f1(32) = 1 Then
                    様1101.Enabled = True
                    様1101.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_184.Enabled = True
                    End If
                End If
                ' 様1102 reads g有無f3(59) and opens SEL_237, while 様1101 above reads g有無f1(32) with
                ' SEL_184.
                If g有無f3(59) = 1 Then
                    様1102.Enabled = True
                    様1102.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_237.Enabled = True
                    End If
                End If

                If g有無f1(33) = 1 Then
                    様21.Enabled = True
                    様21.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_185.Enabled = True
                    End If
                End If
                ' 様0100 has a flag here, but in the 処理1 and 処理2/処理6 blocks it opens by code range
                ' alone.
                If g有無f1(35) = 1 Then
                    様0100.Enabled = True
                    様0100.ForeColor = Color.Black
                    ' Only in this block does 様0100 depend on a flag. With g有無f1(35) = 0 it stays
                    ' off here even for a code in the 1 to 887 range.
                    If 処理4.Checked = True Then
                        SEL_186.Enabled = True
                    End If
                End If

                ' 様0102 and the four 交 buttons read g有無f1(36) to g有無f1(40) and open SEL_187 to
                ' SEL_191, one flag and one box each, in step.
                If g有無f1(36) = 1 Then
                    様0102.Enabled = True
                    様0102.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_187.Enabled = True
                    End If
                End If
                If g有無f1(37) = 1 Then
                    交0404.Enabled = True
                    交0404.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_188.Enabled = True
                    End If
                End If
                If g有無f1(38) = 1 Then
                    交0404B.Enabled = True
                    交0404B.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_189.Enabled = True
                    End If
                End If
                If g有無f1(39) = 1 Then
                    交0405.Enabled = True
                    交0405.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_190.Enabled = True
                    End If
                End If
                If g有無f1(40) = 1 Then
                    交0405B.Enabled = True
                    交0405B.ForeColor = Color.Black
                    If 処理4.Checked = True Then
                        SEL_191.Enabled = True
                    End If
                End If

                ' The six K buttons open by code range, not by a flag, and they have no SEL box.
                ' Codes below StHcd組 keep them off in this block as well.
                If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                    様07011K.Enabled = True
                    様07011K.ForeColor = Color.Black
                    様07021K.Enabled = True
                    様07021K.ForeColor = Color.Black
                    様07022K.Enabled = True
                    様07022K.ForeColor = Color.Black
                    様07031K.Enabled = True
                    様07031K.ForeColor = Color.Black
                    様07032K.Enabled = True
                    様07032K.ForeColor = Color.Black
                    様07041K.Enabled = True
                    様07041K.ForeColor = Color.Black
                End If

                ' This loop has to run after every enable step in this block, so only boxes that
                ' stayed disabled lose their tick. Moved earlier, it would untick boxes that are
                ' enabled afterwards. Names are built with three digits, e.g. 7 gives SEL_007 and
                ' 192 gives SEL_192, so only boxes numbered 1 to 選択数 are reached. A name with no
                ' control is skipped by the Nothing check.
                For i As Integer = 1 To 選択数
                    ' FindControl returns a Control, and the assignment converts it to CheckBox. A
                    ' control with such a name that is not a CheckBox would make the conversion
                    ' throw.
                    Dim c As CheckBox = Page.FindControl("SEL_" & i.ToString("000"))
                    ' Page.FindControl searches only the page's own naming container. A box placed
                    ' inside another naming container, such as a master page's content area, comes
                    ' back Nothing and is skipped here.
                    If (c IsNot Nothing) Then
                        ' A disabled box also loses its tick, so a selection made while the box
                        ' was open does not survive into a mode or flag state where it is closed.
                        If c.Enabled = False Then
                            ' Only Checked changes; the box stays disabled. This loop runs only
                            ' inside the flag-driven block, so on the 処理1, unlocked 処理2 and 処理6
                            ' paths this method changes no SEL tick. In 処理5 or locked 処理2 this
                            ' block enables no SEL box, so every box found disabled loses its
                            ' tick.
                            c.Checked = False
                        End If
                    End If
                Next


                ' Blue goes only to buttons whose flag is 1, using the same flag as their enable
                ' check above, so a button left disabled by its flag is not turned blue here. This
                ' must follow the enable steps, which set Black.
                If gJizen = 1 Then
                    ' With gJizen 1 and g有無f1(10) = 0, this test fails just as the enable test
                    ' did, so 様070110F gets no blue here. With the flag at 1, the enabled button
                    ' is painted blue over the black set above.
                    If g有無f1(10) = 1 Then
                        様070110F.ForeColor = Color.Blue
                    End If
                    ' Uses g有無f3(14), matching the enable test for 様070110FZ and SEL_192.
                    If g有無f3(14) = 1 Then
                        様070110FZ.ForeColor = Color.Blue
                    End If
                    If g有無f1(14) = 1 Then
                        様070110.ForeColor = Color.Blue
                    End If
                    If g有無f1(11) = 1 Then
                        様070210F.ForeColor = Color.Blue
                    End If
                    ' g有無f2(13) here must match the flag that enabled 様070210FZ. Changing one
                    ' without the other could paint a button blue that this block left disabled.
                    If g有無f2(13) = 1 Then
                        様070210FZ.ForeColor = Color.Blue
                    End If
                    If g有無f1(44) = 1 Then
                        様070210.ForeColor = Color.Blue
                    End If
                    If g有無f1(57) = 1 Then
                        様070220F.ForeColor = Color.Blue
                    End If
                    If g有無f1(58) = 1 Then
                        様070220.ForeColor = Color.Blue
                    End If

                    ' The 070310 and 070320 pairs are retested with g有無f1(12), (47), (22) and
                    ' (23), the same flags as their enable tests.
                    If g有無f1(12) = 1 Then
                        様070310F.ForeColor = Color.Blue
                    End If
                    If g有無f1(47) = 1 Then
                        様070310.ForeColor = Color.Blue
                    End If
                    If g有無f1(22) = 1 Then
                        様070320F.ForeColor = Color.Blue
                    End If
                    If g有無f1(23) = 1 Then
                        様070320.ForeColor = Color.Blue
                    End If

                    If g有無f1(13) = 1 Then
                        様070410F.ForeColor = Color.Blue
                    End If
                    If g有無f1(50) = 1 Then
                        様070410.ForeColor = Color.Blue
                    End If

                    ' The 0801 to 0804 buttons follow, each retested with its own enable flag. No
                    ' 0600, 0900, 10, 1101, 1102, 21, 0100, 0102 or 交 button turns blue in this
                    ' block, nor any 070130 to 070160, 070230 to 070260, 070330 to 070360 or
                    ' 070430 to 070460 button.
                    If g有無f1(17) = 1 Then
                        様080100F.ForeColor = Color.Blue
                    End If
                    If g有無f1(21) = 1 Then
                        様080100.ForeColor = Color.Blue
                    End If
                    If g有無f1(18) = 1 Then
                        様080210F.ForeColor = Color.Blue
                    End If
                    ' 様080210FZ is retested with g有無f2(14), taken from g有無f2 and not g有無f1,
                    ' matching its enable test above.
                    If g有無f2(14) = 1 Then
                        様080210FZ.ForeColor = Color.Blue
                    End If
                    If g有無f1(53) = 1 Then
                        様080210.ForeColor = Color.Blue
                    End If
                    If g有無f1(60) = 1 Then
                        様080220F.ForeColor = Color.Blue
                    End If
                    If g有無f1(61) = 1 Then
                        様080220.ForeColor = Color.Blue
                    End If
                    If g有無f1(19) = 1 Then
                        様080310F.ForeColor = Color.Blue
                    End If
                    If g有無f1(56) = 1 Then
                        様080310.ForeColor = Color.Blue
                    End If
                    If g有無f1(54) = 1 Then
                        様080320F.ForeColor = Color.Blue
                    End If
                    If g有無f1(55) = 1 Then
                        様080320.ForeColor = Color.Blue
                    End If
                    If g有無f1(20) = 1 Then
                        様080400F.ForeColor = Color.Blue
                    End If
                    If g有無f1(59) = 1 Then
                        様080400.ForeColor = Color.Blue
                    End If

                    ' Under gJizen, the K buttons turn blue by code range alone, matching how they
                    ' were enabled above.
                    If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= StHcd組 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                        様07011K.ForeColor = Color.Blue
                        様07021K.ForeColor = Color.Blue
                        様07022K.ForeColor = Color.Blue
                        様07031K.ForeColor = Color.Blue
                        様07032K.ForeColor = Color.Blue
                        様07041K.ForeColor = Color.Blue
                    End If

                End If

            End If

            ' This reads as (処理1 with gLock 0) Or (処理3 with gLock 0) Or 処理4, so 処理4 enables the
            ' batch button even when locked. When none of the three holds, 一括処理 is not touched
            ' here and keeps whatever state it already had.
            If 処理1.Checked = True And gLock = 0 Or 処理3.Checked = True And gLock = 0 Or 処理4.Checked Then
                一括処理.Enabled = True
                一括処理.ForeColor = Color.Navy
            End If

            'ローック状態で設定禁止
            If gLock = 1 Then
                事業名設定.Visible = False
            Else
                事業名設定.Visible = True
            End If

            ' The caption switches between 選択処理 and 一括処理 according to SelStatus(). It is set on
            ' every call that does not take the 複保 path, even when 一括処理 itself stays disabled. It
            ' runs after the SEL tick clearing in the flag-driven block.
            If SelStatus() Then
                一括処理.Text = "選択処理"
            Else
                一括処理.Text = "一括処理"
            End If

        End If

    End Sub


End Class
