' Writes fixed default colors back onto a long list of page controls, and does nothing else. No
' control's value or current color is read. Each control gets a back color and a fore color
' assigned from constant strings parsed by ColorTranslator.FromHtml. The controls are not declared
' in this part of the partial class, so they come from its other part, and each name used here
' must match one there. The assignments are independent of each other, so their order has no
' effect. The result is decided by which controls appear in the list and which of two default back
' colors each one receives.
Partial Public Class HT012画51
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Resets the background and text color of every listed field and label to its default, so
    ''' highlighting from an earlier check is cleared before the entries are checked again.
    ''' WebControl style properties are kept in view state, so a color set on one postback stays on
    ''' later postbacks until it is set again here. A control that the checks can color must have
    ''' its own BackColor/ForeColor pair in this method, or its highlight carries over into the next
    ''' check. Every control named here must exist in the page markup as a WebControl with BackColor
    ''' and ForeColor, or the page will not compile.
    ''' </summary>
    Private Function BkColorReset() As Boolean

        ' "0xFFFFC0" is the light-yellow default used throughout this method: red 255, green 255,
        ' blue 192. "0xFFFFFF" is white and "0x000000" is black. FromHtml reads the "0x" form as
        ' one hexadecimal integer, not as the "#RRGGBB" form. Keep all six hex digits so each byte
        ' pair still maps to red, green and blue.
        DIV.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' DIV is the only control whose fore color is given as an empty string instead of
        ' "0x000000". Changing it to match the others changes how DIV's text renders.
        DIV.ForeColor = System.Drawing.ColorTranslator.FromHtml("")

        ' From here the fields come in numbered groups, usually with suffixes 1, 2, 3, 4 and 7. In
        ' most groups members 1, 2, 3 and 7 reset to white, and member 4 resets to light yellow.
        ' When a field is added to or moved within a group, check which of the two defaults its
        ' neighbours use.
        H011.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' Every control after DIV gets black text, so this line, not the back-color line above it,
        ' undoes a text-color highlight. If either line of a pair is removed, half of a highlight
        ' stays on that control through the following postbacks.
        H011.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H012.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H012.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H013.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H013.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' Member 4 of the group takes the light-yellow default, not white. This holds for every
        ' white group in this method.
        H014.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' Only the back color sets member 4 apart from the rest of its group. Its text returns to
        ' black, the same as its white neighbours.
        H014.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The suffixes jump from 4 to 7, so no control named H015 or H016 is reset here. A control
        ' with such a name that a check colors would keep that color.
        H017.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H017.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The H30n group sits between H01n and H02n, so the order of resets does not follow the
        ' numbers. Since no assignment depends on another, this order changes nothing. To find a
        ' control here, search by its name rather than by where its number would fall.
        H301.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H301.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H302.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H302.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H303.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H303.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' Worked value: whatever back color a check left on H304, after this line it is 0xFFFFC0.
        ' That differs from the white 0xFFFFFF only in the last byte, C0 against FF, which is 63
        ' less blue.
        H304.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H304.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H307.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H307.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' This group has no member with suffix 2. Only four controls are reset here: 1, 3, 4 and
        ' 7. The same four-member shape occurs for the H033, H1021, H331, H421 and H511 groups.
        H021.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' This group resets four controls, eight assignments in all. Full groups such as H01n
        ' reset five controls with ten assignments.
        H021.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H023.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H023.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H024.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H024.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H027.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H027.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The H03n group is full, since H032 is present here, so it has five members like H01n.
        H031.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H031.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H032.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H032.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H033.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H033.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H034.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H034.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H037.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H037.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The H12nn groups follow the same 1, 2, 3, 4, 7 pattern with four-digit numbers. The
        ' fourth member is again light yellow.
        H1261.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' The H126n to H129n groups come here, between H03n and the error-count label and ahead of
        ' the three-digit H04n groups. Their place in this method does not follow numeric order.
        H1261.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1262.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1262.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1263.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1263.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1264.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1264.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1267.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1267.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The four H12nn groups repeat the same ten assignments. They differ only in the third
        ' digit of the control name: 6, 7, 8 and 9.
        H1271.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1271.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1272.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1272.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1273.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1273.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1274.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1274.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1277.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1277.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1281.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1281.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1282.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1282.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1283.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1283.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1284.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1284.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1287.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1287.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H129n is the last of the H12nn groups. The next reset after it is the error-count label,
        ' not another field.
        H1291.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1291.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1292.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1292.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1293.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1293.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1294.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1294.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1297.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1297.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        エラー数.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        エラー数.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The error-count label just above is reset to white with black text, the same as an
        ' ordinary white field. The field groups then resume with H04n.
        H041.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' The H04n group brings back the white pattern with its member 4 in light yellow. Only
        ' after this group does the method reach its first all-light-yellow group.
        H041.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H042.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H042.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H043.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H043.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H044 is light yellow because it is member 4. In the H05n group that follows, the color
        ' does not depend on the suffix at all.
        H044.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H044.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H047.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H047.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' Every member of this group resets to light yellow, including members 1, 2, 3 and 7. The
        ' same holds for the H08n, H105n, H39n, H48n and H57n groups. Do not copy the white
        ' default from neighbouring groups into these.
        H051.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' Back color is the only thing that sets these groups apart. Their text returns to black
        ' exactly as it does in the white groups.
        H051.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H052.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H052.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H053.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H053.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H054.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H054.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H057.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H057.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H07n follows H05n directly. No H06n group appears in this method, so no control with
        ' that prefix is reset here.
        H071.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H071.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H072.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H072.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H073.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H073.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H074 keeps the member-4 light yellow inside the white H07n group. Moving it to white
        ' would make it match the all-light-yellow group just before it only by accident, not by
        ' pattern.
        H074.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H074.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H077.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H077.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' All-light-yellow group. See the note on the H05n group.
        H081.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' H08n is the second all-light-yellow group. Each of its five members gets the same pair
        ' of assignments, 0xFFFFC0 and 0x000000.
        H081.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H082.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H082.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H083.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H083.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H084.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H084.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H087.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H087.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The H100n to H104n groups use the usual pattern: white, except light yellow on member 4.
        H1001.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' H100n starts a run of six groups, H100n to H105n, with no gap in the third digit. The
        ' first five are white and the sixth is all light yellow.
        H1001.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1002.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1002.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1003.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1003.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1004.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1004.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1007.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1007.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H101n is a full five-member group, and H1012 is present.
        H1011.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1011.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1012.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1012.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1013.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1013.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1014.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1014.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1017.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1017.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' Four-member group with no suffix 2. See the note on the H02n group.
        H1021.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' H102n is the only group in the H10nn run that lacks a member with suffix 2. H1002,
        ' H1012, H1032 and H1042 are all reset here.
        H1021.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1023.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1023.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1024.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1024.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1027.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1027.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H103n is full again, with five members and ten assignments.
        H1031.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1031.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1032.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1032.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1033.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1033.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1034.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1034.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1037.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1037.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H104n is the last white group before the all-light-yellow H105n group. If a control
        ' moves between these two groups, its back color changes even when its suffix stays the
        ' same.
        H1041.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1041.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1042.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1042.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1043.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1043.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1044.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1044.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1047.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H1047.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' All-light-yellow group, as with H05n and H08n.
        H1051.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' Every one of the five H105n members ends up as 0xFFFFC0 with black text, including
        ' H1051, whose position in a white group would have given it 0xFFFFFF.
        H1051.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1052.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1052.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1053.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1053.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1054.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1054.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H1057.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H1057.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The H3nn groups again follow the white pattern with member 4 light yellow. The
        ' all-light-yellow H39n group is the exception.
        H311.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' The H3nn groups reset here are H31n, H32n, H33n, H36n, H38n and H39n, in that order.
        H311.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H312.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H312.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H313.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H313.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H314.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H314.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H317.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H317.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H32n is a full five-member group in the white pattern.
        H321.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H321.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H322.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H322.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H323.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H323.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H324.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H324.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H327.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H327.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' Four-member group with no suffix 2.
        H331.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' H332 is absent, so this group resets H331, H333, H334 and H337 only.
        H331.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H333.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H333.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H334.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H334.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H337.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H337.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' After H33n the next group is H36n. No H34n or H35n controls are reset in this method.
        H361.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H361.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H362.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H362.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H363.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H363.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H364.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H364.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H367.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H367.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H37n is skipped as well, so H38n follows H36n directly.
        H381.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H381.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H382.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H382.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H383.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H383.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H384.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H384.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H387.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H387.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' All-light-yellow group.
        H391.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' H39n closes the H3nn groups and is the only all-light-yellow group among them.
        H391.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H392.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H392.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H393.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H393.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H394.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H394.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H397.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H397.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The H4nn groups reset here are H40n, H41n, H42n, H45n, H47n, H48n and H49n. H43n, H44n
        ' and H46n do not appear.
        H401.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H401.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H402.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H402.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H403.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H403.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H404.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H404.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H407.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H407.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H41n is a full five-member group, white except for H414.
        H411.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H411.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H412.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H412.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H413.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H413.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H414.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H414.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H417.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H417.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' Four-member group with no suffix 2.
        H421.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' H422 is absent, so this group resets four controls: H421, H423, H424 and H427.
        H421.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H423.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H423.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H424.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H424.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H427.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H427.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H45n follows H42n directly because there are no H43n or H44n resets. It is a full white
        ' group.
        H451.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H451.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H452.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H452.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H453.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H453.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H454.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H454.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H457.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H457.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H47n is the last white group before the all-light-yellow H48n group.
        H471.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H471.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H472.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H472.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H473.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H473.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H474.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H474.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H477.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H477.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' All-light-yellow group.
        H481.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' H48n is the fifth all-light-yellow group in the method, after H05n, H08n, H105n and
        ' H39n.
        H481.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H482.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H482.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H483.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H483.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H484.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H484.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H487.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H487.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H49n goes back to the white pattern after H48n. The same change, from an
        ' all-light-yellow group to a white group, also comes at H05n to H07n, H08n to H100n,
        ' H105n to H31n and H39n to H40n.
        H491.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H491.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H492.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H492.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H493.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H493.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H494.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H494.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H497.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H497.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' The H5nn groups reset here are H50n, H51n, H54n, H56n and H57n. H52n, H53n and H55n do
        ' not appear.
        H501.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H501.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H502.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H502.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H503.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H503.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H504.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H504.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H507.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H507.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' Four-member group with no suffix 2.
        H511.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        ' H512 is absent, so this group resets four controls: H511, H513, H514 and H517.
        H511.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H513.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H513.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H514.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H514.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H517.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H517.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H54n follows H51n directly and is a full five-member white group.
        H541.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H541.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H542.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H542.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H543.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H543.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H544.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H544.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H547.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H547.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' H56n is the last white group in the method. After it, only all-light-yellow controls are
        ' reset.
        H561.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H561.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H562.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H562.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H563.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H563.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H564.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H564.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H567.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFFF")
        H567.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' All-light-yellow group. The error display label after it also resets to light yellow,
        ' not white.
        H571.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' H57n is the sixth and last all-light-yellow group. Together with the label after it, it
        ' ends the method on 0xFFFFC0 back colors.
        H571.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H572.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H572.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H573.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H573.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H574.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        H574.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        H577.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        ' H577 is the last field reset here. Only the error display label follows it before the
        ' method returns.
        H577.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        エラー表示.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFFFFC0")
        エラー表示.ForeColor = System.Drawing.ColorTranslator.FromHtml("0x000000")

        ' Always returns True, since no step here reports failure. Callers cannot use the result
        ' to tell whether the reset took place.
        Return True
    End Function

End Class
