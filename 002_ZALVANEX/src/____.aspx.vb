' Resets the colours of a large fixed set of controls on one web page to a baseline, giving each
' one a background and a 000000 text colour. A single private function does all the work. It reads
' no input, keeps no state of its own and touches only the BackColor and ForeColor of the controls
' it names. Most controls get an FFFFFF background, while selected ones, including the エラー表示
' control at the end, get FFFFC0, so the result is a fixed two-shade layout. Every assignment
' overwrites whatever colour was there before, so repeated calls leave the page in the same state.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing

Partial Public Class GF0画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 機能説明：背景色クリア
    ''' 機能説明：フォントクリア
    ''' </summary>
    ''' <returns>True</returns>
    Private Function BkColorReset() As Boolean
        ' Each colour comes from passing a hex string with a 0x prefix to
        ' ColorTranslator.FromHtml, and the same literal is parsed again for every control rather
        ' than reused from one stored Color. Changing a shade therefore means editing every line
        ' that carries it.
        F01.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        ' ForeColor is set to the 000000 string for every control in this function, with no
        ' exceptions, so only the background differs between controls. Text recoloured elsewhere
        ' on the page returns to this value whenever the function runs.
        F01.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F02.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F02.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F03.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F03.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F04 is the one control of the F01 to F06 run that gets FFFFC0. This shape recurs through
        ' the list: a few FFFFFF fields, one FFFFC0 field, then another FFFFFF field. For example,
        ' F211 to F213 are followed by F214, and F109 and F110 by F111.
        F04.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F04.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' Only the names written here are reset. F05 does not appear between F04 and F06, so
        ' whatever colours it holds are left untouched by this function, and the same goes for any
        ' other control on the page that is not listed.
        F06.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F06.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' Each name assigned in this function has to resolve to a member of this page class with
        ' settable BackColor and ForeColor. Renaming or removing a control on the page therefore
        ' means editing its pair of lines here as well.
        F211.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F211.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F212.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F212.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F213.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F213.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F214.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F214.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F216.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F216.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' The order of the pairs does not change the result, because each assignment sets one
        ' property of one control and none reads another. Lines can be regrouped or moved, for
        ' instance to follow the page layout, without changing what the page ends up showing.
        F109.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F109.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F110.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F110.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F111.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F111.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F113.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F113.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F07 to F12 follow the same shape as F01 to F06: F07, F08 and F09 get FFFFFF, F10 gets
        ' FFFFC0 and F12 gets FFFFFF. F11 is not named, so it keeps its colours.
        F07.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F07.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F08.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F08.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F09.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F09.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F10.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F10.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F12.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F12.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' In the F540 to F559 block, F540 to F542 get FFFFFF and F543 gets FFFFC0. After that,
        ' each cycle is four FFFFFF fields followed by one FFFFC0 field, so F548, F553 and F558
        ' are also FFFFC0, and F559 closes the block with FFFFFF.
        F540.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F540.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F541.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F541.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F542.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F542.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' To include another control in the reset, append a BackColor and ForeColor pair like
        ' these. Nothing else in the function, including its return value, depends on how many
        ' controls are listed.
        F543.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F543.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F544.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F544.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F545.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F545.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F546.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F546.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F547.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F547.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F548.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F548.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F549.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F549.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F550.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F550.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F551.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F551.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F552.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F552.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F553.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F553.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F554.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F554.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F555.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F555.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F556.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F556.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F557.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F557.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F558.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F558.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F559.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F559.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F13, F14, F15 and F18 take FFFFFF while F16 takes FFFFC0, matching the single-FFFFC0
        ' groups above.
        F13.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F13.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F14.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F14.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F15.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F15.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F16.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F16.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F18.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F18.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' From F19 the listed controls take FFFFC0 for several lines in a row: F19, F20, F21, F22
        ' and F24. This is a run rather than the single FFFFC0 entry of the earlier groups, and
        ' the same kind of run appears later for F25 to F30 and for F372 to F377.
        F19.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F19.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F20.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F20.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F21.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F21.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F22.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F22.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F24 ends this FFFFC0 run. The エラー数 control that follows gets FFFFFF with 000000 text,
        ' like the plain fields.
        F24.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F24.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        エラー数.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        エラー数.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F176 to F182 and F114 to F119 each follow the few-FFFFFF, one-FFFFC0, one-FFFFFF shape,
        ' with F179 and F117 as their FFFFC0 members and F182 and F119 closing each group with
        ' FFFFFF.
        F176.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F176.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F177.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F177.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F178.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F178.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F179.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F179.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F182.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F182.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F114.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F114.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F115.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F115.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F116.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F116.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F117.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F117.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F119.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F119.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F25, F26, F27, F28 and F30 all get FFFFC0, so this block forms one FFFFC0 run, matching
        ' the F19 to F24 run above. F29 is not named and keeps its colours.
        F25.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F25.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F26.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F26.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F27.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F27.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F28.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F28.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F30.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F30.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' Across F325 to F371, only F328, F334, F339, F357, F363 and F369 get FFFFC0, and every
        ' other name in this stretch gets FFFFFF. The groups are separated by names such as F330,
        ' F336, F341, F359 and F365, which close each group with FFFFFF.
        F325.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F325.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F326.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F326.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F327.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F327.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F328.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F328.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F330.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F330.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F331.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F331.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F332.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F332.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F333.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F333.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F334.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F334.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F336.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F336.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F337.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F337.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F338.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F338.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F339.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F339.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' Worked example: whatever F339 and F341 showed before the call, afterwards F339 has
        ' background FFFFC0 and F341 has FFFFFF, both with 000000 text. A second call leaves both
        ' exactly as they are.
        F341.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F341.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F354.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F354.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F355.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F355.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F356.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F356.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F357.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F357.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F359.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F359.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F360.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F360.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F361.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F361.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F362.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F362.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F363.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F363.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F365.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F365.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F366.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F366.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F367.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F367.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F368.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F368.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F369.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F369.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F371.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F371.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F372, F373, F374, F375 and F377 all take FFFFC0, closing the F3xx stretch with a run
        ' instead of a single FFFFC0 entry.
        F372.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F372.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F373.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F373.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F374.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F374.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F375.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F375.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F377.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F377.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' In the F31 to F36 group, F560 and F561 are interleaved among the F3x names, and all of
        ' them get FFFFFF except F36, which gets FFFFC0. F562 after it returns to FFFFFF.
        F31.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F31.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F32.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F32.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F33.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F33.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F34.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F34.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F560.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F560.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F35.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F35.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F561.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F561.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F36.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F36.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F562.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F562.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F43 to F48 repeat that layout with F563, F564 and F565 interleaved. F48 is the only
        ' FFFFC0 entry of the group.
        F43.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F43.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F44.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F44.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F45.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F45.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F46.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F46.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F563.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F563.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F47.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F47.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F564.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F564.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F48.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F48.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F565.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F565.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F450 to F455, with F566 and F567 interleaved, follow the same layout. F455 alone gets
        ' FFFFC0 and the other six names get FFFFFF.
        F450.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F450.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F451.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F451.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F452.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F452.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F453.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F453.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F566.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F566.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F454.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F454.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F567.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F567.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F455.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F455.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F462 to F467, with F568 and F569 interleaved, repeat the layout once more. F467 is the
        ' FFFFC0 entry and the rest get FFFFFF.
        F462.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F462.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F463.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F463.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F464.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F464.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F465.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F465.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F568.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F568.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F466.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F466.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F569.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F569.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F467.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        F467.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' F64, F570 and F571 all get FFFFFF. None of them is an FFFFC0 field, unlike the last
        ' entry of each group above.
        F64.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F64.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        F570.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F570.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' The three 備考１ controls after F571 also get FFFFFF. The エラー表示 control, set last, is the
        ' only control outside the F-numbered names given an FFFFC0 background, since エラー数 earlier
        ' also gets FFFFFF.
        F571.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        F571.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        備考１01.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        備考１01.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        備考１02.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        備考１02.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        備考１03.BackColor = ColorTranslator.FromHtml("0xFFFFFF")        '背景色
        備考１03.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        エラー表示.BackColor = ColorTranslator.FromHtml("0xFFFFC0")        '背景色
        エラー表示.ForeColor = ColorTranslator.FromHtml("0x000000")        'フォント
        ' True is returned on every path because the function has no branch, so callers learn
        ' nothing from the result. If setting a colour throws an exception, the function exits
        ' without returning a value, and the controls earlier in the list have already been reset
        ' while the later ones keep their old colours.
        Return True
    End Function

End Class
