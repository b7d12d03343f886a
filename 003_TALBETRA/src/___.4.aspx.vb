' Adds to the 実行中 page a private routine that drives one FPDCLASSjH30 object through a long, fixed
' series of DJI-prefixed calls for one NENDO and one gTCD, in an order set only by the source. In
' the Y07 and Y08 groups the suffixed steps of a stem (F11 onward, sometimes also FZ11 onward) run
' before the bare call of that stem. Many Y07 and Y06 groups share one method by passing a name
' together with a code or a number. Between groups TaskWrite receives pFile and an "M,n,2300"
' marker whose n rises from 1950 to 2235. The first exception stops the series.
Imports TALBETRA.cm2

Partial Public Class 実行中
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' NENDO and gTCD are not checked here and reach FD exactly as received, so an empty string or
    ''' Nothing is forwarded like any other value. pFile goes only to TaskWrite and never to FD. If
    ''' FD is Nothing, the 1950 marker is still passed to TaskWrite, and the first FD call then
    ''' raises a NullReferenceException, which the Catch block wraps like any other failure.
    ''' </summary>
    Private Function 読込(ByVal FD As FPDCLASSjH30,
                         ByVal NENDO As String,
                         ByVal gTCD As String,
                         ByVal pFile As String) As Boolean

        ' Set to True once and never reassigned, so a normal return is always True. A caller that
        ' tests for False will never see it; every failure arrives instead as the exception
        ' rethrown from the Catch block.
        Dim Ret As Boolean = True

        ' One Try covers the whole series, so there is no per-call recovery. If, say, DJIY0502
        ' throws, nothing after it runs, and this routine does not undo the calls that already
        ' returned. The last marker handed to TaskWrite before the failure shows which stretch was
        ' running.
        Try

            '-------------------------------
            TaskWrite("M,1950,2300", pFile)

            ' First stretch, under the 1950 marker. The Y03, Y04, N0B, N0C and N0G calls here are
            ' single steps with no F suffixes. Here and in every FD call below, NENDO fills both
            ' of the first two parameters and gTCD the third; no call in this routine passes a
            ' different second value.
            FD.DJIY0300(NENDO, NENDO, gTCD)      'Y030,Y04001  始めに存在ないと警告されるためNENDOを追加

            FD.DJIY04005(NENDO, NENDO, gTCD)

            FD.DJIN0B00(NENDO, NENDO, gTCD)      'N0B00        始めに存在ないと警告されるためNENDOを追加

            FD.DJIN0C01(NENDO, NENDO, gTCD)      'N0C01        始めに存在ないと警告されるためNENDOを追加

            FD.DJIN0C01A(NENDO, NENDO, gTCD)     '2019年10月から軽減税率導入のため追加

            FD.DJIN0C02(NENDO, NENDO, gTCD)      'N0C02        始めに存在ないと警告されるためNENDOを追加

            FD.DJIN0C03(NENDO, NENDO, gTCD)      'N0C03
            FD.DJIN0C0B(NENDO, NENDO, gTCD)      'N0C0B

            FD.DJIN0G00(NENDO, NENDO, gTCD)      'N0G00

            ' Y0500, Y0501 and Y0502 each pair a plain call with an H call, plain first. These
            ' have no F steps and no closing call, unlike the Y07 and Y08 groups that follow.
            FD.DJIY0500(NENDO, NENDO, gTCD)      'Y0500
            FD.DJIY0500H(NENDO, NENDO, gTCD)     'Y0500

            FD.DJIY0501(NENDO, NENDO, gTCD)      'Y0501
            FD.DJIY0501H(NENDO, NENDO, gTCD)     'Y0501H   2018/08/30追加

            FD.DJIY0502(NENDO, NENDO, gTCD)      'Y0502
            FD.DJIY0502H(NENDO, NENDO, gTCD)     'Y0502

            '-------------------------------

            TaskWrite("M,1955,2300", pFile)

            ' Under marker 1955, the Y07011 group runs F11 to F15, then FZ11 to FZ15, then the
            ' bare DJIY07011: eleven calls in all. Each of these methods serves one step and takes
            ' only the three common arguments, unlike the subgroup methods further down, which
            ' also take a name and a code.
            FD.DJIY07011F11(NENDO, NENDO, gTCD)     ' Y07011
            FD.DJIY07011F12(NENDO, NENDO, gTCD)     ' Y07011
            FD.DJIY07011F13(NENDO, NENDO, gTCD)     ' Y07011
            FD.DJIY07011F14(NENDO, NENDO, gTCD)     ' Y07011
            FD.DJIY07011F15(NENDO, NENDO, gTCD)     ' Y07011

            ' The FZ steps run only after all five F steps have returned. Both sets take the same
            ' three arguments, so only the method called tells an F step from an FZ step.
            FD.DJIY07011FZ11(NENDO, NENDO, gTCD)     'Y07011Z
            FD.DJIY07011FZ12(NENDO, NENDO, gTCD)     'Y07011Z
            FD.DJIY07011FZ13(NENDO, NENDO, gTCD)     'Y07011Z
            FD.DJIY07011FZ14(NENDO, NENDO, gTCD)     'Y07011Z
            FD.DJIY07011FZ15(NENDO, NENDO, gTCD)     'Y07011Z

            ' The bare stem call comes only after all of its suffixed steps have returned. Every
            ' Y07 and Y08 group in this routine keeps that order, so a new stem written the same
            ' way matches the rest.
            FD.DJIY07011(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY070111F11(NENDO, NENDO, gTCD, "Y070111F", "7111")
            ' From here the methods take two more strings, a name and a code, which always change
            ' together. The name is "Y0" followed by the code with a 0 inserted after its first
            ' character, plus "F" on the F steps. For example, code "7111" gives "Y070111F" here
            ' and "Y070111" for the closing call.
            FD.DJIY070111F12(NENDO, NENDO, gTCD, "Y070111F", "7111")
            FD.DJIY070111F13(NENDO, NENDO, gTCD, "Y070111F", "7111")
            FD.DJIY070111F14(NENDO, NENDO, gTCD, "Y070111F", "7111")
            FD.DJIY070111F15(NENDO, NENDO, gTCD, "Y070111F", "7111")

            ' The closing call drops only the trailing F from the name and keeps the code. So all
            ' six calls of subgroup 7111 (five F steps and this close) carry "7111".
            FD.DJIY070111(NENDO, NENDO, gTCD, "Y070111", "7111")
            '-------------------------------
            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y070112F", "7112")
            ' Subgroup 7112 switches to the DJIY070112 methods. From here through 711A, that one
            ' family serves every remaining Y0701 subgroup, told apart only by the strings passed
            ' in. Each such subgroup makes six calls.
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y070112F", "7112")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y070112F", "7112")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y070112F", "7112")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y070112F", "7112")

            FD.DJIY070112(NENDO, NENDO, gTCD, "Y070112", "7112")

            '-------------------------------


            TaskWrite("M,1960,2300", pFile)

            '-------------------------------
            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y070113F", "7113")
            ' Subgroup 7113, under marker 1960, reuses the DJIY070112 methods with its own pair.
            ' Every call in a subgroup carries the name and code of that same subgroup, so copying
            ' a block for a new subgroup means changing both strings in all six calls.
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y070113F", "7113")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y070113F", "7113")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y070113F", "7113")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y070113F", "7113")

            FD.DJIY070112(NENDO, NENDO, gTCD, "Y070113", "7113")
            '-------------------------------
            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y070114F", "7114")
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y070114F", "7114")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y070114F", "7114")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y070114F", "7114")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y070114F", "7114")

            FD.DJIY070112(NENDO, NENDO, gTCD, "Y070114", "7114")
            '-------------------------------
            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y070115F", "7115")
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y070115F", "7115")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y070115F", "7115")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y070115F", "7115")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y070115F", "7115")

            FD.DJIY070112(NENDO, NENDO, gTCD, "Y070115", "7115")
            '-------------------------------

            TaskWrite("M,1965,2300", pFile)

            ' Marker 1965 falls between subgroups 7115 and 7116. Each marker in this routine sits
            ' between groups or subgroups, never inside one, so the last marker issued points at
            ' the start of a whole block.
            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y070116F", "7116")
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y070116F", "7116")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y070116F", "7116")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y070116F", "7116")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y070116F", "7116")

            FD.DJIY070112(NENDO, NENDO, gTCD, "Y070116", "7116")

            '-------------------------------
            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y070117F", "7117")
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y070117F", "7117")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y070117F", "7117")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y070117F", "7117")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y070117F", "7117")

            FD.DJIY070112(NENDO, NENDO, gTCD, "Y070117", "7117")
            '-------------------------------
            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y070118F", "7118")
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y070118F", "7118")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y070118F", "7118")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y070118F", "7118")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y070118F", "7118")

            FD.DJIY070112(NENDO, NENDO, gTCD, "Y070118", "7118")
            '-------------------------------

            TaskWrite("M,1970,2300", pFile)

            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y070119F", "7119")
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y070119F", "7119")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y070119F", "7119")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y070119F", "7119")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y070119F", "7119")

            FD.DJIY070112(NENDO, NENDO, gTCD, "Y070119", "7119")
            '-------------------------------
            FD.DJIY070112F11(NENDO, NENDO, gTCD, "Y07011AF", "711A")
            FD.DJIY070112F12(NENDO, NENDO, gTCD, "Y07011AF", "711A")
            FD.DJIY070112F13(NENDO, NENDO, gTCD, "Y07011AF", "711A")
            FD.DJIY070112F14(NENDO, NENDO, gTCD, "Y07011AF", "711A")
            FD.DJIY070112F15(NENDO, NENDO, gTCD, "Y07011AF", "711A")

            ' Subgroup numbering runs 1 to 9 and then A, so the Y0701 range has ten subgroups,
            ' 7111 to 711A. The name rule still holds: "711A" gives "Y07011AF" and "Y07011A".
            FD.DJIY070112(NENDO, NENDO, gTCD, "Y07011A", "711A")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,1990,2300", pFile)


            ' Under marker 1990, n has jumped by 20 from 1970 rather than the usual 5; it still
            ' rises at every marker through the routine. Y07013, Y07015 and Y07016 each use their
            ' own F11 to F15 methods with no FZ pass, then the bare call.
            FD.DJIY07013F11(NENDO, NENDO, gTCD) ' Y07013
            FD.DJIY07013F12(NENDO, NENDO, gTCD)
            FD.DJIY07013F13(NENDO, NENDO, gTCD)
            FD.DJIY07013F14(NENDO, NENDO, gTCD)
            FD.DJIY07013F15(NENDO, NENDO, gTCD)

            FD.DJIY07013(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY07015F11(NENDO, NENDO, gTCD)
            FD.DJIY07015F12(NENDO, NENDO, gTCD)
            FD.DJIY07015F13(NENDO, NENDO, gTCD)
            FD.DJIY07015F14(NENDO, NENDO, gTCD)
            FD.DJIY07015F15(NENDO, NENDO, gTCD)

            FD.DJIY07015(NENDO, NENDO, gTCD)
            '-------------------------------
            FD.DJIY07016F11(NENDO, NENDO, gTCD)
            FD.DJIY07016F12(NENDO, NENDO, gTCD)
            FD.DJIY07016F13(NENDO, NENDO, gTCD)
            FD.DJIY07016F14(NENDO, NENDO, gTCD)
            FD.DJIY07016F15(NENDO, NENDO, gTCD)

            FD.DJIY07016(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,1995,2300", pFile)

            ' Under marker 1995. Y07021 is the only Y0702 stem with its own FZ11 to FZ15 methods;
            ' its numbered subgroups below reach their Z pass through the shared F methods
            ' instead.
            FD.DJIY07021F11(NENDO, NENDO, gTCD) 'Y07021
            FD.DJIY07021F12(NENDO, NENDO, gTCD)
            FD.DJIY07021F13(NENDO, NENDO, gTCD)
            FD.DJIY07021F14(NENDO, NENDO, gTCD)
            FD.DJIY07021F15(NENDO, NENDO, gTCD)

            FD.DJIY07021FZ11(NENDO, NENDO, gTCD)
            FD.DJIY07021FZ12(NENDO, NENDO, gTCD)
            FD.DJIY07021FZ13(NENDO, NENDO, gTCD)
            FD.DJIY07021FZ14(NENDO, NENDO, gTCD)
            FD.DJIY07021FZ15(NENDO, NENDO, gTCD)

            ' DJIY07021 closes after ten suffixed calls (five F and five FZ), the same eleven-call
            ' shape as Y07011.
            FD.DJIY07021(NENDO, NENDO, gTCD)
            '-------------------------------
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070211F", "7211")
            ' Subgroups 7211 to 721A all use the DJIY070211 methods. They follow the same
            ' numbering (1 to 9, then A) and the same name rule as the Y0701 subgroups.
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070211F", "7211")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070211F", "7211")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070211F", "7211")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070211F", "7211")

            ' The Z pass calls the same F11 to F15 methods again, with "FZ" in place of "F" in the
            ' name and "Z" added to the code: "Y070211F" with "7211" becomes "Y070211FZ" with
            ' "7211Z". Each Y0702 subgroup therefore makes eleven calls: ten F-method calls and
            ' one close.
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070211FZ", "7211Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070211FZ", "7211Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070211FZ", "7211Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070211FZ", "7211Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070211FZ", "7211Z")

            ' The close gets only the plain pair "Y070211" and "7211". No closing call anywhere in
            ' this routine receives a Z name or a Z code.
            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070211", "7211")
            '-------------------------------
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070212F", "7212")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070212F", "7212")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070212F", "7212")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070212F", "7212")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070212F", "7212")

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070212FZ", "7212Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070212FZ", "7212Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070212FZ", "7212Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070212FZ", "7212Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070212FZ", "7212Z")

            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070212", "7212")
            '------------------------------------------------------------------------------------------
            TaskWrite("M,2000,2300", pFile)

            ' Markers 2000, 2005 and 2010 each start a run of subgroups that keep the same
            ' eleven-call shape: 7213 to 7215, then 7216 to 7218, then 7219 and 721A.
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070213F", "7213")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070213F", "7213")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070213F", "7213")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070213F", "7213")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070213F", "7213")

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070213FZ", "7213Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070213FZ", "7213Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070213FZ", "7213Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070213FZ", "7213Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070213FZ", "7213Z")

            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070213", "7213")

            '-------------------------------
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070214F", "7214")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070214F", "7214")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070214F", "7214")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070214F", "7214")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070214F", "7214")

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070214FZ", "7214Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070214FZ", "7214Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070214FZ", "7214Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070214FZ", "7214Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070214FZ", "7214Z")


            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070214", "7214")
            '-------------------------------
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070215F", "7215")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070215F", "7215")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070215F", "7215")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070215F", "7215")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070215F", "7215")

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070215FZ", "7215Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070215FZ", "7215Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070215FZ", "7215Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070215FZ", "7215Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070215FZ", "7215Z")

            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070215", "7215")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2005,2300", pFile)

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070216F", "7216")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070216F", "7216")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070216F", "7216")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070216F", "7216")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070216F", "7216")

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070216FZ", "7216Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070216FZ", "7216Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070216FZ", "7216Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070216FZ", "7216Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070216FZ", "7216Z")

            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070216", "7216")
            '-------------------------------
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070217F", "7217")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070217F", "7217")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070217F", "7217")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070217F", "7217")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070217F", "7217")

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070217FZ", "7217Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070217FZ", "7217Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070217FZ", "7217Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070217FZ", "7217Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070217FZ", "7217Z")

            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070217", "7217")
            '-------------------------------
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070218F", "7218")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070218F", "7218")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070218F", "7218")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070218F", "7218")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070218F", "7218")

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070218FZ", "7218Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070218FZ", "7218Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070218FZ", "7218Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070218FZ", "7218Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070218FZ", "7218Z")

            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070218", "7218")

            '------------------------------------------------------------------------------------------

            TaskWrite("M,2010,2300", pFile)

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070219F", "7219")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070219F", "7219")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070219F", "7219")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070219F", "7219")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070219F", "7219")

            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y070219FZ", "7219Z")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y070219FZ", "7219Z")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y070219FZ", "7219Z")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y070219FZ", "7219Z")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y070219FZ", "7219Z")

            FD.DJIY070211(NENDO, NENDO, gTCD, "Y070219", "7219")
            '-------------------------------
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y07021AF", "721A")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y07021AF", "721A")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y07021AF", "721A")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y07021AF", "721A")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y07021AF", "721A")

            ' The A subgroup's Z pass uses "Y07021AFZ" and "721AZ", built by the same rule as
            ' every other Z pair.
            FD.DJIY070211F11(NENDO, NENDO, gTCD, "Y07021AFZ", "721AZ")
            FD.DJIY070211F12(NENDO, NENDO, gTCD, "Y07021AFZ", "721AZ")
            FD.DJIY070211F13(NENDO, NENDO, gTCD, "Y07021AFZ", "721AZ")
            FD.DJIY070211F14(NENDO, NENDO, gTCD, "Y07021AFZ", "721AZ")
            FD.DJIY070211F15(NENDO, NENDO, gTCD, "Y07021AFZ", "721AZ")

            FD.DJIY070211(NENDO, NENDO, gTCD, "Y07021A", "721A")

            '-------------------------------

            TaskWrite("M,2030,2300", pFile)

            ' Under marker 2030, n jumps by 20 again. From Y07022 to the end of the Y07 range,
            ' every stem and subgroup uses only F11 to F13 (three steps instead of five), and none
            ' has a Z pass.
            FD.DJIY07022F11(NENDO, NENDO, gTCD) 'Y07022
            FD.DJIY07022F12(NENDO, NENDO, gTCD)
            FD.DJIY07022F13(NENDO, NENDO, gTCD)

            FD.DJIY07022(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070221F", "7221")
            ' Subgroups 7221 to 722A share the DJIY070221 methods and make four calls each: three
            ' F steps and one close. They use the usual pair, so "7221" gives "Y070221F" for the F
            ' steps and "Y070221" for the close.
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070221F", "7221")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070221F", "7221")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070221", "7221")

            '-------------------------------
            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070222F", "7222")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070222F", "7222")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070222F", "7222")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070222", "7222")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2035,2300", pFile)

            ' Markers 2035, 2040 and 2045 split the remaining Y0702 subgroups into runs of three,
            ' three and two: 7223 to 7225, 7226 to 7228, then 7229 and 722A.
            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070223F", "7223")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070223F", "7223")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070223F", "7223")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070223", "7223")

            '-------------------------------
            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070224F", "7224")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070224F", "7224")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070224F", "7224")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070224", "7224")
            '-------------------------------
            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070225F", "7225")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070225F", "7225")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070225F", "7225")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070225", "7225")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2040,2300", pFile)

            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070226F", "7226")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070226F", "7226")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070226F", "7226")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070226", "7226")

            '-------------------------------
            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070227F", "7227")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070227F", "7227")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070227F", "7227")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070227", "7227")

            '-------------------------------
            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070228F", "7228")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070228F", "7228")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070228F", "7228")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070228", "7228")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2045,2300", pFile)

            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y070229F", "7229")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y070229F", "7229")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y070229F", "7229")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y070229", "7229")
            '-------------------------------
            FD.DJIY070221F11(NENDO, NENDO, gTCD, "Y07022AF", "722A")
            FD.DJIY070221F12(NENDO, NENDO, gTCD, "Y07022AF", "722A")
            FD.DJIY070221F13(NENDO, NENDO, gTCD, "Y07022AF", "722A")

            FD.DJIY070221(NENDO, NENDO, gTCD, "Y07022A", "722A")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2065,2300", pFile)


            ' Under marker 2065. Y07023 to Y07026 are four stems that take no name or code. Each
            ' makes its three F calls and then its bare call, and none has numbered subgroups
            ' here.
            FD.DJIY07023F11(NENDO, NENDO, gTCD) 'Y07023
            FD.DJIY07023F12(NENDO, NENDO, gTCD)
            FD.DJIY07023F13(NENDO, NENDO, gTCD)
            FD.DJIY07023(NENDO, NENDO, gTCD)

            FD.DJIY07024F11(NENDO, NENDO, gTCD) 'Y07024
            FD.DJIY07024F12(NENDO, NENDO, gTCD)
            FD.DJIY07024F13(NENDO, NENDO, gTCD)

            FD.DJIY07024(NENDO, NENDO, gTCD)

            FD.DJIY07025F11(NENDO, NENDO, gTCD) 'Y07025
            FD.DJIY07025F12(NENDO, NENDO, gTCD)
            FD.DJIY07025F13(NENDO, NENDO, gTCD)

            FD.DJIY07025(NENDO, NENDO, gTCD)

            FD.DJIY07026F11(NENDO, NENDO, gTCD) 'Y07026
            FD.DJIY07026F12(NENDO, NENDO, gTCD)
            FD.DJIY07026F13(NENDO, NENDO, gTCD)
            FD.DJIY07026(NENDO, NENDO, gTCD)
            '------------------------------------------------------------------------------------------
            TaskWrite("M,2070,2300", pFile)

            ' Under marker 2070. Y07031 with subgroups 7311 to 731A repeats the Y07022 shape, with
            ' the DJIY070311 methods serving all ten subgroups at four calls each.
            FD.DJIY07031F11(NENDO, NENDO, gTCD) 'Y07031
            FD.DJIY07031F12(NENDO, NENDO, gTCD)
            FD.DJIY07031F13(NENDO, NENDO, gTCD)

            ' The stem's own F steps and close run before any of its subgroups. Y07011, Y07021,
            ' Y07022, Y07032 and Y07041 follow the same order before theirs.
            FD.DJIY07031(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070311F", "7311")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070311F", "7311")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070311F", "7311")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070311", "7311")

            '-------------------------------
            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070312F", "7312")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070312F", "7312")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070312F", "7312")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070312", "7312")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2075,2300", pFile)

            ' Markers 2075, 2080 and 2085 split the Y0703 subgroups as 7313 to 7315, 7316 to 7318,
            ' then 7319 and 731A.
            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070313F", "7313")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070313F", "7313")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070313F", "7313")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070313", "7313")

            '-------------------------------
            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070314F", "7314")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070314F", "7314")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070314F", "7314")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070314", "7314")

            '------------------------------------------------------------------------------------------
            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070315F", "7315")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070315F", "7315")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070315F", "7315")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070315", "7315")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2080,2300", pFile)

            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070316F", "7316")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070316F", "7316")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070316F", "7316")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070316", "7316")

            '------------------------------------------------------------------------------------------
            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070317F", "7317")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070317F", "7317")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070317F", "7317")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070317", "7317")

            '------------------------------------------------------------------------------------------
            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070318F", "7318")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070318F", "7318")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070318F", "7318")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070318", "7318")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2085,2300", pFile)

            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y070319F", "7319")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y070319F", "7319")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y070319F", "7319")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y070319", "7319")

            '-------------------------------
            FD.DJIY070311F11(NENDO, NENDO, gTCD, "Y07031AF", "731A")
            FD.DJIY070311F12(NENDO, NENDO, gTCD, "Y07031AF", "731A")
            FD.DJIY070311F13(NENDO, NENDO, gTCD, "Y07031AF", "731A")

            FD.DJIY070311(NENDO, NENDO, gTCD, "Y07031A", "731A")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2105,2300", pFile)


            ' Under marker 2105. Y07032 and subgroups 7321 to 732A follow the same shape through
            ' the DJIY070321 methods. Markers 2110, 2115 and 2120 split the subgroups three, three
            ' and two, just as in the Y0703 run.
            FD.DJIY07032F11(NENDO, NENDO, gTCD) 'Y07032
            FD.DJIY07032F12(NENDO, NENDO, gTCD)
            FD.DJIY07032F13(NENDO, NENDO, gTCD)

            FD.DJIY07032(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070321F", "7321")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070321F", "7321")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070321F", "7321")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070321", "7321")

            '-------------------------------
            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070322F", "7322")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070322F", "7322")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070322F", "7322")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070322", "7322")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2110,2300", pFile)

            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070323F", "7323")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070323F", "7323")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070323F", "7323")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070323", "7323")

            '-------------------------------
            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070324F", "7324")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070324F", "7324")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070324F", "7324")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070324", "7324")

            '------------------------------------------------------------------------------------------
            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070325F", "7325")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070325F", "7325")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070325F", "7325")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070325", "7325")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2115,2300", pFile)

            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070326F", "7326")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070326F", "7326")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070326F", "7326")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070326", "7326")

            '------------------------------------------------------------------------------------------
            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070327F", "7327")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070327F", "7327")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070327F", "7327")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070327", "7327")

            '------------------------------------------------------------------------------------------
            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070328F", "7328")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070328F", "7328")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070328F", "7328")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070328", "7328")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2120,2300", pFile)

            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y070329F", "7329")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y070329F", "7329")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y070329F", "7329")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y070329", "7329")

            '------------------------------------------------------------------------------------------
            FD.DJIY070321F11(NENDO, NENDO, gTCD, "Y07032AF", "732A")
            FD.DJIY070321F12(NENDO, NENDO, gTCD, "Y07032AF", "732A")
            FD.DJIY070321F13(NENDO, NENDO, gTCD, "Y07032AF", "732A")

            FD.DJIY070321(NENDO, NENDO, gTCD, "Y07032A", "732A")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2140,2300", pFile)


            ' Under marker 2140. Y07033 to Y07036 mirror Y07023 to Y07026: four stems with no name
            ' or code, each making three F calls and then its bare call.
            FD.DJIY07033F11(NENDO, NENDO, gTCD) 'Y07033
            FD.DJIY07033F12(NENDO, NENDO, gTCD)
            FD.DJIY07033F13(NENDO, NENDO, gTCD)
            FD.DJIY07033(NENDO, NENDO, gTCD)

            FD.DJIY07034F11(NENDO, NENDO, gTCD) 'Y07034
            FD.DJIY07034F12(NENDO, NENDO, gTCD)
            FD.DJIY07034F13(NENDO, NENDO, gTCD)

            FD.DJIY07034(NENDO, NENDO, gTCD)

            FD.DJIY07035F11(NENDO, NENDO, gTCD) 'Y07035
            FD.DJIY07035F12(NENDO, NENDO, gTCD)
            FD.DJIY07035F13(NENDO, NENDO, gTCD)

            FD.DJIY07035(NENDO, NENDO, gTCD)

            FD.DJIY07036F11(NENDO, NENDO, gTCD) 'Y07036
            FD.DJIY07036F12(NENDO, NENDO, gTCD)
            FD.DJIY07036F13(NENDO, NENDO, gTCD)
            FD.DJIY07036(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2145,2300", pFile)

            ' As for the other subgrouped stems, marker 2145 covers the stem together with its
            ' first two subgroups, here 7411 and 7412.
            FD.DJIY07041F11(NENDO, NENDO, gTCD) 'Y07041
            FD.DJIY07041F12(NENDO, NENDO, gTCD)
            FD.DJIY07041F13(NENDO, NENDO, gTCD)
            FD.DJIY07041(NENDO, NENDO, gTCD)

            ' The DJIY070411 methods serve subgroups 7411 through 741A with the usual name and
            ' code pair. Markers 2150, 2155 and 2160 then split them three, three and two.
            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070411F", "7411")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070411F", "7411")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070411F", "7411")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070411", "7411")

            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070412F", "7412")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070412F", "7412")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070412F", "7412")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070412", "7412")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2150,2300", pFile)

            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070413F", "7413")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070413F", "7413")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070413F", "7413")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070413", "7413")

            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070414F", "7414")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070414F", "7414")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070414F", "7414")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070414", "7414")

            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070415F", "7415")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070415F", "7415")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070415F", "7415")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070415", "7415")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2155,2300", pFile)

            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070416F", "7416")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070416F", "7416")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070416F", "7416")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070416", "7416")

            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070417F", "7417")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070417F", "7417")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070417F", "7417")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070417", "7417")

            '-------------------------------
            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070418F", "7418")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070418F", "7418")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070418F", "7418")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070418", "7418")

            '-------------------------------
            TaskWrite("M,2160,2300", pFile)

            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y070419F", "7419")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y070419F", "7419")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y070419F", "7419")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y070419", "7419")

            '-------------------------------
            FD.DJIY070411F11(NENDO, NENDO, gTCD, "Y07041AF", "741A")
            FD.DJIY070411F12(NENDO, NENDO, gTCD, "Y07041AF", "741A")
            FD.DJIY070411F13(NENDO, NENDO, gTCD, "Y07041AF", "741A")

            FD.DJIY070411(NENDO, NENDO, gTCD, "Y07041A", "741A")

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2180,2300", pFile)

            ' Under marker 2180. Y07043, Y07045 and Y07046 end the Y07 range; each makes three F
            ' calls and its bare call, with no name or code.
            FD.DJIY07043F11(NENDO, NENDO, gTCD) 'Y07043
            FD.DJIY07043F12(NENDO, NENDO, gTCD)
            FD.DJIY07043F13(NENDO, NENDO, gTCD)
            FD.DJIY07043(NENDO, NENDO, gTCD)

            FD.DJIY07045F11(NENDO, NENDO, gTCD) 'Y07045
            FD.DJIY07045F12(NENDO, NENDO, gTCD)
            FD.DJIY07045F13(NENDO, NENDO, gTCD)
            FD.DJIY07045(NENDO, NENDO, gTCD)

            FD.DJIY07046F11(NENDO, NENDO, gTCD) 'Y07046
            FD.DJIY07046F12(NENDO, NENDO, gTCD)
            FD.DJIY07046F13(NENDO, NENDO, gTCD)
            FD.DJIY07046(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2190,2300", pFile)

            '-------------------------------
            FD.DJIY0801F11(NENDO, NENDO, gTCD)
            ' Under marker 2190, a step of 10. The Y08 stems return to five F steps, F11 to F15,
            ' all through their own methods, which take only the three common arguments.
            FD.DJIY0801F12(NENDO, NENDO, gTCD)
            FD.DJIY0801F13(NENDO, NENDO, gTCD)
            FD.DJIY0801F14(NENDO, NENDO, gTCD)
            FD.DJIY0801F15(NENDO, NENDO, gTCD)

            FD.DJIY0801(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY08021F11(NENDO, NENDO, gTCD)
            FD.DJIY08021F12(NENDO, NENDO, gTCD)
            FD.DJIY08021F13(NENDO, NENDO, gTCD)
            FD.DJIY08021F14(NENDO, NENDO, gTCD)
            FD.DJIY08021F15(NENDO, NENDO, gTCD)

            ' Y08021 is the only Y08 stem with an FZ pass, using its own FZ11 to FZ15 methods as
            ' Y07011 and Y07021 do. So it makes eleven calls, while each other Y08 stem makes six.
            FD.DJIY08021FZ11(NENDO, NENDO, gTCD)
            FD.DJIY08021FZ12(NENDO, NENDO, gTCD)
            FD.DJIY08021FZ13(NENDO, NENDO, gTCD)
            FD.DJIY08021FZ14(NENDO, NENDO, gTCD)
            FD.DJIY08021FZ15(NENDO, NENDO, gTCD)

            FD.DJIY08021(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY08022F11(NENDO, NENDO, gTCD)
            FD.DJIY08022F12(NENDO, NENDO, gTCD)
            FD.DJIY08022F13(NENDO, NENDO, gTCD)
            FD.DJIY08022F14(NENDO, NENDO, gTCD)
            FD.DJIY08022F15(NENDO, NENDO, gTCD)

            FD.DJIY08022(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2195,2300", pFile)

            FD.DJIY08031F11(NENDO, NENDO, gTCD)
            FD.DJIY08031F12(NENDO, NENDO, gTCD)
            FD.DJIY08031F13(NENDO, NENDO, gTCD)
            FD.DJIY08031F14(NENDO, NENDO, gTCD)
            FD.DJIY08031F15(NENDO, NENDO, gTCD)

            FD.DJIY08031(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY08032F11(NENDO, NENDO, gTCD)
            FD.DJIY08032F12(NENDO, NENDO, gTCD)
            FD.DJIY08032F13(NENDO, NENDO, gTCD)
            FD.DJIY08032F14(NENDO, NENDO, gTCD)
            FD.DJIY08032F15(NENDO, NENDO, gTCD)

            FD.DJIY08032(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY0804F11(NENDO, NENDO, gTCD)
            FD.DJIY0804F12(NENDO, NENDO, gTCD)
            FD.DJIY0804F13(NENDO, NENDO, gTCD)
            FD.DJIY0804F14(NENDO, NENDO, gTCD)
            FD.DJIY0804F15(NENDO, NENDO, gTCD)

            FD.DJIY0804(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2200,2300", pFile)


            ' Under marker 2200 the shape changes. Y06 stems make calls ending in 11 and 12, some
            ' add a Z11 call, and a few are single calls such as DJIY060B01. None has F steps or a
            ' bare call that closes a run of steps.
            FD.DJIY0600111(NENDO, NENDO, gTCD)
            FD.DJIY0600112(NENDO, NENDO, gTCD)
            FD.DJIY06001Z11(NENDO, NENDO, gTCD)

            FD.DJIY0600211(NENDO, NENDO, gTCD)
            FD.DJIY0600212(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY0600311(NENDO, NENDO, gTCD)
            FD.DJIY0600312(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY0600411(NENDO, NENDO, gTCD)
            FD.DJIY0600412(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY0600511(NENDO, NENDO, gTCD)
            FD.DJIY0600512(NENDO, NENDO, gTCD)
            '-------------------------------
            FD.DJIY0600611(NENDO, NENDO, gTCD)
            FD.DJIY0600612(NENDO, NENDO, gTCD)

            '-------------------------------

            FD.DJIY060B01(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2205,2300", pFile)

            FD.DJIY0601111(NENDO, NENDO, gTCD)
            FD.DJIY0601112(NENDO, NENDO, gTCD)
            FD.DJIY06011Z11(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY06011111(NENDO, NENDO, gTCD, "Y060111", 3)
            ' The DJIY06011111 and DJIY06011112 pair is shared by four subgroups, told apart by a
            ' name and a whole number. The number is three times the subgroup's last digit:
            ' "Y060111" gets 3, "Y060112" 6, "Y060113" 9 and "Y060114" 12. Both methods of a pair
            ' get the same number.
            FD.DJIY06011112(NENDO, NENDO, gTCD, "Y060111", 3)

            ' The Z call of each subgroup takes the next number up and the plain name plus "Z":
            ' "Y060111Z" gets 4, and "Y060114Z" gets 13.
            FD.DJIY060111Z11(NENDO, NENDO, gTCD, "Y060111Z", 4)

            '-------------------------------
            FD.DJIY06011111(NENDO, NENDO, gTCD, "Y060112", 6)
            FD.DJIY06011112(NENDO, NENDO, gTCD, "Y060112", 6)

            FD.DJIY060111Z11(NENDO, NENDO, gTCD, "Y060112Z", 7)

            '-------------------------------
            FD.DJIY06011111(NENDO, NENDO, gTCD, "Y060113", 9)
            FD.DJIY06011112(NENDO, NENDO, gTCD, "Y060113", 9)

            FD.DJIY060111Z11(NENDO, NENDO, gTCD, "Y060113Z", 10)

            '-------------------------------
            FD.DJIY06011111(NENDO, NENDO, gTCD, "Y060114", 12)
            FD.DJIY06011112(NENDO, NENDO, gTCD, "Y060114", 12)

            FD.DJIY060111Z11(NENDO, NENDO, gTCD, "Y060114Z", 13)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2210,2300", pFile)

            ' Under marker 2210, Y06012 makes only an 11 and a 12 call, with no Z11, before its
            ' four subgroups.
            FD.DJIY0601211(NENDO, NENDO, gTCD)
            FD.DJIY0601212(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY06012111(NENDO, NENDO, gTCD, "Y060121", 5)
            ' DJIY06012111 and DJIY06012112 take the third number of each run: 5, 8, 11 and 14. So
            ' subgroup index k uses 3k for Y06011, 3k+1 for its Z call and 3k+2 for Y06012. For k
            ' = 4 that is 12, 13 and 14, and each number from 3 to 14 belongs to exactly one name.
            FD.DJIY06012112(NENDO, NENDO, gTCD, "Y060121", 5)

            '-------------------------------
            FD.DJIY06012111(NENDO, NENDO, gTCD, "Y060122", 8)
            FD.DJIY06012112(NENDO, NENDO, gTCD, "Y060122", 8)

            '-------------------------------
            FD.DJIY06012111(NENDO, NENDO, gTCD, "Y060123", 11)
            FD.DJIY06012112(NENDO, NENDO, gTCD, "Y060123", 11)

            '-------------------------------
            FD.DJIY06012111(NENDO, NENDO, gTCD, "Y060124", 14)
            FD.DJIY06012112(NENDO, NENDO, gTCD, "Y060124", 14)

            '------------------------------------------------------------------------------------------
            FD.DJIY0602111(NENDO, NENDO, gTCD)
            ' Y06021 has the 11, 12 and Z11 calls of Y06001 and Y06011 but no numbered subgroups.
            ' Y06022 below, like Y06012, has no Z11 call.
            FD.DJIY0602112(NENDO, NENDO, gTCD)
            FD.DJIY06021Z11(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            FD.DJIY0602211(NENDO, NENDO, gTCD)
            FD.DJIY0602212(NENDO, NENDO, gTCD)
            '------------------------------------------------------------------------------------------
            TaskWrite("M,2215,2300", pFile)

            ' Under marker 2215. Y06031 is the last Y06 stem with a Z11 call. Y06032 has only its
            ' 11 and 12 pair, and the single DJIY060401 ends the Y06 block.
            FD.DJIY0603111(NENDO, NENDO, gTCD)
            FD.DJIY06031Z11(NENDO, NENDO, gTCD)
            FD.DJIY0603112(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            FD.DJIY0603211(NENDO, NENDO, gTCD)
            FD.DJIY0603212(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            FD.DJIY060401(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2220,2300", pFile)

            ' Under marker 2220 the Y09 calls start with Y09001 to Y09006 as a flat list. Like
            ' every call after them, these take only the three common arguments.
            FD.DJIY09001(NENDO, NENDO, gTCD)
            FD.DJIY09002(NENDO, NENDO, gTCD)
            FD.DJIY09003(NENDO, NENDO, gTCD)
            FD.DJIY09004(NENDO, NENDO, gTCD)
            FD.DJIY09005(NENDO, NENDO, gTCD)
            FD.DJIY09006(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY09011(NENDO, NENDO, gTCD)
            ' DJIY090111 and DJIY090112 run right after DJIY09011, and DJIY090121 and DJIY090122
            ' right after DJIY09012. Each follow-up name is its parent's name plus one more digit.
            FD.DJIY090111(NENDO, NENDO, gTCD)
            FD.DJIY090112(NENDO, NENDO, gTCD)

            FD.DJIY09012(NENDO, NENDO, gTCD)
            FD.DJIY090121(NENDO, NENDO, gTCD)
            FD.DJIY090122(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            FD.DJIY09021(NENDO, NENDO, gTCD) 'Y0902
            FD.DJIY09022(NENDO, NENDO, gTCD) 'Y0902

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2225,2300", pFile)

            ' Under marker 2225 come single calls for Y1000, Y1100, Y1120 and Y2100, then Y01002
            ' and Y0102, then the K0404 and K0405 pairs. These are the only K calls in this
            ' routine, and none of them has F steps.
            FD.DJIY1000(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            FD.DJIY1100(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------

            FD.DJIY1120(NENDO, NENDO, gTCD)

            '-------------------------------
            FD.DJIY2100(NENDO, NENDO, gTCD) 'Y2100

            '------------------------------------------------------------------------------------------
            FD.DJIY01002(NENDO, NENDO, gTCD)
            FD.DJIY0102(NENDO, NENDO, gTCD) 'Y0102

            FD.DJIK04042(NENDO, NENDO, gTCD)
            FD.DJIK04040B2(NENDO, NENDO, gTCD)
            '------------------------------------------------------------------------------------------

            FD.DJIK04052(NENDO, NENDO, gTCD)
            FD.DJIK0405B2(NENDO, NENDO, gTCD)
            '------------------------------------------------------------------------------------------
            TaskWrite("M,2230,2300", pFile)

            ' The YB020 calls run last under marker 2230: 001 first, then 021 to 025. The 2235
            ' marker after them is issued only once every FD call has returned.
            FD.DJIYB02001(NENDO, NENDO, gTCD)
            FD.DJIYB02021(NENDO, NENDO, gTCD)
            FD.DJIYB02022(NENDO, NENDO, gTCD)
            FD.DJIYB02023(NENDO, NENDO, gTCD)
            FD.DJIYB02024(NENDO, NENDO, gTCD)
            FD.DJIYB02025(NENDO, NENDO, gTCD)

            '------------------------------------------------------------------------------------------
            TaskWrite("M,2235,2300", pFile)

            ' Reached only when every FD call and every TaskWrite returned without throwing, so
            ' the 2235 marker has always been issued by the time True comes back.
            Return Ret

        Catch ex As Exception
            ' Any exception, from FD or from TaskWrite, becomes a new Exception whose message is
            ' "読込" followed directly by the original message with no separator, so "X" becomes
            ' "読込X". The original stays as InnerException, so its type and stack trace survive. A
            ' caller catching a specific exception type sees only the base Exception here.
            Throw New Exception("読込" + ex.Message, ex)
        End Try

    End Function

End Class
