' Runs a batch of checkup updates and then validates the same categories in one pass. A ClsKousin
' instance applies each selected update, then a ClsCheck instance runs the matching checks, and
' both are opened with the key from pPara(2). Three page-level flag arrays choose the steps:
' either every flag is forced to 1, or the arrays are left as Prs_有無Set fills them, and GyouCD
' carries that choice into every call. One counter numbers the progress messages across both
' phases, and each check sits between HJERRW削2 before it and HJERR作 after it. The update instance
' is closed before the check instance opens, and Finally closes whichever one an exception left
' open. A successful run ends with a comma-separated page-list message; any exception ends it with
' "ng" and a failure message.
Imports System.Data.SqlClient
Partial Public Class JCHECK
    Inherits System.Web.UI.Page
#Region " 4.年間・単発検診処理（一括リセット） "
    ''' <summary>
    ''' Runs every selected update through ClsKousin, then every selected check through ClsCheck,
    ''' against the same key. pPara must hold indices 0 to 3. pPara(0) picks the menu page in the
    ''' final message. pPara(1) equal to "1" selects every category. pPara(2) is the key both
    ''' classes open with. pPara(3) goes to every TaskWrite call. The result is "ok", or "ng" when
    ''' any step throws.
    ''' </summary>
    Private Function Check01(ByVal pPara() As String) As String  ' 1,サーバー行事日付,2,SQL実行フォルダ
        ' Both instances are built here, before the Try, so Finally can always reach them without
        ' a null test. As a result, an exception from either constructor leaves the method
        ' directly instead of producing "ng" and a failure message.
        Dim vClass As New ClsCheck
        ' KClass serves only the update phase and vClass only the validation phase. Inside this
        ' method they share nothing but the key and the three page values copied into each after
        ' its own Open.
        Dim KClass As New ClsKousin
        ' pPara(2) is read before the Try begins, so a pPara with fewer than three elements throws
        ' straight to the caller. The other indices, 0, 1 and 3, are read only after the Try has
        ' begun.
        Dim vKey As String = pPara(2)
        ' Both instances receive the same gBack value before either is opened, and nothing later
        ' in this method assigns it again.
        vClass.gBack = True
        KClass.gBack = True
        ' The calls below are used as statements and their results are never read. Only an
        ' exception reaching the Catch block changes this to "ng".
        Check01 = "ok"
        ' GyouCD is 1 only in all-categories mode and 0 otherwise. Every update and check receives
        ' it, and the J01 steps in both phases branch on it.
        Dim GyouCD As Integer = 0
        Dim I As Integer
        ' Both open flags start False, so an exception raised before KClass.Open, for example
        ' inside Prs_有無Set or the all-mode loop, reaches Finally with nothing to close.
        Dim vOpen1 As Boolean = False
        Dim vOpen2 As Boolean = False
        ' vY never changes, so every progress message carries the same second number and only vi
        ' moves. For example, the third step that runs writes "M,3,490".
        Dim vY As Integer = 490
        ' vi is not reset between the phases. After three updates, the first check reports 4, and
        ' the last message counts all steps of both phases.
        Dim vi As Integer = 0
        Try
            ' Only the exact string "1" turns on all mode. Any other value leaves the flag arrays
            ' to Prs_有無Set and GyouCD at 0.
            If pPara(1) = "1" Then
                ' GyouCD is fixed here for the whole run. No later line assigns it, so the same 0
                ' or 1 reaches every update, every check, both J01 branches and the choice of page
                ' list at the end.
                GyouCD = 1
                ' Indices 1 to 99 cover every flag read below: at most 88 in g有無f1, 91 in g有無f2
                ' and 75 in g有無f3. Each array must reach index 99, or the loop throws and the call
                ' returns "ng". Index 0 is neither set nor read.
                For I = 1 To 99
                    ' With all three arrays at 1, every If block in both phases runs. That gives
                    ' 245 progress messages in the update phase and 241 in the check phase, so the
                    ' last one written in all mode is "M,486,490". Adding a block anywhere raises
                    ' that total by one and shifts the number of every later step.
                    g有無f1(I) = 1
                    g有無f2(I) = 1
                    g有無f3(I) = 1
                Next
            Else
                ' In this branch the flags are whatever Prs_有無Set leaves in the three arrays.
                ' GyouCD stays 0.
                Prs_有無Set(pPara)
            End If

            ' vOpen1 is set only after Open returns. A failure inside Open therefore does not make
            ' Finally call Close on KClass.
            KClass.Open(vKey)
            ' From here until the Close after the last update, an exception leaves vOpen1 True,
            ' and Finally then closes KClass.
            vOpen1 = True
            ' These three values are copied after Open and before the first step. The validation
            ' phase copies the same three values into vClass.
            KClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            ' The three values are read from the page's fields at this moment. The J01 block later
            ' tests the page's own gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which is the same field copied into KClass here.
            KClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            KClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ''基本項目
            If g有無f1(1) = 1 Then
                ' Every step keeps this order: raise vi, write the progress message, then run the
                ' work. A step that throws therefore leaves its own number as the last one
                ' reported.
                vi = vi + 1
                ' Each progress line has three comma-separated fields: "M", the running count and
                ' 490. Because vi starts at 0, whichever step runs first writes "M,1,490",
                ' whatever its category. If TaskWrite itself throws, the step after it does not
                ' run and the Catch takes over.
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' g有無f1(1) drives only this update, and the validation phase has no step for it.
                ' This flag adds one progress message here and none there.
                KClass.J03更(GyouCD)
            End If
            ' A flag index selects the same category in both phases. For example, g有無f1(2) runs
            ' J04更 here and J04CHK below. A category added here needs the same array and index in
            ' the check phase.
            If g有無f1(2) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J04更 writes step 2. In selected mode the number depends on how many
                ' earlier flags are 1; with only g有無f1(2) set it writes "M,1,490", and its check
                ' later writes "M,2,490".
                KClass.J04更(GyouCD)
            End If
            If g有無f1(3) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Every update in this group takes GyouCD as its only argument. The same method is
                ' therefore called with 1 in all mode and with 0 in selected mode, and any
                ' difference between the modes comes from that argument.
                KClass.JNB0更(GyouCD)
            End If
            If g有無f1(4) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Every test compares with exactly 1. A flag that holds 2, or any value other than
                ' 1, skips its step just as 0 does, in both phases.
                KClass.TALRORA11更(GyouCD)
            End If
            ' Steps run in the order of the If blocks, not by index value. Here g有無f1(42) and (43)
            ' run between (4) and (5).
            If g有無f1(42) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' TALRORA12更 and TALRORA13更 sit directly after TALRORA11更. In all mode they write
                ' steps 5 and 6, and TALRORA2更 follows as step 7.
                KClass.TALRORA12更(GyouCD)
            End If
            If g有無f1(43) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.TALRORA13更(GyouCD)
            End If
            If g有無f1(5) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.TALRORA2更(GyouCD)
            End If
            If g有無f1(6) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode JNG0更 is step 8. J05更 and its H variant follow as steps 9 and 10.
                KClass.JNG0更(GyouCD)
            End If
            If g有無f1(7) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Base and H steps come in pairs with the base first: J05 under g有無f1(7) and then
                ' (69), J0501 under (8) and then (70), and J0502 under (9) and then (71).
                KClass.J05更(GyouCD)
            End If
            If g有無f1(69) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' An H step does not depend on its base step. With g有無f1(69) set and g有無f1(7)
                ' clear, only J05H更 runs, and the run gains exactly one progress message.
                KClass.J05H更(GyouCD)
            End If
            If g有無f1(8) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J0501更(GyouCD)
            End If
            If g有無f1(70) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J0501H更(GyouCD)
            End If
            If g有無f1(9) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J0502更 and J0502H更 write steps 13 and 14, just before the J07011 F
                ' step at 15.
                KClass.J0502更(GyouCD)
            End If
            If g有無f1(71) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J0502H更(GyouCD)
            End If
            If g有無f1(10) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Every F step calls 更1 before 更2. The same holds for the FZ steps and for each
                ' pair in the groups below.
                KClass.J07011F更1(GyouCD)
                ' Both halves of an F step share one progress message. If 更1 throws, 更2 does not
                ' run and the Catch ends the whole job, so a half-finished pair always comes with
                ' an "ng" result and a "9," message.
                KClass.J07011F更2(GyouCD)
            End If
            ' This step reads g有無f3, not g有無f1, even though it sits among the basic items. The
            ' check phase tests g有無f3(14) for J07011FZCHK in the same way.
            If g有無f3(14) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07011FZ更1(GyouCD)
                ' In all mode this FZ step writes step 16, and J07011更 after it writes step 17,
                ' the last of the basic items.
                KClass.J07011FZ更2(GyouCD)
            End If
            If g有無f1(14) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07011更(GyouCD)
            End If
            ''血糖
            If g有無f2(19) = 1 Then
                ' Each blood-sugar code has two flags, the F step and then the main step, and the
                ' same code string goes to both. 7111 uses g有無f2(19) and (20), 7112 uses (21) and
                ' (22), 7113 uses (50) and (51), 7114 uses (66) and (67), and 7115 uses (79) and
                ' (80). g有無f3 takes over from 7116: (1) and (2) for 7116, (15) and (16) for 7117,
                ' (17) and (18) for 7118, (19) and (20) for 7119, and (60) and (61) for 711A.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Only 7111 goes through the J070111 update methods; every later code in this
                ' group uses J070112F更1, F更2 and J070112更.
                KClass.J070111F更1(GyouCD, "7111")
                ' F更2 receives the same code string as F更1. Both take GyouCD first and the code
                ' second, the order that every coded update in this phase uses.
                KClass.J070111F更2(GyouCD, "7111")
            End If
            If g有無f2(20) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The main step does not depend on its F step: g有無f2(20) alone runs J070111更
                ' without either F call. In all mode 7111 uses steps 18 and 19.
                KClass.J070111更(GyouCD, "7111")
            End If

            If g有無f2(21) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' From 7112 on the same three methods are reused and only the code string changes,
                ' so anything these methods do differently per code is driven by this argument
                ' alone.
                KClass.J070112F更1(GyouCD, "7112")
                KClass.J070112F更2(GyouCD, "7112")
            End If
            If g有無f2(22) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode 7112 writes steps 20 and 21, and each later code adds two more.
                KClass.J070112更(GyouCD, "7112")
            End If

            If g有無f2(50) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The flag indices jump from (22) to (50) while the code moves from 7112 to 7113.
                ' Execution follows the order of the blocks, so 7113 still runs after 7112
                ' whatever the index values.
                KClass.J070112F更1(GyouCD, "7113")
                KClass.J070112F更2(GyouCD, "7113")
            End If
            If g有無f2(51) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode 7113 writes steps 22 and 23, and 7114 follows with 24 and 25.
                KClass.J070112更(GyouCD, "7113")
            End If

            If g有無f2(66) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070112F更1(GyouCD, "7114")
                KClass.J070112F更2(GyouCD, "7114")
            End If
            If g有無f2(67) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070112更(GyouCD, "7114")
            End If

            If g有無f2(79) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7115 is the last blood-sugar code whose flags sit in g有無f2; in all mode it
                ' writes steps 26 and 27.
                KClass.J070112F更1(GyouCD, "7115")
                KClass.J070112F更2(GyouCD, "7115")
            End If
            If g有無f2(80) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070112更(GyouCD, "7115")
            End If

            If g有無f3(1) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7116 is the first blood-sugar code whose flags come from g有無f3. In all mode it
                ' writes steps 28 and 29.
                KClass.J070112F更1(GyouCD, "7116")
                KClass.J070112F更2(GyouCD, "7116")
            End If
            If g有無f3(2) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070112更(GyouCD, "7116")
            End If

            If g有無f3(15) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The g有無f3 indices for 7117 jump to (15) and (16). The indices between serve
                ' blood general, liver, blood pressure, fundus and tuberculosis below and the
                ' J07011 FZ step above.
                KClass.J070112F更1(GyouCD, "7117")
                KClass.J070112F更2(GyouCD, "7117")
            End If
            If g有無f3(16) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070112更(GyouCD, "7117")
            End If

            If g有無f3(17) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode 7118 writes steps 32 and 33.
                KClass.J070112F更1(GyouCD, "7118")
                KClass.J070112F更2(GyouCD, "7118")
            End If
            If g有無f3(18) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070112更(GyouCD, "7118")
            End If

            If g有無f3(19) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode 7119 writes steps 34 and 35.
                KClass.J070112F更1(GyouCD, "7119")
                KClass.J070112F更2(GyouCD, "7119")
            End If
            If g有無f3(20) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070112更(GyouCD, "7119")
            End If

            If g有無f3(60) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The code strings run 7111 to 7119 and then 711A.
                KClass.J070112F更1(GyouCD, "711A")
                KClass.J070112F更2(GyouCD, "711A")
            End If
            If g有無f3(61) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The main 711A step is step 37 in all mode and closes the blood-sugar group.
                KClass.J070112更(GyouCD, "711A")
            End If
            ''尿一般
            If g有無f2(1) = 1 Then
                ' Urine general uses g有無f2(1) for the F step and g有無f2(2) for the main step, in
                ' both phases.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Urine general passes no code string. Its F pair and main step write steps 38 and
                ' 39 in all mode.
                KClass.J07013F更1(GyouCD)
                KClass.J07013F更2(GyouCD)
            End If
            If g有無f2(2) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07013更(GyouCD)
            End If
            ''尿グルコースBUN
            If g有無f1(63) = 1 Then
                ' J07015 uses g有無f1(63) for F and g有無f1(15) for the main step. J07016 uses
                ' g有無f1(72) and g有無f1(16).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J07015 and J07016 each add an F step and a main step. In all mode they write
                ' steps 40 to 43 in the order J07015F, J07015, J07016F, J07016.
                KClass.J07015F更1(GyouCD)
                KClass.J07015F更2(GyouCD)
            End If
            If g有無f1(15) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07015更(GyouCD)
            End If
            If g有無f1(72) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07016F更1(GyouCD)
                KClass.J07016F更2(GyouCD)
            End If
            If g有無f1(16) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07016更(GyouCD)
            End If
            ''呼吸機能
            If g有無f1(11) = 1 Then
                ' Respiratory function uses g有無f1(11) for F, g有無f2(13) for FZ and g有無f1(44) for
                ' the main step.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Among the groups without a code string, J07011, J07021 and J08021 are the three
                ' with an F, an FZ and a main step. Here they write steps 44 to 46 in all mode.
                KClass.J07021F更1(GyouCD)
                KClass.J07021F更2(GyouCD)
            End If
            If g有無f2(13) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' FZ更1 runs before FZ更2 under one message, the same pairing the F calls use.
                KClass.J07021FZ更1(GyouCD)
                KClass.J07021FZ更2(GyouCD)
            End If
            If g有無f1(44) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07021更(GyouCD)
            End If
            ''血液一般
            If g有無f2(23) = 1 Then
                ' Each blood-general code has three flags: the F step with the code, the FZ step
                ' with the code plus "Z", and the main step with both strings. 7211 uses g有無f2(23)
                ' to (25), 7212 uses (26) to (28), 7213 uses (52) to (54), 7214 uses (68) to (70),
                ' and 7215 uses (81) to (83). From 7216 the flags are in g有無f3: (3) to (5) for
                ' 7216, (21) to (23) for 7217, (24) to (26) for 7218, (27) to (29) for 7219, and
                ' (62) to (64) for 721A.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Blood general spans steps 47 to 76 in all mode: three steps for each of ten
                ' codes.
                KClass.J070211F更1(GyouCD, "7211")
                KClass.J070211F更2(GyouCD, "7211")
            End If
            If g有無f2(24) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The Z string is always the base code with "Z" appended, such as "7211Z" for
                ' "7211". The main step at the third flag receives both strings in that order.
                KClass.J070211FZ更1(GyouCD, "7211Z")
                ' Both FZ calls receive only the Z string; neither of them receives the plain
                ' code.
                KClass.J070211FZ更2(GyouCD, "7211Z")
            End If
            If g有無f2(25) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The argument order is GyouCD, base code, Z code, the same order J070211CHK
                ' receives in the check phase. In all mode this is step 49.
                KClass.J070211更(GyouCD, "7211", "7211Z")
            End If

            If g有無f2(26) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7212 repeats the 7211 pattern under g有無f2(26) to (28) and writes steps 50 to 52
                ' in all mode.
                KClass.J070211F更1(GyouCD, "7212")
                KClass.J070211F更2(GyouCD, "7212")
            End If
            If g有無f2(27) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211FZ更1(GyouCD, "7212Z")
                KClass.J070211FZ更2(GyouCD, "7212Z")
            End If
            If g有無f2(28) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "7212", "7212Z")
            End If

            If g有無f2(52) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7213 jumps to g有無f2(52) to (54). In all mode it writes steps 53 to 55.
                KClass.J070211F更1(GyouCD, "7213")
                KClass.J070211F更2(GyouCD, "7213")
            End If
            If g有無f2(53) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211FZ更1(GyouCD, "7213Z")
                KClass.J070211FZ更2(GyouCD, "7213Z")
            End If
            If g有無f2(54) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "7213", "7213Z")
            End If

            If g有無f2(68) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode 7214 writes steps 56 to 58.
                KClass.J070211F更1(GyouCD, "7214")
                KClass.J070211F更2(GyouCD, "7214")
            End If
            If g有無f2(69) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211FZ更1(GyouCD, "7214Z")
                KClass.J070211FZ更2(GyouCD, "7214Z")
            End If
            If g有無f2(70) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "7214", "7214Z")
            End If

            If g有無f2(81) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7215 is the last blood-general code read from g有無f2 and writes steps 59 to 61 in
                ' all mode.
                KClass.J070211F更1(GyouCD, "7215")
                KClass.J070211F更2(GyouCD, "7215")
            End If
            If g有無f2(82) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211FZ更1(GyouCD, "7215Z")
                KClass.J070211FZ更2(GyouCD, "7215Z")
            End If
            If g有無f2(83) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "7215", "7215Z")
            End If

            If g有無f3(3) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7216 is the first blood-general code read from g有無f3 and writes steps 62 to 64
                ' in all mode.
                KClass.J070211F更1(GyouCD, "7216")
                KClass.J070211F更2(GyouCD, "7216")
            End If
            If g有無f3(4) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211FZ更1(GyouCD, "7216Z")
                KClass.J070211FZ更2(GyouCD, "7216Z")
            End If
            If g有無f3(5) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "7216", "7216Z")
            End If

            If g有無f3(21) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode 7217 writes steps 65 to 67.
                KClass.J070211F更1(GyouCD, "7217")
                KClass.J070211F更2(GyouCD, "7217")
            End If
            If g有無f3(22) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211FZ更1(GyouCD, "7217Z")
                KClass.J070211FZ更2(GyouCD, "7217Z")
            End If
            If g有無f3(23) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "7217", "7217Z")
            End If

            If g有無f3(24) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode 7218 writes steps 68 to 70.
                KClass.J070211F更1(GyouCD, "7218")
                KClass.J070211F更2(GyouCD, "7218")
            End If
            If g有無f3(25) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211FZ更1(GyouCD, "7218Z")
                KClass.J070211FZ更2(GyouCD, "7218Z")
            End If
            If g有無f3(26) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "7218", "7218Z")
            End If

            If g有無f3(27) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode 7219 writes steps 71 to 73.
                KClass.J070211F更1(GyouCD, "7219")
                KClass.J070211F更2(GyouCD, "7219")
            End If
            If g有無f3(28) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211FZ更1(GyouCD, "7219Z")
                KClass.J070211FZ更2(GyouCD, "7219Z")
            End If
            If g有無f3(29) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "7219", "7219Z")
            End If

            If g有無f3(62) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211F更1(GyouCD, "721A")
                KClass.J070211F更2(GyouCD, "721A")
            End If
            If g有無f3(63) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The Z rule holds for the lettered code as well, which gives "721AZ". In all mode
                ' 721A writes steps 74 to 76.
                KClass.J070211FZ更1(GyouCD, "721AZ")
                KClass.J070211FZ更2(GyouCD, "721AZ")
            End If
            If g有無f3(64) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070211更(GyouCD, "721A", "721AZ")
            End If
            ''血液生化学検査
            If g有無f1(57) = 1 Then
                ' Blood chemistry uses g有無f1(57) for the F step and g有無f1(58) for the main step.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Blood chemistry passes no code string. It writes steps 77 and 78 in all mode.
                KClass.J07022F更1(GyouCD)
                KClass.J07022F更2(GyouCD)
            End If
            If g有無f1(58) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07022更(GyouCD)
            End If
            ''肝機能
            If g有無f2(29) = 1 Then
                ' Liver function pairs the F step and the main step per code. 7221 uses g有無f2(29)
                ' and (30), 7222 uses (31) and (32), 7223 uses (55) and (56), 7224 uses (71) and
                ' (72), and 7225 uses (84) and (85). The rest use g有無f3: (6) and (7) for 7226,
                ' (30) and (31) for 7227, (32) and (33) for 7228, (34) and (35) for 7229, and (65)
                ' and (66) for 722A.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Liver function spans steps 79 to 98 in all mode: two steps for each of ten
                ' codes.
                KClass.J070221F更1(GyouCD, "7221")
                KClass.J070221F更2(GyouCD, "7221")
            End If
            If g有無f2(30) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J070221更 takes only GyouCD and the code. Unlike blood general, this group passes
                ' no Z string and has no FZ step.
                KClass.J070221更(GyouCD, "7221")
            End If

            If g有無f2(31) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221F更1(GyouCD, "7222")
                KClass.J070221F更2(GyouCD, "7222")
            End If
            If g有無f2(32) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221更(GyouCD, "7222")
            End If

            If g有無f2(55) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7223 jumps to g有無f2(55) and (56). In all mode it writes steps 83 and 84.
                KClass.J070221F更1(GyouCD, "7223")
                KClass.J070221F更2(GyouCD, "7223")
            End If
            If g有無f2(56) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221更(GyouCD, "7223")
            End If
            If g有無f2(71) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221F更1(GyouCD, "7224")
                KClass.J070221F更2(GyouCD, "7224")
            End If
            If g有無f2(72) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221更(GyouCD, "7224")
            End If

            If g有無f2(84) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221F更1(GyouCD, "7225")
                ' 7225 writes steps 87 and 88 in all mode and is the last liver code read from
                ' g有無f2.
                KClass.J070221F更2(GyouCD, "7225")
            End If
            If g有無f2(85) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221更(GyouCD, "7225")
            End If

            If g有無f3(6) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7226 is the first liver code read from g有無f3 and writes steps 89 and 90 in all
                ' mode.
                KClass.J070221F更1(GyouCD, "7226")
                KClass.J070221F更2(GyouCD, "7226")
            End If
            If g有無f3(7) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221更(GyouCD, "7226")
            End If

            If g有無f3(30) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221F更1(GyouCD, "7227")
                KClass.J070221F更2(GyouCD, "7227")
            End If
            If g有無f3(31) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221更(GyouCD, "7227")
            End If

            If g有無f3(32) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221F更1(GyouCD, "7228")
                KClass.J070221F更2(GyouCD, "7228")
            End If
            If g有無f3(33) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221更(GyouCD, "7228")
            End If
            If g有無f3(34) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221F更1(GyouCD, "7229")
                KClass.J070221F更2(GyouCD, "7229")
            End If
            If g有無f3(35) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221更(GyouCD, "7229")
            End If

            If g有無f3(65) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070221F更1(GyouCD, "722A")
                KClass.J070221F更2(GyouCD, "722A")
            End If
            If g有無f3(66) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode the 722A main step is step 98, which ends the liver group.
                KClass.J070221更(GyouCD, "722A")
            End If
            ''脂質検査
            If g有無f2(3) = 1 Then
                ' Lipids use g有無f2(3) for F and g有無f2(4) for the main step.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Lipids pass no code string and write steps 99 and 100 in all mode.
                KClass.J07023F更1(GyouCD)
                KClass.J07023F更2(GyouCD)
            End If
            If g有無f2(4) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07023更(GyouCD)
            End If
            ''血清蛋白
            If g有無f2(5) = 1 Then
                ' Serum protein uses g有無f2(5) and (6). J07025 below uses g有無f1(64) and (45), and
                ' J07026 uses g有無f1(73) and (46).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Serum protein and the two pairs after it write steps 101 to 106 in all mode, in
                ' the order J07024, J07025, J07026.
                KClass.J07024F更1(GyouCD)
                KClass.J07024F更2(GyouCD)
            End If
            If g有無f2(6) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07024更(GyouCD)
            End If
            If g有無f1(64) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J07025 and J07026 read g有無f1 while J07024 above reads g有無f2. The mixed arrays do
                ' not change the order of the blocks.
                KClass.J07025F更1(GyouCD)
                KClass.J07025F更2(GyouCD)
            End If
            If g有無f1(45) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07025更(GyouCD)
            End If
            If g有無f1(73) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07026F更1(GyouCD)
                KClass.J07026F更2(GyouCD)
            End If
            If g有無f1(46) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07026更(GyouCD)
            End If
            ''胸部Ｘ線
            If g有無f1(12) = 1 Then
                ' Chest X-ray uses g有無f1(12) for F and g有無f1(47) for the main step.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Chest X-ray writes steps 107 and 108 in all mode.
                KClass.J07031F更1(GyouCD)
                KClass.J07031F更2(GyouCD)
            End If
            If g有無f1(47) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07031更(GyouCD)
            End If
            ''血圧
            If g有無f2(33) = 1 Then
                ' Blood pressure pairs the F step and the main step per code. 7311 uses g有無f2(33)
                ' and (34), 7312 uses (35) and (36), 7313 uses (57) and (58), 7314 uses (73) and
                ' (74), and 7315 uses (86) and (87). The rest use g有無f3: (8) and (9) for 7316,
                ' (36) and (37) for 7317, (38) and (39) for 7318, (40) and (41) for 7319, and (67)
                ' and (68) for 731A.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Blood pressure spans steps 109 to 128 in all mode: ten codes with two steps
                ' each.
                KClass.J070311F更1(GyouCD, "7311")
                KClass.J070311F更2(GyouCD, "7311")
            End If
            If g有無f2(34) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7311")
            End If

            If g有無f2(35) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311F更1(GyouCD, "7312")
                KClass.J070311F更2(GyouCD, "7312")
            End If
            If g有無f2(36) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7312")
            End If

            If g有無f2(57) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7313 jumps to g有無f2(57) and (58). In all mode it writes steps 113 and 114.
                KClass.J070311F更1(GyouCD, "7313")
                KClass.J070311F更2(GyouCD, "7313")
            End If
            If g有無f2(58) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7313")
            End If

            If g有無f2(73) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311F更1(GyouCD, "7314")
                KClass.J070311F更2(GyouCD, "7314")
            End If
            If g有無f2(74) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7314")
            End If

            If g有無f2(86) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311F更1(GyouCD, "7315")
                KClass.J070311F更2(GyouCD, "7315")
            End If
            If g有無f2(87) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7315")
            End If

            If g有無f3(8) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7316 is the first blood-pressure code read from g有無f3 and writes steps 119 and
                ' 120 in all mode.
                KClass.J070311F更1(GyouCD, "7316")
                KClass.J070311F更2(GyouCD, "7316")
            End If
            If g有無f3(9) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7316")
            End If

            If g有無f3(36) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311F更1(GyouCD, "7317")
                KClass.J070311F更2(GyouCD, "7317")
            End If
            If g有無f3(37) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7317")
            End If

            If g有無f3(38) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311F更1(GyouCD, "7318")
                KClass.J070311F更2(GyouCD, "7318")
            End If
            If g有無f3(39) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7318")
            End If

            If g有無f3(40) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311F更1(GyouCD, "7319")
                KClass.J070311F更2(GyouCD, "7319")
            End If
            If g有無f3(41) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311更(GyouCD, "7319")
            End If

            If g有無f3(67) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070311F更1(GyouCD, "731A")
                KClass.J070311F更2(GyouCD, "731A")
            End If
            If g有無f3(68) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The 731A main step is step 128 in all mode and ends the blood-pressure group.
                KClass.J070311更(GyouCD, "731A")
            End If
            ''心臓超音波
            If g有無f1(22) = 1 Then
                ' Cardiac ultrasound uses g有無f1(22) for F and g有無f1(23) for the main step.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Cardiac ultrasound writes steps 129 and 130 in all mode.
                KClass.J07032F更1(GyouCD)
                KClass.J07032F更2(GyouCD)
            End If
            If g有無f1(23) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07032更(GyouCD)
            End If
            ''眼底目撮
            If g有無f2(37) = 1 Then
                ' Fundus pairs the F step and the main step per code. 7321 uses g有無f2(37) and
                ' (38), 7322 uses (39) and (40), 7323 uses (59) and (60), 7324 uses (75) and (76),
                ' and 7325 uses (88) and (89). The rest use g有無f3: (10) and (11) for 7326, (42)
                ' and (43) for 7327, (44) and (45) for 7328, (46) and (47) for 7329, and (69) and
                ' (70) for 732A.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Fundus spans steps 131 to 150 in all mode. It is laid out exactly like the
                ' blood-pressure group, with the codes 7321 to 732A.
                KClass.J070321F更1(GyouCD, "7321")
                KClass.J070321F更2(GyouCD, "7321")
            End If
            If g有無f2(38) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7321")
            End If

            If g有無f2(39) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321F更1(GyouCD, "7322")
                KClass.J070321F更2(GyouCD, "7322")
            End If
            If g有無f2(40) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7322")
            End If

            If g有無f2(59) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321F更1(GyouCD, "7323")
                KClass.J070321F更2(GyouCD, "7323")
            End If
            If g有無f2(60) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7323")
            End If

            If g有無f2(75) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321F更1(GyouCD, "7324")
                KClass.J070321F更2(GyouCD, "7324")
            End If
            If g有無f2(76) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7324")
            End If

            If g有無f2(88) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321F更1(GyouCD, "7325")
                KClass.J070321F更2(GyouCD, "7325")
            End If
            If g有無f2(89) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7325")
            End If

            If g有無f3(10) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7326 is the first fundus code read from g有無f3 and writes steps 141 and 142 in
                ' all mode.
                KClass.J070321F更1(GyouCD, "7326")
                KClass.J070321F更2(GyouCD, "7326")
            End If
            If g有無f3(11) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7326")
            End If

            If g有無f3(42) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321F更1(GyouCD, "7327")
                KClass.J070321F更2(GyouCD, "7327")
            End If
            If g有無f3(43) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7327")
            End If

            If g有無f3(44) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321F更1(GyouCD, "7328")
                KClass.J070321F更2(GyouCD, "7328")
            End If
            If g有無f3(45) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7328")
            End If

            If g有無f3(46) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321F更1(GyouCD, "7329")
                KClass.J070321F更2(GyouCD, "7329")
            End If
            If g有無f3(47) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321更(GyouCD, "7329")
            End If

            If g有無f3(69) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070321F更1(GyouCD, "732A")
                KClass.J070321F更2(GyouCD, "732A")
            End If
            If g有無f3(70) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode the 732A main step is step 150, which ends the fundus group.
                KClass.J070321更(GyouCD, "732A")
            End If
            ''頸部超音波
            If g有無f2(7) = 1 Then
                ' Neck ultrasound uses g有無f2(7) and (8).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Neck ultrasound writes steps 151 and 152 in all mode.
                KClass.J07033F更1(GyouCD)
                KClass.J07033F更2(GyouCD)
            End If
            If g有無f2(8) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07033更(GyouCD)
            End If
            ''神経学的検査
            If g有無f2(9) = 1 Then
                ' Neurological tests use g有無f2(9) and (10).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Neurological tests write steps 153 and 154 in all mode.
                KClass.J07034F更1(GyouCD)
                KClass.J07034F更2(GyouCD)
            End If
            If g有無f2(10) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07034更(GyouCD)
            End If
            ''痴呆スクリーニング
            If g有無f1(65) = 1 Then
                ' J07035 uses g有無f1(65) for F and g有無f1(48) for the main step. J07036 uses
                ' g有無f1(74) and (49).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Dementia screening writes steps 155 to 158 in all mode, in the order J07035F,
                ' J07035, J07036F, J07036.
                KClass.J07035F更1(GyouCD)
                KClass.J07035F更2(GyouCD)
            End If
            If g有無f1(48) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07035更(GyouCD)
            End If
            If g有無f1(74) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07036F更1(GyouCD)
                KClass.J07036F更2(GyouCD)
            End If
            If g有無f1(49) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07036更(GyouCD)
            End If
            ''心電図
            If g有無f1(13) = 1 Then
                ' ECG uses g有無f1(13) for F and g有無f1(50) for the main step.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' ECG writes steps 159 and 160 in all mode.
                KClass.J07041F更1(GyouCD)
                KClass.J07041F更2(GyouCD)
            End If
            If g有無f1(50) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07041更(GyouCD)
            End If
            ''結核検診
            If g有無f2(41) = 1 Then
                ' Tuberculosis pairs the F step and the main step per code. 7411 uses g有無f2(41)
                ' and (42), 7412 uses (43) and (44), 7413 uses (61) and (62), 7414 uses (77) and
                ' (78), and 7415 uses (90) and (91). The rest use g有無f3: (12) and (13) for 7416,
                ' (48) and (49) for 7417, (50) and (51) for 7418, (52) and (53) for 7419, and (71)
                ' and (72) for 741A.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Tuberculosis spans steps 161 to 180 in all mode, with the same ten-code layout
                ' as blood pressure and fundus.
                KClass.J070411F更1(GyouCD, "7411")
                KClass.J070411F更2(GyouCD, "7411")
            End If
            If g有無f2(42) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7411")
            End If

            If g有無f2(43) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411F更1(GyouCD, "7412")
                KClass.J070411F更2(GyouCD, "7412")
            End If
            If g有無f2(44) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7412")
            End If

            If g有無f2(61) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411F更1(GyouCD, "7413")
                KClass.J070411F更2(GyouCD, "7413")
            End If
            If g有無f2(62) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7413")
            End If

            If g有無f2(77) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411F更1(GyouCD, "7414")
                KClass.J070411F更2(GyouCD, "7414")
            End If
            If g有無f2(78) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7414")
            End If

            If g有無f2(90) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411F更1(GyouCD, "7415")
                KClass.J070411F更2(GyouCD, "7415")
            End If
            If g有無f2(91) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7415")
            End If

            If g有無f3(12) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' 7416 is the first tuberculosis code read from g有無f3 and writes steps 171 and 172
                ' in all mode.
                KClass.J070411F更1(GyouCD, "7416")
                KClass.J070411F更2(GyouCD, "7416")
            End If
            If g有無f3(13) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7416")
            End If

            If g有無f3(48) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411F更1(GyouCD, "7417")
                KClass.J070411F更2(GyouCD, "7417")
            End If
            If g有無f3(49) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7417")
            End If

            If g有無f3(50) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411F更1(GyouCD, "7418")
                KClass.J070411F更2(GyouCD, "7418")
            End If
            If g有無f3(51) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7418")
            End If

            If g有無f3(52) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411F更1(GyouCD, "7419")
                KClass.J070411F更2(GyouCD, "7419")
            End If
            If g有無f3(53) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411更(GyouCD, "7419")
            End If

            If g有無f3(71) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J070411F更1(GyouCD, "741A")
                KClass.J070411F更2(GyouCD, "741A")
            End If
            If g有無f3(72) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The 741A main step is step 180 in all mode.
                KClass.J070411更(GyouCD, "741A")
            End If
            ''頭部ＣＴ
            If g有無f2(11) = 1 Then
                ' Head CT uses g有無f2(11) and (12).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Head CT writes steps 181 and 182 in all mode.
                KClass.J07043F更1(GyouCD)
                KClass.J07043F更2(GyouCD)
            End If
            If g有無f2(12) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07043更(GyouCD)
            End If
            ''腹部エコー
            If g有無f1(66) = 1 Then
                ' Abdominal ultrasound uses g有無f1(66) for F and g有無f1(51) for the main step. The
                ' breast block below uses g有無f1(75) and (52).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Abdominal ultrasound writes steps 183 and 184 in all mode, and the breast block
                ' after it writes 185 and 186.
                KClass.J07045F更1(GyouCD)
                KClass.J07045F更2(GyouCD)
            End If
            If g有無f1(51) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07045更(GyouCD)
            End If
            ''乳房検診
            If g有無f1(75) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07046F更1(GyouCD)
                KClass.J07046F更2(GyouCD)
            End If
            If g有無f1(52) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J07046更(GyouCD)
            End If
            ''骨密度
            If g有無f1(17) = 1 Then
                ' Each bone-density method has its own flags. J0801 uses g有無f1(17) and (21).
                ' J08022 uses (60) and (61). J08031 uses (19) and (56). J08032 uses (54) and (55).
                ' J0804 uses (20) and (59).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Bone density spans steps 187 to 199 in all mode. Each method has two steps
                ' except J08021, which has three.
                KClass.J0801F更1(GyouCD)
                KClass.J0801F更2(GyouCD)
            End If
            If g有無f1(21) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J0801更(GyouCD)
            End If

            If g有無f1(18) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J08021's F, FZ and main steps write 189, 190 and 191.
                KClass.J08021F更1(GyouCD)
                KClass.J08021F更2(GyouCD)
            End If
            ' J08021 is the only bone-density method with an FZ step, and its flag is in g有無f2.
            ' Its F step uses g有無f1(18) and its main step uses g有無f1(53).
            If g有無f2(14) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J08021FZ更1(GyouCD)
                KClass.J08021FZ更2(GyouCD)
            End If
            If g有無f1(53) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J08021更(GyouCD)
            End If

            If g有無f1(60) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J08022 writes steps 192 and 193 in all mode, and J08031 follows with 194 and
                ' 195.
                KClass.J08022F更1(GyouCD)
                KClass.J08022F更2(GyouCD)
            End If
            If g有無f1(61) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J08022更(GyouCD)
            End If

            If g有無f1(19) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J08031F更1(GyouCD)
                KClass.J08031F更2(GyouCD)
            End If
            If g有無f1(56) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J08031更(GyouCD)
            End If

            If g有無f1(54) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J08032 writes steps 196 and 197, and J0804 ends the group with 198
                ' and 199.
                KClass.J08032F更1(GyouCD)
                KClass.J08032F更2(GyouCD)
            End If
            If g有無f1(55) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J08032更(GyouCD)
            End If

            If g有無f1(20) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J0804F更1(GyouCD)
                KClass.J0804F更2(GyouCD)
            End If
            If g有無f1(59) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J0804更(GyouCD)
            End If

            ''支局員診察
            If g有無f1(24) = 1 Then
                ' The J06001 calls run in a fixed sequence. CL1 and CL2 come first. In each
                ' numbered group the first call (11, 21, 31 or 41) comes before ST(), and the 2
                ' and 3 calls come after it. 51 and 52 close the sequence. The Z calls sit between
                ' the groups as written. Every other multi-call block below follows the same
                ' sequence.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The whole J06001 sequence, 29 calls including four ST() calls, shares one
                ' progress message, step 200 in all mode. A throw anywhere inside it skips the
                ' rest of the sequence and every later step in both phases.
                KClass.J06001更CL1(GyouCD)
                KClass.J06001更CL2(GyouCD)

                KClass.J06001更11(GyouCD)
                ' In groups 1 and 2 the Z call for the group's first number sits between that call
                ' and ST(). Groups 3 and 4 have no Z calls at all.
                KClass.J06001Z更11(GyouCD)
                ' ST() takes no GyouCD. It runs once per group, between that group's first call
                ' and the rest, and also after Z更11 in this group.
                KClass.J06001更ST()
                KClass.J06001更12(GyouCD)
                KClass.J06001更13(GyouCD)

                ' Z更CL1 comes after the whole 1x group, not with CL1 and CL2 at the start.
                KClass.J06001Z更CL1(GyouCD)
                KClass.J06001Z更12(GyouCD)
                KClass.J06001Z更13(GyouCD)
                ' J06001Z更51 runs here after the first set of Z calls and again after the second
                ' set. g有無f2(15) below can run it a third time.
                KClass.J06001Z更51(GyouCD)

                KClass.J06001更21(GyouCD)
                KClass.J06001Z更21(GyouCD)
                KClass.J06001更ST()
                KClass.J06001更22(GyouCD)
                KClass.J06001更23(GyouCD)

                KClass.J06001Z更22(GyouCD)
                KClass.J06001Z更23(GyouCD)
                KClass.J06001Z更51(GyouCD)

                KClass.J06001更31(GyouCD)
                KClass.J06001更ST()
                KClass.J06001更32(GyouCD)
                KClass.J06001更33(GyouCD)

                KClass.J06001更41(GyouCD)
                KClass.J06001更ST()
                KClass.J06001更42(GyouCD)
                KClass.J06001更43(GyouCD)

                ' 51 and 52 run once, after all four numbered groups, and end the block.
                KClass.J06001更51(GyouCD)
                KClass.J06001更52(GyouCD)
            End If
            ' g有無f2(15) alone runs only J06001Z更51. The check phase pairs the same flag with
            ' J06001ZCHK.
            If g有無f2(15) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode this single call is step 201, directly after the J06001 block.
                KClass.J06001Z更51(GyouCD)
            End If
            ' J06002 has no 1x or 4x group. Its sequence runs CL, 21, 31, then 51 and 52. J06004,
            ' J06012, J06022 and J06032 use the same shorter shape.
            If g有無f1(76) = 1 Then '精神保健
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06002 makes 12 calls, two of them ST(), under one message. In all mode it is
                ' step 202.
                KClass.J06002更CL1(GyouCD)
                KClass.J06002更CL2(GyouCD)

                KClass.J06002更21(GyouCD)
                KClass.J06002更ST()
                KClass.J06002更22(GyouCD)
                KClass.J06002更23(GyouCD)

                KClass.J06002更31(GyouCD)
                KClass.J06002更ST()
                KClass.J06002更32(GyouCD)
                KClass.J06002更33(GyouCD)

                KClass.J06002更51(GyouCD)
                KClass.J06002更52(GyouCD)
            End If

            ' J06003 has all four groups and no Z calls. J06005 and J06006 use the same shape.
            If g有無f1(85) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06003 makes 20 calls under one message, with one ST() in each of the four
                ' groups. In all mode it is step 203.
                KClass.J06003更CL1(GyouCD)
                KClass.J06003更CL2(GyouCD)
                KClass.J06003更11(GyouCD)
                KClass.J06003更ST()
                KClass.J06003更12(GyouCD)
                KClass.J06003更13(GyouCD)
                KClass.J06003更21(GyouCD)
                KClass.J06003更ST()
                KClass.J06003更22(GyouCD)
                KClass.J06003更23(GyouCD)

                KClass.J06003更31(GyouCD)
                KClass.J06003更ST()
                KClass.J06003更32(GyouCD)
                KClass.J06003更33(GyouCD)
                KClass.J06003更41(GyouCD)
                KClass.J06003更ST()
                KClass.J06003更42(GyouCD)
                KClass.J06003更43(GyouCD)
                KClass.J06003更51(GyouCD)
                KClass.J06003更52(GyouCD)
            End If
            If g有無f1(86) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06004 repeats the 12-call J06002 shape. In all mode it is step 204.
                KClass.J06004更CL1(GyouCD)
                KClass.J06004更CL2(GyouCD)

                KClass.J06004更21(GyouCD)
                KClass.J06004更ST()
                KClass.J06004更22(GyouCD)
                KClass.J06004更23(GyouCD)

                KClass.J06004更31(GyouCD)
                KClass.J06004更ST()
                KClass.J06004更32(GyouCD)
                KClass.J06004更33(GyouCD)
                KClass.J06004更51(GyouCD)
                KClass.J06004更52(GyouCD)
            End If
            If g有無f1(67) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06005 repeats the 20-call J06003 shape. In all mode it is step 205, and J06006
                ' follows as 206.
                KClass.J06005更CL1(GyouCD)
                KClass.J06005更CL2(GyouCD)
                KClass.J06005更11(GyouCD)
                KClass.J06005更ST()
                KClass.J06005更12(GyouCD)
                KClass.J06005更13(GyouCD)
                KClass.J06005更21(GyouCD)
                KClass.J06005更ST()
                KClass.J06005更22(GyouCD)
                KClass.J06005更23(GyouCD)

                KClass.J06005更31(GyouCD)
                KClass.J06005更ST()
                KClass.J06005更32(GyouCD)
                KClass.J06005更33(GyouCD)
                KClass.J06005更41(GyouCD)
                KClass.J06005更ST()
                KClass.J06005更42(GyouCD)
                KClass.J06005更43(GyouCD)
                KClass.J06005更51(GyouCD)
                KClass.J06005更52(GyouCD)
            End If
            If g有無f1(77) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J06006更CL1(GyouCD)
                KClass.J06006更CL2(GyouCD)
                KClass.J06006更11(GyouCD)
                KClass.J06006更ST()
                KClass.J06006更12(GyouCD)
                KClass.J06006更13(GyouCD)
                KClass.J06006更21(GyouCD)
                KClass.J06006更ST()
                KClass.J06006更22(GyouCD)
                KClass.J06006更23(GyouCD)

                KClass.J06006更31(GyouCD)
                KClass.J06006更ST()
                KClass.J06006更32(GyouCD)
                KClass.J06006更33(GyouCD)
                KClass.J06006更41(GyouCD)
                KClass.J06006更ST()
                KClass.J06006更42(GyouCD)
                KClass.J06006更43(GyouCD)
                KClass.J06006更51(GyouCD)
                KClass.J06006更52(GyouCD)
            End If

            ' This flag runs a single call with no CL or ST steps. The check phase pairs it with
            ' J0600BCHK.
            If g有無f1(41) = 1 Then '隔年歯科
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J0600B更 is step 207.
                KClass.J0600B更(GyouCD)
            End If
            ' J06011 adds Z calls after groups 1 and 2. After the 2x group the Z order is CL1, 22,
            ' 23, 51, then 24 and 25, so 51 runs before 24 and 25. J060111, J060112, J060113,
            ' J060114 and J06021 repeat this shape.
            If g有無f1(25) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06011 makes 27 calls, four of them ST(), under one message. In all mode it is
                ' step 208.
                KClass.J06011更CL1(GyouCD)
                KClass.J06011更CL2(GyouCD)
                KClass.J06011更11(GyouCD)
                '歯面用
                KClass.J06011更ST()

                KClass.J06011更12(GyouCD)
                KClass.J06011更13(GyouCD)

                KClass.J06011更21(GyouCD)
                ' Z更21 follows 更21 directly and comes before the second ST(), the same placement
                ' J06001 uses for its Z更21.
                KClass.J06011Z更21(GyouCD) '2012
                KClass.J06011更ST()
                KClass.J06011更22(GyouCD)
                '咀嚼
                KClass.J06011更23(GyouCD)

                ' Z更CL1 runs only after the main 21 to 23 calls, not with CL1 and CL2 at the top.
                KClass.J06011Z更CL1(GyouCD)
                KClass.J06011Z更22(GyouCD)
                KClass.J06011Z更23(GyouCD)
                KClass.J06011Z更51(GyouCD)
                KClass.J06011Z更24(GyouCD)
                KClass.J06011Z更25(GyouCD)

                ' Groups 3 and 4 carry no Z calls here, as in J06001.
                KClass.J06011更31(GyouCD)
                KClass.J06011更ST()
                KClass.J06011更32(GyouCD)
                KClass.J06011更33(GyouCD)

                KClass.J06011更41(GyouCD)
                KClass.J06011更ST()
                KClass.J06011更42(GyouCD)
                KClass.J06011更43(GyouCD)

                KClass.J06011更51(GyouCD)
                KClass.J06011更52(GyouCD)
            End If
            ' Same sequence as J06011, under g有無f2(45). J060112 uses g有無f2(63), J060113 uses
            ' g有無f3(54), and J060114 uses g有無f3(73).
            If g有無f2(45) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J060111 repeats the J06011 sequence call for call. In all mode it is step 209.
                KClass.J060111更CL1(GyouCD)
                KClass.J060111更CL2(GyouCD)
                KClass.J060111更11(GyouCD)
                KClass.J060111更ST()
                KClass.J060111更12(GyouCD)
                KClass.J060111更13(GyouCD)
                KClass.J060111更21(GyouCD) '2012
                KClass.J060111Z更21(GyouCD) '2012
                KClass.J060111更ST()
                KClass.J060111更22(GyouCD)
                KClass.J060111更23(GyouCD)

                KClass.J060111Z更CL1(GyouCD)
                KClass.J060111Z更22(GyouCD)
                KClass.J060111Z更23(GyouCD)
                KClass.J060111Z更51(GyouCD)
                KClass.J060111Z更24(GyouCD)
                KClass.J060111Z更25(GyouCD)

                KClass.J060111更31(GyouCD)
                KClass.J060111更ST()
                KClass.J060111更32(GyouCD)
                KClass.J060111更33(GyouCD)

                KClass.J060111更41(GyouCD)
                KClass.J060111更ST()
                KClass.J060111更42(GyouCD)
                KClass.J060111更43(GyouCD)
                KClass.J060111更51(GyouCD)
                KClass.J060111更52(GyouCD)
            End If
            If g有無f2(63) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J060112 keeps the same 27-call sequence. In all mode it is step 210.
                KClass.J060112更CL1(GyouCD)
                KClass.J060112更CL2(GyouCD) 'Z無
                KClass.J060112更11(GyouCD)
                KClass.J060112更ST()
                KClass.J060112更12(GyouCD)
                KClass.J060112更13(GyouCD)
                KClass.J060112更21(GyouCD) '2012
                KClass.J060112Z更21(GyouCD) '2012
                KClass.J060112更ST()
                KClass.J060112更22(GyouCD)
                KClass.J060112更23(GyouCD)

                KClass.J060112Z更CL1(GyouCD)
                KClass.J060112Z更22(GyouCD)
                KClass.J060112Z更23(GyouCD)
                KClass.J060112Z更51(GyouCD)
                KClass.J060112Z更24(GyouCD)
                KClass.J060112Z更25(GyouCD)

                KClass.J060112更31(GyouCD)
                KClass.J060112更ST()
                KClass.J060112更32(GyouCD)
                KClass.J060112更33(GyouCD)

                KClass.J060112更41(GyouCD)
                KClass.J060112更ST()
                KClass.J060112更42(GyouCD)
                KClass.J060112更43(GyouCD)
                KClass.J060112更51(GyouCD)
                KClass.J060112更52(GyouCD)
            End If

            If g有無f3(54) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J060113 reads its flag from g有無f3. In all mode it is step 211.
                KClass.J060113更CL1(GyouCD)
                KClass.J060113更CL2(GyouCD)

                KClass.J060113更11(GyouCD)
                KClass.J060113更ST()
                KClass.J060113更12(GyouCD)
                KClass.J060113更13(GyouCD)
                KClass.J060113更21(GyouCD) '2012
                KClass.J060113Z更21(GyouCD) '2012
                KClass.J060113更ST()
                KClass.J060113更22(GyouCD)
                KClass.J060113更23(GyouCD)

                KClass.J060113Z更CL1(GyouCD)
                KClass.J060113Z更22(GyouCD)
                KClass.J060113Z更23(GyouCD)
                KClass.J060113Z更51(GyouCD)
                KClass.J060113Z更24(GyouCD)
                KClass.J060113Z更25(GyouCD)

                KClass.J060113更31(GyouCD)
                KClass.J060113更ST()
                KClass.J060113更32(GyouCD)
                KClass.J060113更33(GyouCD)

                KClass.J060113更41(GyouCD)
                KClass.J060113更ST()
                KClass.J060113更42(GyouCD)
                KClass.J060113更43(GyouCD)
                KClass.J060113更51(GyouCD)
                KClass.J060113更52(GyouCD)
            End If

            If g有無f3(73) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J060114 is step 212 in all mode and the last of the J06011 family.
                KClass.J060114更CL1(GyouCD)
                KClass.J060114更CL2(GyouCD)

                KClass.J060114更11(GyouCD)
                KClass.J060114更ST()
                KClass.J060114更12(GyouCD)
                KClass.J060114更13(GyouCD)
                KClass.J060114更21(GyouCD) '2012
                'ｺﾒﾝﾄｽﾃｰﾀｽ｜診察年月日｜歯科診療依頼事項
                KClass.J060114Z更21(GyouCD) '2012
                KClass.J060114更ST()
                KClass.J060114更22(GyouCD)
                KClass.J060114更23(GyouCD)

                KClass.J060114Z更CL1(GyouCD)
                KClass.J060114Z更22(GyouCD)
                KClass.J060114Z更23(GyouCD)
                KClass.J060114Z更51(GyouCD)
                KClass.J060114Z更24(GyouCD)
                KClass.J060114Z更25(GyouCD)

                KClass.J060114更31(GyouCD)
                KClass.J060114更ST()
                KClass.J060114更32(GyouCD)
                KClass.J060114更33(GyouCD)

                KClass.J060114更41(GyouCD)
                KClass.J060114更ST()
                KClass.J060114更42(GyouCD)
                KClass.J060114更43(GyouCD)
                KClass.J060114更51(GyouCD)
                KClass.J060114更52(GyouCD)
            End If
            ' The J06012 family uses the shorter shape with groups 2, 3 and 5 only. J06012 uses
            ' g有無f1(78), J060121 uses g有無f2(47), J060122 uses g有無f2(65), J060123 uses g有無f3(56),
            ' and J060124 uses g有無f3(75).
            If g有無f1(78) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06012 makes 12 calls in the J06002 shape. In all mode it is step 213.
                KClass.J06012更CL1(GyouCD)
                KClass.J06012更CL2(GyouCD)

                KClass.J06012更21(GyouCD)
                KClass.J06012更ST()
                KClass.J06012更22(GyouCD)
                KClass.J06012更23(GyouCD)

                KClass.J06012更31(GyouCD)
                KClass.J06012更ST()
                KClass.J06012更32(GyouCD)
                KClass.J06012更33(GyouCD)

                KClass.J06012更51(GyouCD)
                KClass.J06012更52(GyouCD)

            End If

            If g有無f2(47) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J060121 is step 214.
                KClass.J060121更CL1(GyouCD)
                KClass.J060121更CL2(GyouCD)

                KClass.J060121更21(GyouCD)
                KClass.J060121更ST()
                KClass.J060121更22(GyouCD)
                KClass.J060121更23(GyouCD)

                KClass.J060121更31(GyouCD)
                KClass.J060121更ST()
                KClass.J060121更32(GyouCD)
                KClass.J060121更33(GyouCD)

                KClass.J060121更51(GyouCD)
                KClass.J060121更52(GyouCD)

            End If
            If g有無f2(65) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J060122 is step 215.
                KClass.J060122更CL1(GyouCD)
                KClass.J060122更CL2(GyouCD)

                KClass.J060122更21(GyouCD)
                KClass.J060122更ST()
                KClass.J060122更22(GyouCD)
                KClass.J060122更23(GyouCD)

                KClass.J060122更31(GyouCD)
                KClass.J060122更ST()
                KClass.J060122更32(GyouCD)
                KClass.J060122更33(GyouCD)

                KClass.J060122更51(GyouCD)
                KClass.J060122更52(GyouCD)

            End If
            If g有無f3(56) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J060123 is step 216.
                KClass.J060123更CL1(GyouCD)
                KClass.J060123更CL2(GyouCD)

                KClass.J060123更21(GyouCD)
                KClass.J060123更ST()
                KClass.J060123更22(GyouCD)
                KClass.J060123更23(GyouCD)

                KClass.J060123更31(GyouCD)
                KClass.J060123更ST()
                KClass.J060123更32(GyouCD)
                KClass.J060123更33(GyouCD)

                KClass.J060123更51(GyouCD)
                KClass.J060123更52(GyouCD)

            End If
            If g有無f3(75) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J060124 is step 217 in all mode and ends the J06012 family.
                KClass.J060124更CL1(GyouCD)
                KClass.J060124更CL2(GyouCD)

                KClass.J060124更21(GyouCD)
                KClass.J060124更ST()
                KClass.J060124更22(GyouCD)
                KClass.J060124更23(GyouCD)

                KClass.J060124更31(GyouCD)
                KClass.J060124更ST()
                KClass.J060124更32(GyouCD)
                KClass.J060124更33(GyouCD)

                KClass.J060124更51(GyouCD)
                KClass.J060124更52(GyouCD)

            End If

            ' J06021 follows the J06011 shape under g有無f1(26). J06022 below follows the short
            ' shape under g有無f1(79).
            If g有無f1(26) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06021 runs the 27-call J06011 sequence. In all mode it is step 218.
                KClass.J06021更CL1(GyouCD)
                KClass.J06021更CL2(GyouCD)
                KClass.J06021更11(GyouCD)
                KClass.J06021更ST()
                KClass.J06021更12(GyouCD)
                KClass.J06021更13(GyouCD)
                KClass.J06021更21(GyouCD) '2012
                KClass.J06021Z更21(GyouCD) '2012
                KClass.J06021更ST()
                KClass.J06021更22(GyouCD)
                KClass.J06021更23(GyouCD)

                KClass.J06021Z更CL1(GyouCD)
                KClass.J06021Z更22(GyouCD)
                KClass.J06021Z更23(GyouCD)
                KClass.J06021Z更51(GyouCD)
                KClass.J06021Z更24(GyouCD)
                KClass.J06021Z更25(GyouCD)

                KClass.J06021更31(GyouCD)
                KClass.J06021更ST()
                KClass.J06021更32(GyouCD)
                KClass.J06021更33(GyouCD)

                KClass.J06021更41(GyouCD)
                KClass.J06021更ST()
                KClass.J06021更42(GyouCD)
                KClass.J06021更43(GyouCD)

                KClass.J06021更51(GyouCD)
                KClass.J06021更52(GyouCD)

            End If

            If g有無f1(79) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06022 runs the 12-call short sequence. In all mode it is step 219.
                KClass.J06022更CL1(GyouCD)
                KClass.J06022更CL2(GyouCD)

                KClass.J06022更21(GyouCD)
                KClass.J06022更ST()
                KClass.J06022更22(GyouCD)
                KClass.J06022更23(GyouCD)

                KClass.J06022更31(GyouCD)
                KClass.J06022更ST()
                KClass.J06022更32(GyouCD)
                KClass.J06022更33(GyouCD)

                KClass.J06022更51(GyouCD)
                KClass.J06022更52(GyouCD)

            End If

            ' J06031 is the only block with 212 calls. J06031更212 follows 21, and J06031Z更212
            ' follows Z更21, both before the second ST().
            If g有無f1(27) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06031 makes 29 calls under one message, two more than J06011 because of the 212
                ' pair. In all mode it is step 220.
                KClass.J06031更CL1(GyouCD)
                KClass.J06031更CL2(GyouCD)

                KClass.J06031更11(GyouCD) '2012

                KClass.J06031更ST()
                KClass.J06031更12(GyouCD) '２０１２
                KClass.J06031更13(GyouCD) '２０１２

                KClass.J06031更21(GyouCD) '2012
                ' Changes to this block need matching changes in ClsKousin; the order stays 21,
                ' 212, Z21, Z212, then ST().
                KClass.J06031更212(GyouCD)

                KClass.J06031Z更21(GyouCD) '2012
                KClass.J06031Z更212(GyouCD)

                KClass.J06031更ST()
                KClass.J06031更22(GyouCD)
                KClass.J06031更23(GyouCD)

                KClass.J06031Z更CL1(GyouCD)
                KClass.J06031Z更22(GyouCD)
                KClass.J06031Z更23(GyouCD)
                KClass.J06031Z更51(GyouCD)
                KClass.J06031Z更24(GyouCD)
                KClass.J06031Z更25(GyouCD)

                KClass.J06031更31(GyouCD)
                KClass.J06031更ST()
                KClass.J06031更32(GyouCD)
                KClass.J06031更33(GyouCD)

                KClass.J06031更41(GyouCD)
                KClass.J06031更ST()

                KClass.J06031更42(GyouCD)
                KClass.J06031更43(GyouCD)

                KClass.J06031更51(GyouCD)
                KClass.J06031更52(GyouCD)

            End If

            If g有無f1(80) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J06032 runs the 12-call short sequence. In all mode it is step 221.
                KClass.J06032更CL1(GyouCD)
                KClass.J06032更CL2(GyouCD)

                KClass.J06032更21(GyouCD)
                KClass.J06032更ST()
                KClass.J06032更22(GyouCD)
                KClass.J06032更23(GyouCD)

                KClass.J06032更31(GyouCD)
                KClass.J06032更ST()
                KClass.J06032更32(GyouCD)
                KClass.J06032更33(GyouCD)

                KClass.J06032更51(GyouCD)
                KClass.J06032更52(GyouCD)
            End If

            ' This flag runs J0604更 here, while the check phase runs J06040CHK under the same
            ' flag.
            If g有無f1(62) = 1 Then '指導区分
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J0604更 is step 222, the last of the J06 updates.
                KClass.J0604更(GyouCD)
            End If

            ' Each J09 method has one flag and one call. J09001 uses g有無f1(28), J09002 uses (81),
            ' J09003 uses (87), J09004 uses (88), J09005 uses (68), and J09006 uses (82). J09011
            ' uses (29), J090111 uses g有無f2(48), J090112 uses g有無f3(57), and J09012 uses
            ' g有無f1(83). J090121 uses g有無f2(49), J090122 uses g有無f3(58), J09021 uses g有無f1(30),
            ' and J09022 uses (84).
            If g有無f1(28) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' The J09 updates write steps 223 to 236 in all mode, one call each, starting with
                ' J09001更.
                KClass.J09001更(GyouCD)
            End If
            If g有無f1(81) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J09002 under g有無f1(81) runs second in the J09 group even though J09005's flag,
                ' (68), has a lower index.
                KClass.J09002更(GyouCD)
            End If

            If g有無f1(87) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J09003更(GyouCD)
            End If
            If g有無f1(88) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J09004更(GyouCD)
            End If

            If g有無f1(68) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J09005更(GyouCD)
            End If
            If g有無f1(82) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J09006更(GyouCD)
            End If
            ' The colon after Then is an empty statement, so this is still a block If closed by
            ' End If. The colon on the next line only joins two statements.
            If g有無f1(29) = 1 Then :
                vi = vi + 1 : TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J09011更 is step 229.
                KClass.J09011更(GyouCD)
            End If

            If g有無f2(48) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J090111更 is step 230, and J090112更 follows as 231.
                KClass.J090111更(GyouCD)
            End If
            If g有無f3(57) = 1 Then :
                vi = vi + 1 : TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J090112更(GyouCD)
            End If
            If g有無f1(83) = 1 Then :
                vi = vi + 1 : TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J09012更(GyouCD)
            End If

            If g有無f2(49) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J090121更(GyouCD)
            End If

            If g有無f3(58) = 1 Then :
                vi = vi + 1 : TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J090122更(GyouCD)
            End If

            If g有無f1(30) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.J09021更(GyouCD)
            End If
            If g有無f1(84) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J09022更 is the last J09 update, step 236 in all mode.
                KClass.J09022更(GyouCD)
            End If

            If g有無f1(31) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J10更 is step 237. The check phase pairs the same flag with J10CHK.
                KClass.J10更(GyouCD)
            End If

            ' Either flag runs the whole sequence: J11更, then J112更, then J11更 again. The check
            ' phase splits these flags: g有無f1(32) runs only J11CHK and g有無f3(59) runs only
            ' J112CHK. Or evaluates both flags, which costs nothing here.
            If g有無f1(32) = 1 Or g有無f3(59) = 1 Then
                ' In all mode this block is step 238, and all three calls share that one message.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' J11更 appears twice, before and after J112更. Both calls run whenever this block
                ' runs.
                KClass.J11更(GyouCD)
                ' With both flags at 1, Or folds them into a single test, so the block still runs
                ' once and J112更 runs only once.
                KClass.J112更(GyouCD)
                KClass.J11更(GyouCD)
            End If


            ' J21更 under g有無f1(33) has no step in the validation phase. The same holds for
            ' J0102更's neighbours JK44更, JK44B更, JK45更 and JK45B更 under g有無f1(37) to (40).
            If g有無f1(33) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J21更 is step 239.
                KClass.J21更(GyouCD)
            End If

            ' In selected mode (GyouCD 0) only one of the two updates runs, chosen by
            ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. A value from 1 to 299 inclusive picks J01更1; any other value, such as
            ' 0 or 300, picks J01更2. In all mode both run, 1 before 2. The check phase under the
            ' same flag makes the same choice between J01CHK1 and J01CHK2.
            If g有無f1(35) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' GyouCD is 0 only in selected mode, so the insurer-number choice applies only
                ' there.
                If GyouCD = 0 Then
                    ' And evaluates both comparisons. With a value of 299 both hold and J01更1
                    ' runs; with 0 the first one fails and J01更2 runs instead.
                    If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                        KClass.J01更1(GyouCD)
                    Else
                        KClass.J01更2(GyouCD)
                    End If
                Else
                    ' In all mode both J01 updates share one message, step 240.
                    KClass.J01更1(GyouCD)
                    KClass.J01更2(GyouCD)
                End If
            End If

            If g有無f1(36) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' In all mode J0102更 is step 241. The check phase pairs the same flag with
                ' J0102CHK.
                KClass.J0102更(GyouCD)
            End If
            If g有無f1(37) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' JK44更, JK44B更, JK45更 and JK45B更 write steps 242 to 245 in all mode.
                KClass.JK44更(GyouCD)
            End If
            If g有無f1(38) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.JK44B更(GyouCD)
            End If

            If g有無f1(39) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                KClass.JK45更(GyouCD)
            End If
            If g有無f1(40) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' JK45B更 is the last update. In all mode it writes "M,245,490", and the next
                ' message comes from the check phase.
                KClass.JK45B更(GyouCD)
            End If

            ' KClass is closed before vClass opens, so this method never holds both at once.
            ' Resetting vOpen1 right after Close stops Finally from closing KClass a second time.
            KClass.Close()
            vOpen1 = False

            ' vClass opens with the same key, pPara(2), as KClass. vOpen2 is set only after Open
            ' returns.
            vClass.Open(vKey)
            ' With every flag at 0 in selected mode the run still gets here. Both instances open
            ' and close, HJERRW削 and ERRCD削 still run, no progress message is written, and the
            ' final page-list message is still sent.
            vOpen2 = True
            ' HJERRW削 runs once, before the globals are copied and before any check. Each check
            ' below calls HJERRW削2 instead.
            vClass.HJERRW削()
            ' vClass gets the same three values KClass received, copied after Open as in the
            ' update phase.
            vClass.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            vClass.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            vClass.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ''基本項目
            If g有無f1(2) = 1 Then
                ' Every check step keeps this order: HJERRW削2, then the check, then HJERR作 with a
                ' number. The number belongs to that check, for example 1 after J04CHK and 13
                ' after JNB0CHK. Move the three calls together and keep each number with its
                ' check. The check phase starts at g有無f1(2), because g有無f1(1) has no check.
                vi = vi + 1
                ' In all mode vi already holds 245 at this point, so this first check writes
                ' "M,246,490".
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' Opening paragraph: validation errors are written per category. Each check
                ' therefore gets its own HJERRW削2 and HJERR作 pair rather than sharing one.
                vClass.HJERRW削2()
                ' Every check receives GyouCD, the same 0 or 1 the updates received, so the check
                ' methods run in the chosen mode too.
                vClass.J04CHK(GyouCD)
                ' HJERR作 runs only if the check returns normally. If J04CHK throws, no HJERR作
                ' follows its HJERRW削2, and the Catch ends the run.
                vClass.HJERR作(1)
            End If
            If g有無f1(3) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.JNB0CHK(GyouCD)
                vClass.HJERR作(13)
            End If
            If g有無f1(4) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.TALRORA11CHK(GyouCD)
                ' Numbers differ even between neighbours: TALRORA11CHK passes 24, TALRORA12CHK 1
                ' and TALRORA13CHK 7. Copying a block therefore means copying its number as well.
                vClass.HJERR作(24)
            End If
            If g有無f1(42) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.TALRORA12CHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(43) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.TALRORA13CHK(GyouCD)
                vClass.HJERR作(7)
            End If
            If g有無f1(5) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.TALRORA2CHK(GyouCD)
                ' TALRORA2CHK and JNG0CHK both pass 1.
                vClass.HJERR作(1)
            End If
            If g有無f1(6) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.JNG0CHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(7) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J05CHK(GyouCD)
                ' J05CHK and J05HCHK both pass 10, but J0501CHK passes 18 while J0501HCHK passes
                ' 10. An H check does not always share the number of its base check.
                vClass.HJERR作(10)
            End If
            If g有無f1(69) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J05HCHK(GyouCD)
                vClass.HJERR作(10)
            End If
            If g有無f1(8) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J0501CHK(GyouCD)
                vClass.HJERR作(18)
            End If
            If g有無f1(70) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J0501HCHK(GyouCD)
                vClass.HJERR作(10)
            End If
            If g有無f1(9) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J0502CHK(GyouCD)
                ' J0502CHK and J0502HCHK both pass 6.
                vClass.HJERR作(6)
            End If
            If g有無f1(71) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J0502HCHK(GyouCD)
                vClass.HJERR作(6)
            End If
            If g有無f1(10) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07011FCHK(GyouCD)
                ' Within J07011 the F check passes 3, the FZ check 1 and the main check 80.
                vClass.HJERR作(3)
            End If
            ' This check reads g有無f3(14), the same flag as the matching FZ update.
            If g有無f3(14) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07011FZCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(14) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07011CHK(GyouCD)
                ' J07011CHK is check step 261 in all mode, the last of the basic items.
                vClass.HJERR作(80)
            End If
            ''血糖
            If g有無f2(19) = 1 Then
                ' The blood-sugar checks use the same flag and code pairs as the update phase.
                ' HJERR作 gets 3 after each F check and 58 after each main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J070111FCHK serves the F check of every blood-sugar code, 7111 through 711A. The
                ' update phase switches to J070112F更 from 7112 onward.
                vClass.J070111FCHK(GyouCD, "7111")
                ' Every blood-sugar F check passes 3. The F checks of blood general, liver, blood
                ' pressure, fundus and tuberculosis pass 1 instead.
                vClass.HJERR作(3)
            End If
            If g有無f2(20) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' Only 7111 uses J070111CHK. From 7112 the main check is J070112CHK, matching the
                ' update phase.
                vClass.J070111CHK(GyouCD, "7111")
                ' In all mode the two 7111 checks are steps 262 and 263.
                vClass.HJERR作(58)
            End If

            If g有無f2(21) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070111FCHK(GyouCD, "7112")
                vClass.HJERR作(3)
            End If
            If g有無f2(22) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' From here on, each blood-sugar pair mixes J070111FCHK with J070112CHK. Keep the
                ' code string the same in both calls of a pair.
                vClass.J070112CHK(GyouCD, "7112")
                vClass.HJERR作(58)
            End If

            If g有無f2(50) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070111FCHK(GyouCD, "7113")
                vClass.HJERR作(3)
            End If
            If g有無f2(51) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the 7113 checks are steps 266 and 267.
                vClass.J070112CHK(GyouCD, "7113")
                vClass.HJERR作(58)
            End If

            If g有無f2(66) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070111FCHK(GyouCD, "7114")
                vClass.HJERR作(3)
            End If
            If g有無f2(67) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070112CHK(GyouCD, "7114")
                vClass.HJERR作(58)
            End If

            If g有無f2(79) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070111FCHK(GyouCD, "7115")
                vClass.HJERR作(3)
            End If
            If g有無f2(80) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070112CHK(GyouCD, "7115")
                vClass.HJERR作(58)
            End If

            If g有無f3(1) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' 7116 is the first blood-sugar check read from g有無f3. In all mode its checks are
                ' steps 272 and 273.
                vClass.J070111FCHK(GyouCD, "7116")
                vClass.HJERR作(3)
            End If
            If g有無f3(2) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070112CHK(GyouCD, "7116")
                vClass.HJERR作(58)
            End If

            If g有無f3(15) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070111FCHK(GyouCD, "7117")
                vClass.HJERR作(3)
            End If
            If g有無f3(16) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070112CHK(GyouCD, "7117")
                vClass.HJERR作(58)
            End If

            If g有無f3(17) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070111FCHK(GyouCD, "7118")
                vClass.HJERR作(3)
            End If
            If g有無f3(18) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070112CHK(GyouCD, "7118")
                vClass.HJERR作(58)
            End If

            If g有無f3(19) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070111FCHK(GyouCD, "7119")
                vClass.HJERR作(3)
            End If
            If g有無f3(20) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070112CHK(GyouCD, "7119")
                vClass.HJERR作(58)
            End If

            If g有無f3(60) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070111FCHK(GyouCD, "711A")
                vClass.HJERR作(3)
            End If
            If g有無f3(61) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The 711A main check is step 281 in all mode and ends the blood-sugar checks.
                vClass.J070112CHK(GyouCD, "711A")
                vClass.HJERR作(58)
            End If
            ''尿一般
            If g有無f2(1) = 1 Then
                ' Urine general uses g有無f2(1) and (2) as in the update phase, with 3 after the F
                ' check and 80 after the main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the urine-general checks are steps 282 and 283.
                vClass.J07013FCHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f2(2) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07013CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''尿グルコースBUN
            If g有無f1(63) = 1 Then
                ' J07015 uses g有無f1(63) and (15), and J07016 uses (72) and (16). Each uses 3 after
                ' F and 80 after the main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the J07015 and J07016 checks are steps 284 to 287.
                vClass.J07015FCHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f1(15) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07015CHK(GyouCD)
                vClass.HJERR作(80)
            End If

            If g有無f1(72) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07016FCHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f1(16) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07016CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''呼吸機能
            If g有無f1(11) = 1 Then
                ' Respiratory checks use g有無f1(11), g有無f2(13) and g有無f1(44), the same flags as the
                ' update phase.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The respiratory checks are steps 288 to 290 in all mode. The F and FZ checks
                ' both pass 1 and the main check passes 80.
                vClass.J07021FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f2(13) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07021FZCHK(GyouCD)
                vClass.HJERR作(1)
            End If

            If g有無f1(44) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07021CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''血液一般
            If g有無f2(23) = 1 Then
                ' Blood-general checks use the same three flags per code as the update phase.
                ' HJERR作 gets 1 after the F and Z checks and 58 after the main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The blood-general checks span steps 291 to 320 in all mode, three per code.
                vClass.J070211FCHK(GyouCD, "7211")
                vClass.HJERR作(1)
            End If
            If g有無f2(24) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The Z check goes through J070211FCHK with the Z string, the same method as the
                ' plain F check. The update phase uses J070211FZ更 for this flag.
                vClass.J070211FCHK(GyouCD, "7211Z")
                vClass.HJERR作(1)
            End If
            If g有無f2(25) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The main check takes the base code and the Z code in the same order as J070211更.
                vClass.J070211CHK(GyouCD, "7211", "7211Z")
                vClass.HJERR作(58)
            End If

            If g有無f2(26) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7212")
                vClass.HJERR作(1)
            End If
            If g有無f2(27) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7212Z")
                vClass.HJERR作(1)
            End If
            If g有無f2(28) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the three 7212 checks are steps 294 to 296.
                vClass.J070211CHK(GyouCD, "7212", "7212Z")
                vClass.HJERR作(58)
            End If

            If g有無f2(52) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7213")
                vClass.HJERR作(1)
            End If
            If g有無f2(53) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7213Z")
                vClass.HJERR作(1)
            End If
            If g有無f2(54) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211CHK(GyouCD, "7213", "7213Z")
                vClass.HJERR作(58)
            End If

            If g有無f2(68) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7214")
                vClass.HJERR作(1)
            End If
            If g有無f2(69) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7214Z")
                vClass.HJERR作(1)
            End If
            If g有無f2(70) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211CHK(GyouCD, "7214", "7214Z")
                vClass.HJERR作(58)
            End If

            If g有無f2(81) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7215")
                vClass.HJERR作(1)
            End If
            If g有無f2(82) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7215Z")
                vClass.HJERR作(1)
            End If
            If g有無f2(83) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211CHK(GyouCD, "7215", "7215Z")
                vClass.HJERR作(58)
            End If

            If g有無f3(3) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' 7216 is the first blood-general check read from g有無f3. Its checks are steps 306
                ' to 308 in all mode.
                vClass.J070211FCHK(GyouCD, "7216")
                vClass.HJERR作(1)
            End If
            If g有無f3(4) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7216Z")
                vClass.HJERR作(1)
            End If
            If g有無f3(5) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211CHK(GyouCD, "7216", "7216Z")
                vClass.HJERR作(58)
            End If

            If g有無f3(21) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7217")
                vClass.HJERR作(1)
            End If
            If g有無f3(22) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7217Z")
                vClass.HJERR作(1)
            End If
            If g有無f3(23) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211CHK(GyouCD, "7217", "7217Z")
                vClass.HJERR作(58)
            End If

            If g有無f3(24) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7218")
                vClass.HJERR作(1)
            End If
            If g有無f3(25) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7218Z")
                vClass.HJERR作(1)
            End If
            If g有無f3(26) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211CHK(GyouCD, "7218", "7218Z")
                vClass.HJERR作(58)
            End If

            If g有無f3(27) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7219")
                vClass.HJERR作(1)
            End If
            If g有無f3(28) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "7219Z")
                vClass.HJERR作(1)
            End If
            If g有無f3(29) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211CHK(GyouCD, "7219", "7219Z")
                vClass.HJERR作(58)
            End If

            If g有無f3(62) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211FCHK(GyouCD, "721A")
                vClass.HJERR作(1)
            End If
            If g有無f3(63) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The 721A checks are steps 318 to 320 in all mode and end the blood-general
                ' checks.
                vClass.J070211FCHK(GyouCD, "721AZ")
                vClass.HJERR作(1)
            End If
            If g有無f3(64) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070211CHK(GyouCD, "721A", "721AZ")
                vClass.HJERR作(58)
            End If
            ''血液生化学検査
            If g有無f1(57) = 1 Then
                ' Blood chemistry uses g有無f1(57) and (58), with 1 after F and 80 after the main
                ' check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()

                ' In all mode the blood-chemistry checks are steps 321 and 322.
                vClass.J07022FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(58) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()

                vClass.J07022CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''肝機能
            If g有無f2(29) = 1 Then
                ' Liver checks use the same flag and code pairs as the update phase, with 1 after
                ' each F check and 58 after each main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The liver checks span steps 323 to 342 in all mode.
                vClass.J070221FCHK(GyouCD, "7221")
                vClass.HJERR作(1)
            End If
            If g有無f2(30) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7221")
                vClass.HJERR作(58)
            End If
            If g有無f2(31) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221FCHK(GyouCD, "7222")
                vClass.HJERR作(1)
            End If
            If g有無f2(32) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7222")
                vClass.HJERR作(58)
            End If
            If g有無f2(55) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221FCHK(GyouCD, "7223")
                vClass.HJERR作(1)
            End If
            If g有無f2(56) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7223")
                vClass.HJERR作(58)
            End If
            If g有無f2(71) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221FCHK(GyouCD, "7224")
                vClass.HJERR作(1)
            End If
            If g有無f2(72) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7224")
                vClass.HJERR作(58)
            End If

            If g有無f2(84) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221FCHK(GyouCD, "7225")
                vClass.HJERR作(1)
            End If
            If g有無f2(85) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7225")
                vClass.HJERR作(58)
            End If

            If g有無f3(6) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' 7226 is the first liver check read from g有無f3. Its checks are steps 333 and 334
                ' in all mode.
                vClass.J070221FCHK(GyouCD, "7226")
                vClass.HJERR作(1)
            End If
            If g有無f3(7) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7226")
                vClass.HJERR作(58)
            End If

            If g有無f3(30) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221FCHK(GyouCD, "7227")
                vClass.HJERR作(1)
            End If
            If g有無f3(31) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7227")
                vClass.HJERR作(58)
            End If

            If g有無f3(32) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221FCHK(GyouCD, "7228")
                vClass.HJERR作(1)
            End If
            If g有無f3(33) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7228")
                vClass.HJERR作(58)
            End If
            If g有無f3(34) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221FCHK(GyouCD, "7229")
                vClass.HJERR作(1)
            End If
            If g有無f3(35) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "7229")
                vClass.HJERR作(58)
            End If

            If g有無f3(65) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221FCHK(GyouCD, "722A")
                vClass.HJERR作(1)
            End If
            If g有無f3(66) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070221CHK(GyouCD, "722A")
                vClass.HJERR作(58)
            End If
            ''脂質検査
            If g有無f2(3) = 1 Then
                ' Lipids and serum protein follow the update flags, with 1 after F and 80 after
                ' the main check. This covers g有無f2(3) to (6), g有無f1(64) and (45), and g有無f1(73)
                ' and (46).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()

                ' In all mode the lipid checks are steps 343 and 344.
                vClass.J07023FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f2(4) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()

                vClass.J07023CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''血清蛋白
            If g有無f2(5) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the serum-protein checks and the J07025 and J07026 checks are steps
                ' 345 to 350.
                vClass.J07024FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f2(6) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07024CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            If g有無f1(64) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07025FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(45) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07025CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            If g有無f1(73) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07026FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(46) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07026CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''胸部Ｘ線
            If g有無f1(12) = 1 Then
                ' Chest X-ray uses g有無f1(12) and (47).
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the chest X-ray checks are steps 351 and 352, passing 1 and then 80.
                vClass.J07031FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(47) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07031CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''血圧
            If g有無f2(33) = 1 Then
                ' Blood-pressure checks use the same flag and code pairs as the update phase, with
                ' 1 after F and 58 after the main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The blood-pressure checks span steps 353 to 372 in all mode.
                vClass.J070311FCHK(GyouCD, "7311")
                vClass.HJERR作(1)
            End If
            If g有無f2(34) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7311")
                vClass.HJERR作(58)
            End If
            If g有無f2(35) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311FCHK(GyouCD, "7312")
                vClass.HJERR作(1)
            End If
            If g有無f2(36) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7312")
                vClass.HJERR作(58)
            End If

            If g有無f2(57) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311FCHK(GyouCD, "7313")
                vClass.HJERR作(1)
            End If
            If g有無f2(58) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7313")
                vClass.HJERR作(58)
            End If

            If g有無f2(73) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311FCHK(GyouCD, "7314")
                vClass.HJERR作(1)
            End If
            If g有無f2(74) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7314")
                vClass.HJERR作(58)
            End If

            If g有無f2(86) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311FCHK(GyouCD, "7315")
                vClass.HJERR作(1)
            End If
            If g有無f2(87) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7315")
                vClass.HJERR作(58)
            End If

            If g有無f3(8) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' 7316 is the first blood-pressure check read from g有無f3. Its checks are steps 363
                ' and 364 in all mode.
                vClass.J070311FCHK(GyouCD, "7316")
                vClass.HJERR作(1)
            End If
            If g有無f3(9) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7316")
                vClass.HJERR作(58)
            End If

            If g有無f3(36) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311FCHK(GyouCD, "7317")
                vClass.HJERR作(1)
            End If
            If g有無f3(37) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7317")
                vClass.HJERR作(58)
            End If

            If g有無f3(38) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311FCHK(GyouCD, "7318")
                vClass.HJERR作(1)
            End If
            If g有無f3(39) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7318")
                vClass.HJERR作(58)
            End If

            If g有無f3(40) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311FCHK(GyouCD, "7319")
                vClass.HJERR作(1)
            End If
            If g有無f3(41) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "7319")
                vClass.HJERR作(58)
            End If

            If g有無f3(67) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311FCHK(GyouCD, "731A")
                vClass.HJERR作(1)
            End If
            If g有無f3(68) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070311CHK(GyouCD, "731A")
                vClass.HJERR作(58)
            End If
            ''心臓超音波
            If g有無f1(22) = 1 Then
                ' Cardiac ultrasound uses g有無f1(22) and (23), with 1 and 80.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the cardiac checks are steps 373 and 374.
                vClass.J07032FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(23) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07032CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''眼底目撮
            If g有無f2(37) = 1 Then
                ' Fundus checks use the same flag and code pairs as the update phase, with 1 after
                ' F and 58 after the main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The fundus checks span steps 375 to 394 in all mode.
                vClass.J070321FCHK(GyouCD, "7321")
                vClass.HJERR作(1)
            End If
            If g有無f2(38) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7321")
                vClass.HJERR作(58)
            End If

            If g有無f2(39) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321FCHK(GyouCD, "7322")
                vClass.HJERR作(1)
            End If
            If g有無f2(40) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7322")
                vClass.HJERR作(58)
            End If

            If g有無f2(59) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321FCHK(GyouCD, "7323")
                vClass.HJERR作(1)
            End If
            If g有無f2(60) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7323")
                vClass.HJERR作(58)
            End If

            If g有無f2(75) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321FCHK(GyouCD, "7324")
                vClass.HJERR作(1)
            End If
            If g有無f2(76) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7324")
                vClass.HJERR作(58)
            End If

            If g有無f2(88) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321FCHK(GyouCD, "7325")
                vClass.HJERR作(1)
            End If
            If g有無f2(89) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7325")
                vClass.HJERR作(58)
            End If

            If g有無f3(10) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' 7326 is the first fundus check read from g有無f3. Its checks are steps 385 and 386
                ' in all mode.
                vClass.J070321FCHK(GyouCD, "7326")
                vClass.HJERR作(1)
            End If
            If g有無f3(11) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7326")
                vClass.HJERR作(58)
            End If

            If g有無f3(42) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321FCHK(GyouCD, "7327")
                vClass.HJERR作(1)
            End If
            If g有無f3(43) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7327")
                vClass.HJERR作(58)
            End If

            If g有無f3(44) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321FCHK(GyouCD, "7328")
                vClass.HJERR作(1)
            End If
            If g有無f3(45) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7328")
                vClass.HJERR作(58)
            End If

            If g有無f3(46) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321FCHK(GyouCD, "7329")
                vClass.HJERR作(1)
            End If
            If g有無f3(47) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "7329")
                vClass.HJERR作(58)
            End If

            If g有無f3(69) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321FCHK(GyouCD, "732A")
                vClass.HJERR作(1)
            End If
            If g有無f3(70) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070321CHK(GyouCD, "732A")
                vClass.HJERR作(58)
            End If
            ''頸部超音波
            If g有無f2(7) = 1 Then
                ' The single-method pairs from here to the breast block use the update-phase
                ' flags. Each uses 1 after F and 80 after the main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the neck-ultrasound checks are steps 395 and 396.
                vClass.J07033FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f2(8) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07033CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''神経学的検査
            If g有無f2(9) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the neurological checks are steps 397 and 398.
                vClass.J07034FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f2(10) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07034CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''痴呆スクリーニング
            If g有無f1(65) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the dementia checks are steps 399 to 402.
                vClass.J07035FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(48) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07035CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            If g有無f1(74) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07036FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(49) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07036CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''心電図
            If g有無f1(13) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()

                ' In all mode the ECG checks are steps 403 and 404, passing 1 and then 80.
                vClass.J07041FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(50) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()

                vClass.J07041CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''結核検診
            If g有無f2(41) = 1 Then
                ' Tuberculosis checks use the same flag and code pairs as the update phase, with 1
                ' after F and 58 after the main check.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The tuberculosis checks span steps 405 to 424 in all mode.
                vClass.J070411FCHK(GyouCD, "7411")
                vClass.HJERR作(1)
            End If
            If g有無f2(42) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7411")
                vClass.HJERR作(58)
            End If

            If g有無f2(43) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411FCHK(GyouCD, "7412")
                vClass.HJERR作(1)
            End If
            If g有無f2(44) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7412")
                vClass.HJERR作(58)
            End If

            If g有無f2(61) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411FCHK(GyouCD, "7413")
                vClass.HJERR作(1)
            End If
            If g有無f2(62) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7413")
                vClass.HJERR作(58)
            End If

            If g有無f2(77) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411FCHK(GyouCD, "7414")
                vClass.HJERR作(1)
            End If
            If g有無f2(78) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7414")
                vClass.HJERR作(58)
            End If

            If g有無f2(90) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411FCHK(GyouCD, "7415")
                vClass.HJERR作(1)
            End If
            If g有無f2(91) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7415")
                vClass.HJERR作(58)
            End If

            If g有無f3(12) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' 7416 is the first tuberculosis check read from g有無f3. Its checks are steps 415
                ' and 416 in all mode.
                vClass.J070411FCHK(GyouCD, "7416")
                vClass.HJERR作(1)
            End If
            If g有無f3(13) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7416")
                vClass.HJERR作(58)
            End If

            If g有無f3(48) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411FCHK(GyouCD, "7417")
                vClass.HJERR作(1)
            End If
            If g有無f3(49) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7417")
                vClass.HJERR作(58)
            End If

            If g有無f3(50) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411FCHK(GyouCD, "7418")
                vClass.HJERR作(1)
            End If
            If g有無f3(51) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7418")
                vClass.HJERR作(58)
            End If

            If g有無f3(52) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411FCHK(GyouCD, "7419")
                vClass.HJERR作(1)
            End If
            If g有無f3(53) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "7419")
                vClass.HJERR作(58)
            End If

            If g有無f3(71) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411FCHK(GyouCD, "741A")
                vClass.HJERR作(1)
            End If
            If g有無f3(72) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J070411CHK(GyouCD, "741A")
                vClass.HJERR作(58)
            End If
            ''頭部ＣＴ
            If g有無f2(11) = 1 Then
                ' Head CT uses g有無f2(11) and (12), with 1 and 80.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the head CT checks are steps 425 and 426.
                vClass.J07043FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f2(12) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07043CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''腹部エコー
            If g有無f1(66) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode the abdominal checks are steps 427 and 428, and the breast checks
                ' follow as 429 and 430. All four pass 1 after F and 80 after the main check.
                vClass.J07045FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(51) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07045CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''乳房検診
            If g有無f1(75) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07046FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(52) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J07046CHK(GyouCD)
                vClass.HJERR作(80)
            End If
            ''骨密度
            If g有無f1(17) = 1 Then
                ' Bone-density checks use the update-phase flags. HJERR作 gets 65 after each main
                ' check. After the F checks it gets 3 for J0801 and 1 for the others.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The bone-density checks span steps 431 to 443 in all mode.
                vClass.J0801FCHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f1(21) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J0801CHK(GyouCD)
                vClass.HJERR作(65)
            End If

            If g有無f1(18) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J08021FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f2(14) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J08021FZCHK passes 1 like the F checks beside it. In all mode it is step 434.
                vClass.J08021FZCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(53) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J08021CHK(GyouCD)
                vClass.HJERR作(65)
            End If

            If g有無f1(60) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J08022FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(61) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J08022CHK(GyouCD)
                vClass.HJERR作(65)
            End If

            If g有無f1(19) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J08031FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(56) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J08031CHK(GyouCD)
                vClass.HJERR作(65)
            End If

            If g有無f1(54) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J08032FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(55) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J08032CHK(GyouCD)
                vClass.HJERR作(65)
            End If

            If g有無f1(20) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J0804FCHK(GyouCD)
                vClass.HJERR作(1)
            End If
            If g有無f1(59) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J0804CHK(GyouCD)
                ' J0804CHK is step 443 in all mode and ends the bone-density checks.
                vClass.HJERR作(65)
            End If
            ''支局員診察
            If g有無f1(24) = 1 Then
                ' Each multi-call update block above has a single check here, under the same flag.
                ' The number passed to HJERR作 differs by block.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' This one check, step 444 in all mode, stands for the whole 29-call J06001 update
                ' sequence.
                vClass.J06001CHK(GyouCD)
                vClass.HJERR作(66)
            End If
            ' g有無f2(15) pairs J06001ZCHK with 30. In the update phase it runs only J06001Z更51.
            If g有無f2(15) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode this is step 445.
                vClass.J06001ZCHK(GyouCD)
                vClass.HJERR作(30)
            End If
            ''精神保健
            If g有無f1(76) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J06002CHK passes 30, the same number as J06001ZCHK above. In all mode it is step
                ' 446.
                vClass.J06002CHK(GyouCD)
                vClass.HJERR作(30)
            End If
            ''眼科
            If g有無f1(85) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J06003CHK to J06006CHK all pass 1 and are steps 447 to 450 in all mode.
                vClass.J06003CHK(GyouCD)
                vClass.HJERR作(1)
            End If
            ''内科
            If g有無f1(86) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J06004CHK(GyouCD)
                vClass.HJERR作(1)
            End If

            ''眼科
            If g有無f1(67) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J06005CHK(GyouCD)
                vClass.HJERR作(1)
            End If
            ''内科
            If g有無f1(77) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J06006CHK(GyouCD)
                vClass.HJERR作(1)
            End If
            ''隔年歯科
            If g有無f1(41) = 1 Then
                ' g有無f1(41) pairs J0600BCHK with 12.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode J0600BCHK is step 451.
                vClass.J0600BCHK(GyouCD)
                vClass.HJERR作(12)
            End If
            ''歯科
            If g有無f1(25) = 1 Then
                ' Every dental-family check below passes 3 to HJERR作, each under the same flag as
                ' its update block.
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The dental-family checks are steps 452 to 463 in all mode, from J06011CHK to
                ' J06022CHK.
                vClass.J06011CHK(GyouCD)
                vClass.HJERR作(3)
            End If
            ''歯科
            If g有無f2(45) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J060111CHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f2(63) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J060112CHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f3(54) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J060113CHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f3(73) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J060114CHK(GyouCD)
                vClass.HJERR作(3)
            End If

            If g有無f1(78) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J06012CHK(GyouCD)
                vClass.HJERR作(3)
            End If

            If g有無f2(47) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J060121CHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f2(65) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J060122CHK(GyouCD)
                vClass.HJERR作(3)
            End If

            If g有無f3(56) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J060123CHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f3(75) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J060124CHK(GyouCD)
                vClass.HJERR作(3)
            End If

            If g有無f1(26) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J06021CHK(GyouCD)
                vClass.HJERR作(3)
            End If
            If g有無f1(79) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J06022CHK(GyouCD)
                vClass.HJERR作(3)
            End If

            ' J06031CHK takes 64, and J06032CHK below takes 34.
            If g有無f1(27) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode J06031CHK is step 464.
                vClass.J06031CHK(GyouCD)
                vClass.HJERR作(64)
            End If
            ' g有無f2(18) is tested only here. The update phase has no step under this flag, so it
            ' adds a progress message only in this phase.
            If g有無f2(18) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J06031ZCHK passes 9. In all mode it is step 465.
                vClass.J06031ZCHK(GyouCD)
                vClass.HJERR作(9)
            End If
            If g有無f1(80) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode J06032CHK is step 466.
                vClass.J06032CHK(GyouCD)
                vClass.HJERR作(34)
            End If

            ' The check method for this flag is J06040CHK. The update above uses J0604更.
            If g有無f1(62) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J06040CHK passes 22. In all mode it is step 467.
                vClass.J06040CHK(GyouCD)
                vClass.HJERR作(22)
            End If

            ' Each J09 check uses the same flag as its update, with a number of its own.
            If g有無f1(28) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' The J09 checks are steps 468 to 481 in all mode. J09001CHK passes 26.
                vClass.J09001CHK(GyouCD)
                vClass.HJERR作(26)
            End If

            If g有無f1(81) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J09002CHK(GyouCD)
                ' J09002CHK passes 14.
                vClass.HJERR作(14)
            End If

            If g有無f1(87) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J09003CHK(GyouCD)
                ' J09003CHK, J09005CHK and J09006CHK pass 18, and J09004CHK passes 10.
                vClass.HJERR作(18)
            End If
            If g有無f1(88) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J09004CHK(GyouCD)
                vClass.HJERR作(10)
            End If

            If g有無f1(68) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J09005CHK(GyouCD)
                vClass.HJERR作(18)
            End If
            If g有無f1(82) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J09006CHK(GyouCD)
                vClass.HJERR作(18)
            End If

            If g有無f1(29) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J09011CHK passes 22. In all mode it is step 474.
                vClass.J09011CHK(GyouCD)
                vClass.HJERR作(22)
            End If
            ' g有無f2(48) runs two checks in a row: J090111CHK with 72, then J090111CHK2 with 36.
            ' Each has its own HJERRW削2, and both count as one progress step.
            If g有無f2(48) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J090111CHK(GyouCD)
                ' In all mode this step is 475.
                vClass.HJERR作(72)
                ' The second HJERRW削2 comes before J090111CHK2, as it does for every other check.
                vClass.HJERRW削2()
                ' This second check, together with the double J01 check, means all mode makes 243
                ' HJERR作 calls across 241 check steps.
                vClass.J090111CHK2(GyouCD)
                vClass.HJERR作(36)
            End If
            If g有無f3(57) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J090112CHK passes 72 like J090111CHK but has no second check. In all mode it is
                ' step 476.
                vClass.J090112CHK(GyouCD)
                vClass.HJERR作(72)
            End If
            If g有無f1(83) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J09012CHK passes 12. In all mode it is step 477.
                vClass.J09012CHK(GyouCD)
                vClass.HJERR作(12)
            End If

            If g有無f2(49) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J090121CHK and J090122CHK both pass 60. In all mode they are steps 478 and 479.
                vClass.J090121CHK(GyouCD)
                vClass.HJERR作(60)
            End If
            If g有無f3(58) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J090122CHK(GyouCD)
                vClass.HJERR作(60)
            End If

            If g有無f1(30) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J09021CHK passes 20 and J09022CHK passes 10. In all mode they are steps 480 and
                ' 481.
                vClass.J09021CHK(GyouCD)
                vClass.HJERR作(20)
            End If
            If g有無f1(84) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J09022CHK(GyouCD)
                vClass.HJERR作(10)
            End If

            If g有無f1(31) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J10CHK passes 12. In all mode it is step 482.
                vClass.J10CHK(GyouCD)
                vClass.HJERR作(12)
            End If
            ' g有無f1(32) here runs only J11CHK, although in the update phase it also runs J112更.
            If g有無f1(32) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' In all mode J11CHK is step 483 and J112CHK below is 484, two steps where the
                ' update phase used one.
                vClass.J11CHK(GyouCD)
                vClass.HJERR作(17)
            End If
            ' g有無f3(59) here runs only J112CHK, although in the update phase it also runs both
            ' J11更 calls.
            If g有無f3(59) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                vClass.J112CHK(GyouCD)
                vClass.HJERR作(8)
            End If
            ' This mirrors the J01 update above. In selected mode gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ from 1 to 299 runs
            ' J01CHK1 with 17, and anything else runs J01CHK2 with 29. In all mode both run, each
            ' with its own HJERRW削2 and HJERR作. A range change here must match the update block.
            If g有無f1(35) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                ' GyouCD 0 means selected mode. In all mode both checks run, 1 before 2.
                If GyouCD = 0 Then
                    ' This is the same range test as in the update block. With 150, J01CHK1 runs
                    ' and HJERR作 gets 17; with 300, J01CHK2 runs and HJERR作 gets 29.
                    If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
                        vClass.HJERRW削2()
                        vClass.J01CHK1(GyouCD)
                        vClass.HJERR作(17)
                    Else
                        vClass.HJERRW削2()
                        vClass.J01CHK2(GyouCD)
                        vClass.HJERR作(29)
                    End If
                Else
                    ' In all mode this is step 485, and each J01 check gets its own HJERRW削2 and
                    ' HJERR作 under that one message.
                    vClass.HJERRW削2()
                    vClass.J01CHK1(GyouCD)
                    vClass.HJERR作(17)
                    vClass.HJERRW削2()
                    vClass.J01CHK2(GyouCD)
                    vClass.HJERR作(29)
                End If
            End If
            If g有無f1(36) = 1 Then
                vi = vi + 1
                TaskWrite("M," & vi.ToString & "," & vY.ToString, pPara(3))
                vClass.HJERRW削2()
                ' J0102CHK is the last check. In all mode it writes step 486, the highest count a
                ' run can reach, because each block raises vi only once.
                vClass.J0102CHK(GyouCD)
                vClass.HJERR作(17)
            End If

            ' ERRCD削 runs once, after the last check and before the final message. No check runs
            ' after it.
            vClass.ERRCD削()
            ' Fields are joined with commas, and each part appended below ends with its own comma.
            ' That is why the string keeps a trailing comma.
            Dim vStr As String = "0,一括チェック処理,"
            ' Only the exact value "J1" selects JMENU1.aspx; every other value gives JMENU2.aspx.
            If pPara(0) = "J1" Then
                ' The menu page is the only part of the final line taken from pPara. Everything
                ' after it is chosen by GyouCD.
                vStr = vStr + "JMENU1.aspx,"
            Else
                vStr = vStr + "JMENU2.aspx,"
            End If
            ' The page list depends only on the mode. Selected mode (GyouCD 0) adds
            ' "HJERR様.aspx,HCD選択.aspx,HJERR様.aspx,JSCK1.aspx,J,,". All mode adds
            ' "HCD選択.aspx,HCD選択.aspx,HJERR様.aspx,JSCK2.aspx,J,F,". For pPara(0) "J1" in all mode
            ' the whole line is
            ' "0,一括チェック処理,JMENU1.aspx,HCD選択.aspx,HCD選択.aspx,HJERR様.aspx,JSCK2.aspx,J,F,".
            If GyouCD = 0 Then
                ' With pPara(0) "J2" in selected mode the full line is
                ' "0,一括チェック処理,JMENU2.aspx,HJERR様.aspx,HCD選択.aspx,HJERR様.aspx,JSCK1.aspx,J,,".
                vStr = vStr + "HJERR様.aspx,HCD選択.aspx,HJERR様.aspx,JSCK1.aspx,J,,"
            Else
                ' All mode differs from selected mode in three places: HCD選択.aspx instead of
                ' HJERR様.aspx as the first page, JSCK2.aspx instead of JSCK1.aspx, and F instead
                ' of an empty last field.
                vStr = vStr + "HCD選択.aspx,HCD選択.aspx,HJERR様.aspx,JSCK2.aspx,J,F,"
            End If
            ' This message is written only after every selected step in both phases returned
            ' without throwing. Its first field is 0. Progress messages start with M, and failure
            ' messages with 9.
            TaskWrite(vStr, pPara(3))


        Catch ex As Exception
            ' Once a step throws, no later update or check runs in either phase. The caller sees
            ' "ng" and a "9," message instead of the final page list.
            Check01 = "ng"
            ' The failure message is "9," followed by the exception text, and it replaces the
            ' final page-list message.
            TaskWrite("9," & ex.Message, pPara(3))
        Finally
            ' Finally closes whichever class is still open. A throw in the update phase leaves
            ' only vOpen1 set, and a throw in the validation phase leaves only vOpen2 set. The
            ' flags are set only after Open returns, so a failed Open is not closed here.
            If vOpen1 = True Then
                ' This Close runs only when the update phase threw after its Open returned. On the
                ' normal path vOpen1 is already False by now.
                KClass.Close()
            End If
            If vOpen2 = True Then
                ' On the normal path vOpen2 is still True here, because the Try never closes
                ' vClass. The validation instance is therefore closed at this point after a
                ' successful run as well as after a failure.
                vClass.Close()
            End If

        End Try
    End Function
#End Region

End Class
