' Walks a fixed list of named work files in one pass. For each name that FD.ワーク有 reports, it calls
' one or more Boolean-returning methods on FD with the path gPATH plus the name, and then usually
' passes a form code to FD.DJI様式. Before each check it hands a progress code and pFile to
' cm2.TaskWrite, so the steps can be followed from outside. The only state is the FD object passed
' in and a local result flag that any False return clears. The calls on FD run strictly in the
' listed order, and an exception ends the walk and is rethrown wrapped.
Partial Public Class 実行中
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Loads each work file that the presence check reports, in a fixed order, and registers the
    ''' matching form after each load. Returns True only if every load call that ran returned True.
    ''' When no work file is present, no load runs and the result stays True. Any exception stops
    ''' the remaining blocks and is rethrown, so no Boolean comes back; blocks already finished are
    ''' not undone.
    ''' </summary>
    Private Function ワーク読込組合(ByVal FD As FPDCLASSjH30, ByVal NENDO As String, ByVal gPATH As String, ByVal pFile As String) As Boolean
        ' Starts as True and is only ever set to False below, never back. One failed call anywhere
        ' makes the whole result False, while all later blocks still run.
        Dim 返り値 As Boolean = True
        ' The Try spans every block, so a throw in one block skips all the blocks after it, not
        ' just the rest of its own.
        Try
            ' Each progress code is written to pFile before the presence check, so the log lists
            ' every step, even those whose work file is absent. Codes rise in steps of five in
            ' file order, with jumps between groups such as 460 to 555 and 700 to 840. A block
            ' inserted between two others keeps the log in work order only if its code lies
            ' between theirs. Three-digit codes are padded with a space, so the number field is
            ' always four characters: "M, 335,2300" here against "M,1030,2300" later.
            cm2.TaskWrite("M, 335,2300", pFile)
            ' Only the first argument changes from block to block; the other three are the same
            ' everywhere. When this returns False, the loads and the form registration are both
            ' skipped and the result is left alone, so an absent work file never counts as a
            ' failure.
            If FD.ワーク有("JIS03000", "FILENAME", "ファイル名", "") Then
                ' The path is gPATH, one backslash and the work name; gPATH "D:\wk" gives
                ' "D:\wk\JIS03000". A gPATH that already ends in a backslash gives two in a row.
                If Not FD.DJIALL13(gPATH + "\" + "JIS03000") Then
                    返り値 = False
                End If
                ' The registration's return value is not checked, and it runs even when the load
                ' above returned False. A form is therefore registered whether or not its data
                ' loaded.
                FD.DJI様式("Y03")
            End If

            ' Every block follows one pattern: log code, presence check, one or more load calls on
            ' the same path, then at most one form registration.
            cm2.TaskWrite("M, 340,2300", pFile)
            ' JIS04000 is one of five blocks here that never call DJI様式; the other four are
            ' JIS00400, JIS00401, JIS00420 and JIS00421 near the end. It is also the only file
            ' handled by the DJIY04 calls, and the only block before group 0711 that runs more
            ' than one load.
            If FD.ワーク有("JIS04000", "FILENAME", "ファイル名", "") Then
                ' All four loads read the same work file in turn. Each If only records a failure,
                ' so a False from one call does not stop the calls after it.
                If Not FD.DJIY04001(gPATH + "\" + "JIS04000") Then
                    返り値 = False
                End If
                ' The path string is built again for each call rather than kept in a local. All
                ' four calls get equal text only because each one repeats the same gPATH,
                ' separator and name, so a change to the work name has to be made in all four
                ' places.
                If Not FD.DJIY04002(gPATH + "\" + "JIS04000") Then
                    返り値 = False
                End If
                If Not FD.DJIY04003(gPATH + "\" + "JIS04000") Then
                    返り値 = False
                End If
                ' Suppose DJIY04001 and DJIY04003 return False and the other two return True. The
                ' flag is set to False twice and stays False. No branch anywhere in the method
                ' assigns True, so a later success can never restore it.
                If Not FD.DJIY04004(gPATH + "\" + "JIS04000") Then
                    返り値 = False
                End If
            End If

            ' Code 345 is passed before JIS05100 is checked. Codes go to TaskWrite ahead of each
            ' step and rise strictly through the whole method, so the last code received marks the
            ' block that was running when an exception ended the walk. For example, a throw inside
            ' the JIS05200 block leaves 355 as the last code.
            cm2.TaskWrite("M, 345,2300", pFile)
            ' Each of the four 05 files is checked on its own, so any subset can be handled. If
            ' only JIS05110 and JIS05210 are present, Y0501H and Y0502H reach DJI様式, and Y0501 and
            ' Y0502 never do.
            If FD.ワーク有("JIS05100", "FILENAME", "ファイル名", "") Then
                ' JIS05100 uses the same single DJIALL13 load as JIS03000. More blocks use
                ' DJIALL13 than any other load, and wherever it appears it is the block's only
                ' load.
                If Not FD.DJIALL13(gPATH + "\" + "JIS05100") Then
                    返り値 = False
                End If
                ' Y0501 is passed on even when DJIALL13 returned False just above. After a failed
                ' JIS05100, the form code still reaches DJI様式, and the only sign of the failure is
                ' that the whole method returns False.
                FD.DJI様式("Y0501")
            End If

            ' JIS05100/JIS05110 and JIS05200/JIS05210 all use the single DJIALL13 load and differ
            ' only in form code. The name ending in 10 registers the code ending in H, so JIS05110
            ' gives Y0501H and JIS05210 gives Y0502H.
            cm2.TaskWrite("M, 350,2300", pFile)
            If FD.ワーク有("JIS05110", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS05110") Then
                    返り値 = False
                End If
                ' When both files exist, Y0501H follows Y0501 because the JIS05110 block comes
                ' after the JIS05100 block. Nothing else ties the two together.
                FD.DJI様式("Y0501H")
            End If

            cm2.TaskWrite("M, 355,2300", pFile)
            If FD.ワーク有("JIS05200", "FILENAME", "ファイル名", "") Then
                ' DJIALL13 takes the path as its only argument. Every load in this method does the
                ' same except DJIY07F15, which also takes a second string.
                If Not FD.DJIALL13(gPATH + "\" + "JIS05200") Then
                    返り値 = False
                End If
                ' Y0502 and Y0502H below form the second 05 pair. As with 0501, the plain code is
                ' passed first whenever both files are present.
                FD.DJI様式("Y0502")
            End If

            ' Code 360 is the last code of the 05 files. The 0711 group starts at 365, so there is
            ' no gap here, unlike the later jumps between groups.
            cm2.TaskWrite("M, 360,2300", pFile)
            ' JIS05210 ends the run of single-load blocks at the top of the method. The next
            ' block, JIS0711B, runs six calls.
            If FD.ワーク有("JIS05210", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS05210") Then
                    返り値 = False
                End If
                FD.DJI様式("Y0502H")
            End If

            ' In group 0711, the file of each pair handled first takes five numbered loads plus
            ' DJIY07F15 and registers the code ending in F. The second file takes only DJIALL13
            ' and registers the same code without the F. Letter pairs B/A, D/C, F/E, H/G, J/I and
            ' L/K map to form numbers 11 to 16; for example, JIS0711D gives Y070112F and JIS0711C
            ' gives Y070112.
            cm2.TaskWrite("M, 365,2300", pFile)
            ' In every 0711 pair, the F file is handled before its plain partner. JIS0711B at code
            ' 365 comes before JIS0711A at 370, so when both exist, Y070111F reaches DJI様式 before
            ' Y070111.
            If FD.ワーク有("JIS0711B", "FILENAME", "ファイル名", "") Then
                ' The five numbered DJIY0701F calls run in the order 01 to 05 on one path. A False
                ' from any of them does not stop the next. An exception from, say, F03 skips F04,
                ' F05, DJIY07F15, this block's DJI様式 call and every block after this one.
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711B") Then
                    返り値 = False
                End If
                ' The 0711 F files and JIS08111 are the only files here that get six loads: five
                ' numbered calls plus DJIY07F15. Every other F or FZ file gets five.
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711B") Then
                    返り値 = False
                End If
                ' Every 0711 block with an F code passes "13" as the second argument. The 08 block
                ' at JIS08111 passes "09" instead, so the value belongs to each block and must be
                ' kept as is when a block is copied.
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711B", "13") Then
                    返り値 = False
                End If
                ' Registration comes after all six loads, so it runs once per file, whatever the
                ' loads returned.
                FD.DJI様式("Y070111F")
            End If

            ' Code 370 belongs to the plain partner of pair 11. Each 0711 pair uses two
            ' consecutive codes, so the twelve single-letter files use 365 to 420 and the eight
            ' suffixed files use 425 to 460.
            cm2.TaskWrite("M, 370,2300", pFile)
            ' JIS0711A is checked whether or not JIS0711B was present or loaded successfully. The
            ' two halves of a pair never depend on each other in this code.
            If FD.ワーク有("JIS0711A", "FILENAME", "ファイル名", "") Then
                ' None of the six calls that ran on JIS0711B run on its partner; the partner gets
                ' only DJIALL13. The two files of a pair share no load call.
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711A") Then
                    返り値 = False
                End If
                ' Y070111 is the F file's code Y070111F with the final F removed. Every 0711 pair
                ' follows this, up to Y07011AF and Y07011A.
                FD.DJI様式("Y070111")
            End If

            ' Code 375 opens pair 12, where the later letter, D, plays the F role and C the plain
            ' role. The same reversed order holds in every 0711 letter pair.
            cm2.TaskWrite("M, 375,2300", pFile)
            If FD.ワーク有("JIS0711D", "FILENAME", "ファイル名", "") Then
                ' The six calls for JIS0711D are the same six, in the same order, as for JIS0711B.
                ' A change to that sequence has to be repeated in all ten 0711 F blocks to keep
                ' them alike.
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711D") Then
                    返り値 = False
                End If
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711D", "13") Then
                    返り値 = False
                End If
                ' Y070112F is passed after all six loads have run, whether they returned True or
                ' False. The only failure signal left is the method's overall result.
                FD.DJI様式("Y070112F")
            End If

            ' Code 380 is for JIS0711C, the plain file of pair 12. It follows 375 for its F
            ' partner.
            cm2.TaskWrite("M, 380,2300", pFile)
            If FD.ワーク有("JIS0711C", "FILENAME", "ファイル名", "") Then
                ' JIS0711C gets only DJIALL13, the same load as every other plain 0711 file. The
                ' pair's form number shows up in the code passed below, not in the load.
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711C") Then
                    返り値 = False
                End If
                ' Y070112 arrives after Y070112F when both files exist, keeping the F-then-plain
                ' order seen in pair 11.
                FD.DJI様式("Y070112")
            End If

            ' Code 385 opens pair 13: F is the F file, E the plain one.
            cm2.TaskWrite("M, 385,2300", pFile)
            ' JIS0711F is checked independently of JIS0711D and C. A missing pair 12 does not stop
            ' pair 13 from being handled.
            If FD.ワーク有("JIS0711F", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711F") Then
                    返り値 = False
                End If
                ' The second argument stays "13" for every 0711 F file from form 11 to form 1A, so
                ' it does not follow the form number. Pair 13 is simply the one where the two
                ' happen to match.
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711F", "13") Then
                    返り値 = False
                End If
                ' Y070113F is the third F code in group 0711. The pair index goes up by one while
                ' the letters go up by two, B to D to F.
                FD.DJI様式("Y070113F")
            End If

            ' Code 390 belongs to JIS0711E, the plain partner of pair 13.
            cm2.TaskWrite("M, 390,2300", pFile)
            If FD.ワーク有("JIS0711E", "FILENAME", "ファイル名", "") Then
                ' As in every plain 0711 block, DJIALL13 runs alone here. A False from it clears
                ' the flag, but Y070113 is still passed below.
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711E") Then
                    返り値 = False
                End If
                ' Y070113 is Y070113F without the F, matching the JIS0711F block above.
                FD.DJI様式("Y070113")
            End If

            ' Code 395 opens pair 14, with H as the F file and G as the plain file.
            cm2.TaskWrite("M, 395,2300", pFile)
            ' The H file is checked before G because of the code order: 395 comes before 400.
            If FD.ワーク有("JIS0711H", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711H") Then
                    返り値 = False
                End If
                ' The same "13" goes to DJIY07F15 for pair 14. The argument is a fixed literal in
                ' every 0711 F block, not something built from the work name.
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711H", "13") Then
                    返り値 = False
                End If
                ' Y070114F is the fourth F code in group 0711. Counting from pair 11 = B/A, pair
                ' 14 takes the seventh and eighth letters, H and G.
                FD.DJI様式("Y070114F")
            End If

            ' Code 400 is for JIS0711G, the plain file of pair 14.
            cm2.TaskWrite("M, 400,2300", pFile)
            If FD.ワーク有("JIS0711G", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711G") Then
                    返り値 = False
                End If
                ' Y070114 is passed once DJIALL13 has returned, whatever it returned.
                FD.DJI様式("Y070114")
            End If

            ' Code 405 opens pair 15, whose files are J and I.
            cm2.TaskWrite("M, 405,2300", pFile)
            ' JIS0711J takes the full six-call sequence, the same as every other letter-pair F
            ' file in 0711.
            If FD.ワーク有("JIS0711J", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711J") Then
                    返り値 = False
                End If
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711J", "13") Then
                    返り値 = False
                End If
                ' Y070115F is passed after DJIY07F15 has been called with "13", or after it
                ' returned False; either way the code still goes out.
                FD.DJI様式("Y070115F")
            End If

            ' Code 410 is for JIS0711I, the plain file of pair 15.
            cm2.TaskWrite("M, 410,2300", pFile)
            If FD.ワーク有("JIS0711I", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711I") Then
                    返り値 = False
                End If
                ' Y070115 closes pair 15, which follows the same F-then-plain order as the pairs
                ' before it.
                FD.DJI様式("Y070115")
            End If

            ' Code 415 opens pair 16, the last single-letter pair, made of L and K.
            cm2.TaskWrite("M, 415,2300", pFile)
            ' JIS0711L is the last letter-named F file in group 0711. After pair 16, the names
            ' switch to a letter plus a two-digit suffix.
            If FD.ワーク有("JIS0711L", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711L") Then
                    返り値 = False
                End If
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711L", "13") Then
                    返り値 = False
                End If
                ' Y070116F is the highest numbered F code of the single-letter 0711 files. The
                ' suffixed files below continue with forms 17 to 1A.
                FD.DJI様式("Y070116F")
            End If

            ' Code 420 is for JIS0711K and is the last code of the single-letter pairs. Suffixed
            ' files start at 425.
            cm2.TaskWrite("M, 420,2300", pFile)
            If FD.ワーク有("JIS0711K", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711K") Then
                    返り値 = False
                End If
                ' Y070116 is the plain code of pair 16. JIS0711K takes it after its single
                ' DJIALL13 load.
                FD.DJI様式("Y070116")
            End If

            ' From here the work names carry a two-digit suffix from 07 to 10, and the form code's
            ' last character follows it: 07 gives 7, 08 gives 8, 09 gives 9 and 10 gives A. So
            ' JIS0711B10 registers Y07011AF.
            cm2.TaskWrite("M, 425,2300", pFile)
            ' The suffixed files go back to letters B and A. B07 and A07 form pair 7, so the F
            ' file keeps letter B and only the suffix changes from pair to pair.
            If FD.ワーク有("JIS0711B07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711B07") Then
                    返り値 = False
                End If
                ' The suffixed F files also pass "13" to DJIY07F15, even though their form numbers
                ' run from 17 to 1A.
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711B07", "13") Then
                    返り値 = False
                End If
                ' Y070117F comes from suffix 07: the last digit of the suffix becomes the seventh
                ' character of the code.
                FD.DJI様式("Y070117F")
            End If

            ' Code 430 is for JIS0711A07, the plain partner of pair 7.
            cm2.TaskWrite("M, 430,2300", pFile)
            If FD.ワーク有("JIS0711A07", "FILENAME", "ファイル名", "") Then
                ' The A07 file gets DJIALL13 alone, just as the letter-only A file did for pair
                ' 11.
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711A07") Then
                    返り値 = False
                End If
                ' Y070117 is Y070117F without the final F.
                FD.DJI様式("Y070117")
            End If

            ' Code 435 opens suffix 08: B08 first, then A08.
            cm2.TaskWrite("M, 435,2300", pFile)
            ' JIS0711B08 is checked whatever happened with the 07 files. Each suffix stands on its
            ' own.
            If FD.ワーク有("JIS0711B08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711B08", "13") Then
                    返り値 = False
                End If
                ' Suffix 08 turns into the character 8, so the code passed is Y070118F.
                FD.DJI様式("Y070118F")
            End If

            ' Code 440 is for JIS0711A08.
            cm2.TaskWrite("M, 440,2300", pFile)
            If FD.ワーク有("JIS0711A08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711A08") Then
                    返り値 = False
                End If
                ' Y070118 is passed after JIS0711A08's single load.
                FD.DJI様式("Y070118")
            End If

            ' Code 445 opens suffix 09.
            cm2.TaskWrite("M, 445,2300", pFile)
            If FD.ワーク有("JIS0711B09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711B09", "13") Then
                    返り値 = False
                End If
                ' Suffix 09 gives Y070119F. The code is eight characters long, the same as
                ' Y070111F at the start of the group.
                FD.DJI様式("Y070119F")
            End If

            ' Code 450 is for JIS0711A09.
            cm2.TaskWrite("M, 450,2300", pFile)
            If FD.ワーク有("JIS0711A09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711A09") Then
                    返り値 = False
                End If
                ' Y070119 is the plain code for suffix 09.
                FD.DJI様式("Y070119")
            End If

            ' Code 455 opens suffix 10, the last pair in group 0711.
            cm2.TaskWrite("M, 455,2300", pFile)
            ' JIS0711B10 is the last file in this method checked with the DJIY0701F calls.
            If FD.ワーク有("JIS0711B10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0701F01(gPATH + "\" + "JIS0711B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F02(gPATH + "\" + "JIS0711B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F03(gPATH + "\" + "JIS0711B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F04(gPATH + "\" + "JIS0711B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0701F05(gPATH + "\" + "JIS0711B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY07F15(gPATH + "\" + "JIS0711B10", "13") Then
                    返り値 = False
                End If
                ' Suffix 10 becomes the single character A, so the code is Y07011AF, eight
                ' characters like Y070119F. Writing the digits out would give the nine-character
                ' Y0701110F.
                FD.DJI様式("Y07011AF")
            End If

            ' Code 460 is the last 0711 code. The next block jumps to 555, so codes 465 to 550 are
            ' not used anywhere in this method.
            cm2.TaskWrite("M, 460,2300", pFile)
            If FD.ワーク有("JIS0711A10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0711A10") Then
                    返り値 = False
                End If
                ' Y07011A is Y07011AF without the F and closes group 0711.
                FD.DJI様式("Y07011A")
            End If

            ' Group 0721 uses the FZ loads and three files per form number. The first file
            ' registers the F code, the second the FZ code, and the third, loaded with DJIALL13,
            ' the plain code; JIS0721B, C and A give Y070211F, Y070211FZ and Y070211. The letters
            ' follow the same rotation for numbers 12 to 16: E F D, H I G, K L J, N O M, Q R P.
            cm2.TaskWrite("M, 555,2300", pFile)
            ' Group 0721 has no DJIY07F15 step. Each of its F and FZ files runs DJIY0702FZ01 to
            ' FZ05 only, five calls in number order.
            If FD.ワーク有("JIS0721B", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721B") Then
                    返り値 = False
                End If
                ' Y070211F is the first code in this group. Its FZ partner and its plain partner
                ' follow at codes 560 and 565.
                FD.DJI様式("Y070211F")
            End If

            ' Code 560 is for the second file of triple 11. Each 0721 triple uses three
            ' consecutive codes.
            cm2.TaskWrite("M, 560,2300", pFile)
            If FD.ワーク有("JIS0721C", "FILENAME", "ファイル名", "") Then
                ' JIS0721C runs the same five FZ loads as JIS0721B, on its own path. Nothing in
                ' this code passes anything from one block's loads to the next.
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721C") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721C") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721C") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721C") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721C") Then
                    返り値 = False
                End If
                ' Y070211FZ adds a Z to the F code of the same triple. FZ codes appear only in
                ' groups 0721 and 0802.
                FD.DJI様式("Y070211FZ")
            End If

            ' Code 565 is for the plain file of triple 11, which comes last in every 0721 triple.
            cm2.TaskWrite("M, 565,2300", pFile)
            If FD.ワーク有("JIS0721A", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721A") Then
                    返り値 = False
                End If
                ' Y070211 completes triple 11. When all three files exist, the order passed to
                ' DJI様式 is F, FZ, plain.
                FD.DJI様式("Y070211")
            End If

            ' Code 570 opens triple 12: E, F, D.
            cm2.TaskWrite("M, 570,2300", pFile)
            If FD.ワーク有("JIS0721E", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721E") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721E") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721E") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721E") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721E") Then
                    返り値 = False
                End If
                ' Y070212F is passed for JIS0721E. In group 0721 the letter in the work name is
                ' not the letter in the code; E yields F.
                FD.DJI様式("Y070212F")
            End If

            ' Code 575 is for JIS0721F, the FZ file of triple 12.
            cm2.TaskWrite("M, 575,2300", pFile)
            If FD.ワーク有("JIS0721F", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721F") Then
                    返り値 = False
                End If
                ' Y070212FZ goes out for JIS0721F. In this group a work name ending in F registers
                ' an FZ code, not an F code.
                FD.DJI様式("Y070212FZ")
            End If

            ' Code 580 is for JIS0721D, the plain file of triple 12.
            cm2.TaskWrite("M, 580,2300", pFile)
            If FD.ワーク有("JIS0721D", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721D") Then
                    返り値 = False
                End If
                ' Y070212 closes triple 12.
                FD.DJI様式("Y070212")
            End If

            ' Code 585 opens triple 13: H, I, G.
            cm2.TaskWrite("M, 585,2300", pFile)
            If FD.ワーク有("JIS0721H", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721H") Then
                    返り値 = False
                End If
                ' Y070213F is passed for JIS0721H.
                FD.DJI様式("Y070213F")
            End If

            ' Code 590 is for JIS0721I, the FZ file of triple 13.
            cm2.TaskWrite("M, 590,2300", pFile)
            If FD.ワーク有("JIS0721I", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721I") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721I") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721I") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721I") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721I") Then
                    返り値 = False
                End If
                ' Y070213FZ is passed for JIS0721I after its five FZ loads.
                FD.DJI様式("Y070213FZ")
            End If

            ' Code 595 is for JIS0721G, the plain file of triple 13.
            cm2.TaskWrite("M, 595,2300", pFile)
            If FD.ワーク有("JIS0721G", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721G") Then
                    返り値 = False
                End If
                ' Y070213 closes triple 13.
                FD.DJI様式("Y070213")
            End If

            ' Code 600 opens triple 14: K, L, J.
            cm2.TaskWrite("M, 600,2300", pFile)
            If FD.ワーク有("JIS0721K", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721K") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721K") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721K") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721K") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721K") Then
                    返り値 = False
                End If
                ' Y070214F is passed for JIS0721K.
                FD.DJI様式("Y070214F")
            End If

            ' Code 605 is for JIS0721L, the FZ file of triple 14.
            cm2.TaskWrite("M, 605,2300", pFile)
            If FD.ワーク有("JIS0721L", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721L") Then
                    返り値 = False
                End If
                ' Y070214FZ is passed for JIS0721L.
                FD.DJI様式("Y070214FZ")
            End If

            ' Code 610 is for JIS0721J, the plain file of triple 14.
            cm2.TaskWrite("M, 610,2300", pFile)
            If FD.ワーク有("JIS0721J", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721J") Then
                    返り値 = False
                End If
                ' Y070214 closes triple 14.
                FD.DJI様式("Y070214")
            End If

            ' Code 615 opens triple 15: N, O, M.
            cm2.TaskWrite("M, 615,2300", pFile)
            If FD.ワーク有("JIS0721N", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721N") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721N") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721N") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721N") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721N") Then
                    返り値 = False
                End If
                ' Y070215F is passed for JIS0721N.
                FD.DJI様式("Y070215F")
            End If

            ' Code 620 is for JIS0721O, the FZ file of triple 15. Here the work-name letter is the
            ' capital O.
            cm2.TaskWrite("M, 620,2300", pFile)
            If FD.ワーク有("JIS0721O", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721O") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721O") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721O") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721O") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721O") Then
                    返り値 = False
                End If
                ' Y070215FZ is passed for JIS0721O.
                FD.DJI様式("Y070215FZ")
            End If

            ' Code 625 is for JIS0721M, the plain file of triple 15.
            cm2.TaskWrite("M, 625,2300", pFile)
            If FD.ワーク有("JIS0721M", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721M") Then
                    返り値 = False
                End If
                ' Y070215 closes triple 15.
                FD.DJI様式("Y070215")
            End If

            ' Code 630 opens triple 16, the last single-letter triple: Q, R, P.
            cm2.TaskWrite("M, 630,2300", pFile)
            If FD.ワーク有("JIS0721Q", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721Q") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721Q") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721Q") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721Q") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721Q") Then
                    返り値 = False
                End If
                ' Y070216F is passed for JIS0721Q.
                FD.DJI様式("Y070216F")
            End If

            ' Code 635 is for JIS0721R, the FZ file of triple 16.
            cm2.TaskWrite("M, 635,2300", pFile)
            If FD.ワーク有("JIS0721R", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721R") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721R") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721R") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721R") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721R") Then
                    返り値 = False
                End If
                ' Y070216FZ is passed for JIS0721R.
                FD.DJI様式("Y070216FZ")
            End If

            ' Code 640 is for JIS0721P and closes the single-letter triples. The suffixed ones
            ' start at 645.
            cm2.TaskWrite("M, 640,2300", pFile)
            If FD.ワーク有("JIS0721P", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721P") Then
                    返り値 = False
                End If
                ' Y070216 is the last plain code of the single-letter 0721 files.
                FD.DJI様式("Y070216")
            End If

            ' The suffixed 0721 files go back to letters B, C and A, and the suffix 07 to 10 picks
            ' the form number, the same way as in group 0711.
            cm2.TaskWrite("M, 645,2300", pFile)
            If FD.ワーク有("JIS0721B07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721B07") Then
                    返り値 = False
                End If
                ' Suffix 07 gives Y070217F for JIS0721B07.
                FD.DJI様式("Y070217F")
            End If

            ' Code 650 is for JIS0721C07, the FZ file of suffix 07.
            cm2.TaskWrite("M, 650,2300", pFile)
            If FD.ワーク有("JIS0721C07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721C07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721C07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721C07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721C07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721C07") Then
                    返り値 = False
                End If
                ' Y070217FZ is passed for JIS0721C07.
                FD.DJI様式("Y070217FZ")
            End If

            ' Code 655 is for JIS0721A07.
            cm2.TaskWrite("M, 655,2300", pFile)
            If FD.ワーク有("JIS0721A07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721A07") Then
                    返り値 = False
                End If
                ' Y070217 closes suffix 07 in group 0721.
                FD.DJI様式("Y070217")
            End If

            ' Code 660 opens suffix 08: B08, C08 and A08.
            cm2.TaskWrite("M, 660,2300", pFile)
            If FD.ワーク有("JIS0721B08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721B08") Then
                    返り値 = False
                End If
                ' Y070218F is passed for JIS0721B08.
                FD.DJI様式("Y070218F")
            End If

            ' Code 665 is for JIS0721C08.
            cm2.TaskWrite("M, 665,2300", pFile)
            If FD.ワーク有("JIS0721C08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721C08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721C08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721C08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721C08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721C08") Then
                    返り値 = False
                End If
                ' Y070218FZ is passed for JIS0721C08.
                FD.DJI様式("Y070218FZ")
            End If

            ' Code 670 is for JIS0721A08.
            cm2.TaskWrite("M, 670,2300", pFile)
            If FD.ワーク有("JIS0721A08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721A08") Then
                    返り値 = False
                End If
                ' Y070218 closes suffix 08.
                FD.DJI様式("Y070218")
            End If

            ' Code 675 opens suffix 09.
            cm2.TaskWrite("M, 675,2300", pFile)
            If FD.ワーク有("JIS0721B09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721B09") Then
                    返り値 = False
                End If
                ' Y070219F is passed for JIS0721B09.
                FD.DJI様式("Y070219F")
            End If

            ' Code 680 is for JIS0721C09.
            cm2.TaskWrite("M, 680,2300", pFile)
            If FD.ワーク有("JIS0721C09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721C09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721C09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721C09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721C09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721C09") Then
                    返り値 = False
                End If
                ' Y070219FZ is passed for JIS0721C09.
                FD.DJI様式("Y070219FZ")
            End If

            ' Code 685 is for JIS0721A09.
            cm2.TaskWrite("M, 685,2300", pFile)
            If FD.ワーク有("JIS0721A09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721A09") Then
                    返り値 = False
                End If
                ' Y070219 closes suffix 09.
                FD.DJI様式("Y070219")
            End If

            ' Code 690 opens suffix 10, the last triple in group 0721.
            cm2.TaskWrite("M, 690,2300", pFile)
            If FD.ワーク有("JIS0721B10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721B10") Then
                    返り値 = False
                End If
                ' Suffix 10 again becomes A, so the code is Y07021AF.
                FD.DJI様式("Y07021AF")
            End If

            ' Code 695 is for JIS0721C10, the last file in this method that runs the DJIY0702FZ
            ' calls.
            cm2.TaskWrite("M, 695,2300", pFile)
            If FD.ワーク有("JIS0721C10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702FZ01(gPATH + "\" + "JIS0721C10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ02(gPATH + "\" + "JIS0721C10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ03(gPATH + "\" + "JIS0721C10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ04(gPATH + "\" + "JIS0721C10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702FZ05(gPATH + "\" + "JIS0721C10") Then
                    返り値 = False
                End If
                ' Y07021AFZ, at nine characters, is the longest code passed to DJI様式 anywhere in
                ' this method.
                FD.DJI様式("Y07021AFZ")
            End If

            ' Code 700 is the last code of group 0721. Group 0722 starts at 840, so codes 705 to
            ' 835 are unused here.
            cm2.TaskWrite("M, 700,2300", pFile)
            If FD.ワーク有("JIS0721A10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0721A10") Then
                    返り値 = False
                End If
                ' Y07021A closes group 0721.
                FD.DJI様式("Y07021A")
            End If

            ' Group 0722 goes back to pairs and uses DJIY0702F01 to F05 in place of the FZ calls,
            ' with no DJIY07F15 step; JIS0722B gives Y070221F and JIS0722A gives Y070221.
            cm2.TaskWrite("M, 840,2300", pFile)
            ' JIS0722B gets the five DJIY0702F calls. These have no Z, and they are different
            ' methods from the FZ calls used for JIS0721B.
            If FD.ワーク有("JIS0722B", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722B") Then
                    返り値 = False
                End If
                ' Y070221F follows the two-file pattern of 0711: the F code goes to the file with
                ' the later letter, B.
                FD.DJI様式("Y070221F")
            End If

            ' Code 845 is for JIS0722A, the plain partner of pair 21.
            cm2.TaskWrite("M, 845,2300", pFile)
            If FD.ワーク有("JIS0722A", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722A") Then
                    返り値 = False
                End If
                ' Y070221 closes the first 0722 pair.
                FD.DJI様式("Y070221")
            End If

            ' Code 850 opens pair 22: D, then C.
            cm2.TaskWrite("M, 850,2300", pFile)
            If FD.ワーク有("JIS0722D", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722D") Then
                    返り値 = False
                End If
                ' Y070222F is passed for JIS0722D.
                FD.DJI様式("Y070222F")
            End If

            ' Code 855 is for JIS0722C.
            cm2.TaskWrite("M, 855,2300", pFile)
            If FD.ワーク有("JIS0722C", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722C") Then
                    返り値 = False
                End If
                ' Y070222 closes pair 22.
                FD.DJI様式("Y070222")
            End If

            ' Code 860 opens pair 23: F, then E.
            cm2.TaskWrite("M, 860,2300", pFile)
            If FD.ワーク有("JIS0722F", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722F") Then
                    返り値 = False
                End If
                ' Y070223F is passed for JIS0722F.
                FD.DJI様式("Y070223F")
            End If

            ' Code 865 is for JIS0722E.
            cm2.TaskWrite("M, 865,2300", pFile)
            If FD.ワーク有("JIS0722E", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722E") Then
                    返り値 = False
                End If
                ' Y070223 closes pair 23.
                FD.DJI様式("Y070223")
            End If

            ' Code 870 opens pair 24: H, then G.
            cm2.TaskWrite("M, 870,2300", pFile)
            If FD.ワーク有("JIS0722H", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722H") Then
                    返り値 = False
                End If
                ' Y070224F is passed for JIS0722H.
                FD.DJI様式("Y070224F")
            End If

            ' Code 875 is for JIS0722G.
            cm2.TaskWrite("M, 875,2300", pFile)
            If FD.ワーク有("JIS0722G", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722G") Then
                    返り値 = False
                End If
                ' Y070224 closes pair 24.
                FD.DJI様式("Y070224")
            End If

            ' Code 880 opens pair 25: J, then I.
            cm2.TaskWrite("M, 880,2300", pFile)
            If FD.ワーク有("JIS0722J", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722J") Then
                    返り値 = False
                End If
                ' Y070225F is passed for JIS0722J.
                FD.DJI様式("Y070225F")
            End If

            ' Code 885 is for JIS0722I.
            cm2.TaskWrite("M, 885,2300", pFile)
            If FD.ワーク有("JIS0722I", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722I") Then
                    返り値 = False
                End If
                ' Y070225 closes pair 25.
                FD.DJI様式("Y070225")
            End If

            ' Code 890 opens pair 26, the last single-letter pair: L, then K.
            cm2.TaskWrite("M, 890,2300", pFile)
            If FD.ワーク有("JIS0722L", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722L") Then
                    返り値 = False
                End If
                ' Y070226F is passed for JIS0722L.
                FD.DJI様式("Y070226F")
            End If

            ' Code 895 is for JIS0722K.
            cm2.TaskWrite("M, 895,2300", pFile)
            If FD.ワーク有("JIS0722K", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722K") Then
                    返り値 = False
                End If
                ' Y070226 closes the single-letter 0722 pairs.
                FD.DJI様式("Y070226")
            End If

            ' Code 900 starts the suffixed 0722 files with B07.
            cm2.TaskWrite("M, 900,2300", pFile)
            If FD.ワーク有("JIS0722B07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722B07") Then
                    返り値 = False
                End If
                ' Suffix 07 gives Y070227F.
                FD.DJI様式("Y070227F")
            End If

            ' Code 905 is for JIS0722A07.
            cm2.TaskWrite("M, 905,2300", pFile)
            If FD.ワーク有("JIS0722A07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722A07") Then
                    返り値 = False
                End If
                ' Y070227 closes suffix 07.
                FD.DJI様式("Y070227")
            End If

            ' Code 910 opens suffix 08.
            cm2.TaskWrite("M, 910,2300", pFile)
            If FD.ワーク有("JIS0722B08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722B08") Then
                    返り値 = False
                End If
                ' Y070228F is passed for JIS0722B08.
                FD.DJI様式("Y070228F")
            End If

            ' Code 915 is for JIS0722A08.
            cm2.TaskWrite("M, 915,2300", pFile)
            If FD.ワーク有("JIS0722A08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722A08") Then
                    返り値 = False
                End If
                ' Y070228 closes suffix 08.
                FD.DJI様式("Y070228")
            End If

            ' Code 920 opens suffix 09.
            cm2.TaskWrite("M, 920,2300", pFile)
            If FD.ワーク有("JIS0722B09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722B09") Then
                    返り値 = False
                End If
                ' Y070229F is passed for JIS0722B09.
                FD.DJI様式("Y070229F")
            End If

            ' Code 925 is for JIS0722A09.
            cm2.TaskWrite("M, 925,2300", pFile)
            If FD.ワーク有("JIS0722A09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722A09") Then
                    返り値 = False
                End If
                ' Y070229 closes suffix 09.
                FD.DJI様式("Y070229")
            End If

            ' Code 930 opens suffix 10, the last pair in group 0722.
            cm2.TaskWrite("M, 930,2300", pFile)
            If FD.ワーク有("JIS0722B10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0722B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0722B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0722B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0722B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0722B10") Then
                    返り値 = False
                End If
                ' Suffix 10 gives Y07022AF.
                FD.DJI様式("Y07022AF")
            End If

            ' Code 935 is the last 0722 code. Group 0731 starts at 1030, so codes 940 to 1025 are
            ' unused.
            cm2.TaskWrite("M, 935,2300", pFile)
            If FD.ワーク有("JIS0722A10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0722A10") Then
                    返り値 = False
                End If
                ' Y07022A closes group 0722.
                FD.DJI様式("Y07022A")
            End If

            ' Groups 0731, 0732 and 0741 use the same calls as 0722 on their own work files; only
            ' the names and form codes differ. JIS0731B gives Y070311F, JIS0732B gives Y070321F
            ' and JIS0741B gives Y070411F.
            cm2.TaskWrite("M,1030,2300", pFile)
            ' JIS0731B is the first file at a four-digit progress code. From here the code string
            ' has no padding space: "M,1030,2300".
            If FD.ワーク有("JIS0731B", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731B") Then
                    返り値 = False
                End If
                ' Y070311F is the first 0731 code. The letter pairs and suffixes map to form
                ' numbers 11 to 1A exactly as in 0722.
                FD.DJI様式("Y070311F")
            End If

            cm2.TaskWrite("M,1035,2300", pFile)
            If FD.ワーク有("JIS0731A", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0731A") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070311")
            End If

            cm2.TaskWrite("M,1040,2300", pFile)
            ' JIS0731D, the F file of pair 12, is checked at code 1040.
            If FD.ワーク有("JIS0731D", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731D") Then
                    返り値 = False
                End If
                ' Y070312F is passed for JIS0731D.
                FD.DJI様式("Y070312F")
            End If

            cm2.TaskWrite("M,1045,2300", pFile)
            If FD.ワーク有("JIS0731C", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0731C") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070312")
            End If

            cm2.TaskWrite("M,1050,2300", pFile)
            ' JIS0731F, the F file of pair 13, is checked at code 1050.
            If FD.ワーク有("JIS0731F", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731F") Then
                    返り値 = False
                End If
                ' Y070313F is passed for JIS0731F.
                FD.DJI様式("Y070313F")
            End If

            cm2.TaskWrite("M,1055,2300", pFile)
            If FD.ワーク有("JIS0731E", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0731E") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070313")
            End If

            cm2.TaskWrite("M,1060,2300", pFile)
            ' JIS0731H, the F file of pair 14, is checked at code 1060.
            If FD.ワーク有("JIS0731H", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731H") Then
                    返り値 = False
                End If
                ' Y070314F is passed for JIS0731H.
                FD.DJI様式("Y070314F")
            End If

            cm2.TaskWrite("M,1065,2300", pFile)
            If FD.ワーク有("JIS0731G", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0731G") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070314")
            End If

            cm2.TaskWrite("M,1070,2300", pFile)
            ' JIS0731J, the F file of pair 15, is checked at code 1070.
            If FD.ワーク有("JIS0731J", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731J") Then
                    返り値 = False
                End If
                ' Y070315F is passed for JIS0731J.
                FD.DJI様式("Y070315F")
            End If

            cm2.TaskWrite("M,1075,2300", pFile)
            If FD.ワーク有("JIS0731I", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0731I") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070315")
            End If

            cm2.TaskWrite("M,1080,2300", pFile)
            ' JIS0731L, the F file of pair 16, is checked at code 1080.
            If FD.ワーク有("JIS0731L", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731L") Then
                    返り値 = False
                End If
                ' Y070316F is passed for JIS0731L.
                FD.DJI様式("Y070316F")
            End If

            cm2.TaskWrite("M,1085,2300", pFile)
            If FD.ワーク有("JIS0731K", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\\" + "JIS0731K") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070316")
            End If

            cm2.TaskWrite("M,1090,2300", pFile)
            ' JIS0731B07 opens the suffixed 0731 files at code 1090.
            If FD.ワーク有("JIS0731B07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731B07") Then
                    返り値 = False
                End If
                ' Suffix 07 gives Y070317F.
                FD.DJI様式("Y070317F")
            End If

            cm2.TaskWrite("M,1095,2300", pFile)
            If FD.ワーク有("JIS0731A07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\\" + "JIS0731A07") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070317")
            End If

            cm2.TaskWrite("M,1100,2300", pFile)
            ' JIS0731B08 is checked at code 1100.
            If FD.ワーク有("JIS0731B08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731B08") Then
                    返り値 = False
                End If
                ' Y070318F is passed for JIS0731B08.
                FD.DJI様式("Y070318F")
            End If

            cm2.TaskWrite("M,1105,2300", pFile)
            If FD.ワーク有("JIS0731A08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\\" + "JIS0731A08") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070318")
            End If

            cm2.TaskWrite("M,1110,2300", pFile)
            ' JIS0731B09 is checked at code 1110.
            If FD.ワーク有("JIS0731B09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731B09") Then
                    返り値 = False
                End If
                ' Y070319F is passed for JIS0731B09.
                FD.DJI様式("Y070319F")
            End If

            cm2.TaskWrite("M,1115,2300", pFile)
            If FD.ワーク有("JIS0731A09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\\" + "JIS0731A09") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070319")
            End If

            cm2.TaskWrite("M,1120,2300", pFile)
            ' JIS0731B10 is checked at code 1120.
            If FD.ワーク有("JIS0731B10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0731B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0731B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0731B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0731B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0731B10") Then
                    返り値 = False
                End If
                ' Suffix 10 gives Y07031AF.
                FD.DJI様式("Y07031AF")
            End If

            cm2.TaskWrite("M,1125,2300", pFile)
            If FD.ワーク有("JIS0731A10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\\" + "JIS0731A10") Then
                    返り値 = False
                End If
                FD.DJI様式("Y07031A")
            End If

            ' Code 1220 opens group 0732, after a jump from 1125. Codes 1130 to 1215 are unused
            ' here.
            cm2.TaskWrite("M,1220,2300", pFile)
            If FD.ワーク有("JIS0732B", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732B") Then
                    返り値 = False
                End If
                ' Y070321F is the first 0732 code. The second half of the form number, 21, matches
                ' the 0722 numbering.
                FD.DJI様式("Y070321F")
            End If

            cm2.TaskWrite("M,1225,2300", pFile)
            If FD.ワーク有("JIS0732A", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732A") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070321")
            End If

            cm2.TaskWrite("M,1230,2300", pFile)
            If FD.ワーク有("JIS0732D", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732D") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070322F")
            End If

            cm2.TaskWrite("M,1235,2300", pFile)
            ' JIS0732C, the plain file of pair 22, is checked at code 1235.
            If FD.ワーク有("JIS0732C", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732C") Then
                    返り値 = False
                End If
                ' Y070322 is passed for JIS0732C.
                FD.DJI様式("Y070322")
            End If

            cm2.TaskWrite("M,1240,2300", pFile)
            If FD.ワーク有("JIS0732F", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732F") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070323F")
            End If

            cm2.TaskWrite("M,1245,2300", pFile)
            If FD.ワーク有("JIS0732E", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732E") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070323")
            End If

            cm2.TaskWrite("M,1250,2300", pFile)
            ' JIS0732H, the F file of pair 24, is checked at code 1250.
            If FD.ワーク有("JIS0732H", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732H") Then
                    返り値 = False
                End If
                ' Y070324F is passed for JIS0732H.
                FD.DJI様式("Y070324F")
            End If

            cm2.TaskWrite("M,1255,2300", pFile)
            If FD.ワーク有("JIS0732G", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732G") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070324")
            End If

            cm2.TaskWrite("M,1260,2300", pFile)
            If FD.ワーク有("JIS0732J", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732J") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070325F")
            End If

            cm2.TaskWrite("M,1265,2300", pFile)
            If FD.ワーク有("JIS0732I", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732I") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070325")
            End If

            cm2.TaskWrite("M,1270,2300", pFile)
            ' JIS0732L, the F file of pair 26, is checked at code 1270.
            If FD.ワーク有("JIS0732L", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732L") Then
                    返り値 = False
                End If
                ' Y070326F is passed for JIS0732L.
                FD.DJI様式("Y070326F")
            End If

            cm2.TaskWrite("M,1275,2300", pFile)
            If FD.ワーク有("JIS0732K", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732K") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070326")
            End If

            cm2.TaskWrite("M,1280,2300", pFile)
            ' JIS0732B07 opens the suffixed 0732 files at code 1280.
            If FD.ワーク有("JIS0732B07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732B07") Then
                    返り値 = False
                End If
                ' Suffix 07 gives Y070327F.
                FD.DJI様式("Y070327F")
            End If

            cm2.TaskWrite("M,1285,2300", pFile)
            If FD.ワーク有("JIS0732A07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732A07") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070327")
            End If

            cm2.TaskWrite("M,1290,2300", pFile)
            If FD.ワーク有("JIS0732B08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732B08") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070328F")
            End If

            cm2.TaskWrite("M,1295,2300", pFile)
            If FD.ワーク有("JIS0732A08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732A08") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070328")
            End If

            cm2.TaskWrite("M,1300,2300", pFile)
            If FD.ワーク有("JIS0732B09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732B09") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070329F")
            End If

            cm2.TaskWrite("M,1305,2300", pFile)
            If FD.ワーク有("JIS0732A09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732A09") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070329")
            End If

            cm2.TaskWrite("M,1310,2300", pFile)
            ' JIS0732B10 is checked at code 1310.
            If FD.ワーク有("JIS0732B10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0732B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0732B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0732B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0732B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0732B10") Then
                    返り値 = False
                End If
                ' Suffix 10 gives Y07032AF.
                FD.DJI様式("Y07032AF")
            End If

            cm2.TaskWrite("M,1315,2300", pFile)
            If FD.ワーク有("JIS0732A10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0732A10") Then
                    返り値 = False
                End If
                ' Y07032A is the last 0732 code. The next block jumps to code 1410.
                FD.DJI様式("Y07032A")
            End If

            ' Code 1410 opens group 0741, after a gap from 1315.
            cm2.TaskWrite("M,1410,2300", pFile)
            If FD.ワーク有("JIS0741B", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741B") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741B") Then
                    返り値 = False
                End If
                ' Y070411F is the first 0741 code. This group uses the same DJIY0702F calls as
                ' 0722, 0731 and 0732.
                FD.DJI様式("Y070411F")
            End If

            cm2.TaskWrite("M,1415,2300", pFile)
            If FD.ワーク有("JIS0741A", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741A") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070411")
            End If

            cm2.TaskWrite("M,1420,2300", pFile)
            If FD.ワーク有("JIS0741D", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741D") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741D") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070412F")
            End If

            cm2.TaskWrite("M,1425,2300", pFile)
            If FD.ワーク有("JIS0741C", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741C") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070412")
            End If

            cm2.TaskWrite("M,1430,2300", pFile)
            ' JIS0741F, the F file of pair 13, is checked at code 1430.
            If FD.ワーク有("JIS0741F", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741F") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741F") Then
                    返り値 = False
                End If
                ' Y070413F is passed for JIS0741F.
                FD.DJI様式("Y070413F")
            End If

            cm2.TaskWrite("M,1435,2300", pFile)
            If FD.ワーク有("JIS0741E", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741E") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070413")
            End If

            cm2.TaskWrite("M,1440,2300", pFile)
            If FD.ワーク有("JIS0741H", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741H") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741H") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070414F")
            End If

            cm2.TaskWrite("M,1445,2300", pFile)
            If FD.ワーク有("JIS0741G", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741G") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070414")
            End If

            cm2.TaskWrite("M,1450,2300", pFile)
            ' JIS0741J, the F file of pair 15, is checked at code 1450.
            If FD.ワーク有("JIS0741J", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741J") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741J") Then
                    返り値 = False
                End If
                ' Y070415F is passed for JIS0741J.
                FD.DJI様式("Y070415F")
            End If

            cm2.TaskWrite("M,1455,2300", pFile)
            If FD.ワーク有("JIS0741I", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741I") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070415")
            End If

            cm2.TaskWrite("M,1460,2300", pFile)
            If FD.ワーク有("JIS0741L", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741L") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741L") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070416F")
            End If

            cm2.TaskWrite("M,1465,2300", pFile)
            If FD.ワーク有("JIS0741K", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741K") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070416")
            End If

            cm2.TaskWrite("M,1470,2300", pFile)
            ' JIS0741B07 opens the suffixed 0741 files at code 1470.
            If FD.ワーク有("JIS0741B07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741B07") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741B07") Then
                    返り値 = False
                End If
                ' Suffix 07 gives Y070417F.
                FD.DJI様式("Y070417F")
            End If

            cm2.TaskWrite("M,1475,2300", pFile)
            If FD.ワーク有("JIS0741A07", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741A07") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070417")
            End If

            cm2.TaskWrite("M,1480,2300", pFile)
            If FD.ワーク有("JIS0741B08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741B08") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741B08") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070418F")
            End If

            cm2.TaskWrite("M,1485,2300", pFile)
            If FD.ワーク有("JIS0741A08", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741A08") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070418")
            End If

            cm2.TaskWrite("M,1490,2300", pFile)
            If FD.ワーク有("JIS0741B09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741B09") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741B09") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070419F")
            End If

            cm2.TaskWrite("M,1495,2300", pFile)
            If FD.ワーク有("JIS0741A09", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741A09") Then
                    返り値 = False
                End If
                FD.DJI様式("Y070419")
            End If

            cm2.TaskWrite("M,1500,2300", pFile)
            ' JIS0741B10 is the last file in this method that runs the DJIY0702F calls.
            If FD.ワーク有("JIS0741B10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0702F01(gPATH + "\" + "JIS0741B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F02(gPATH + "\" + "JIS0741B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F03(gPATH + "\" + "JIS0741B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F04(gPATH + "\" + "JIS0741B10") Then
                    返り値 = False
                End If
                If Not FD.DJIY0702F05(gPATH + "\" + "JIS0741B10") Then
                    返り値 = False
                End If
                ' Suffix 10 gives Y07041AF.
                FD.DJI様式("Y07041AF")
            End If

            cm2.TaskWrite("M,1505,2300", pFile)
            If FD.ワーク有("JIS0741A10", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0741A10") Then
                    返り値 = False
                End If
                ' Y07041A closes group 0741. The next code jumps from 1505 to 1600.
                FD.DJI様式("Y07041A")
            End If

            ' This is the only 08 block that adds DJIY07F15 after its five loads, and it passes
            ' "09" rather than the "13" used in group 0711.
            cm2.TaskWrite("M,1600,2300", pFile)
            ' JIS08111 is checked at code 1600. The 08 work names are all digits, with no letter
            ' pairs.
            If FD.ワーク有("JIS08111", "FILENAME", "ファイル名", "") Then
                ' The DJIY0801F calls run only on JIS08111. Every other 08 file uses the DJIY0802
                ' calls or DJIALL13.
                If Not FD.DJIY0801F01(gPATH + "\" + "JIS08111") Then
                    返り値 = False
                End If
                If Not FD.DJIY0801F02(gPATH + "\" + "JIS08111") Then
                    返り値 = False
                End If
                If Not FD.DJIY0801F03(gPATH + "\" + "JIS08111") Then
                    返り値 = False
                End If
                If Not FD.DJIY0801F04(gPATH + "\" + "JIS08111") Then
                    返り値 = False
                End If
                If Not FD.DJIY0801F05(gPATH + "\" + "JIS08111") Then
                    返り値 = False
                End If
                If Not FD.DJIY07F15(gPATH + "\" + "JIS08111", "09") Then
                    返り値 = False
                End If
                ' Y0801F has six characters, two fewer than Y070111F. The 08 codes leave out the
                ' sub-number that the 07 codes carry.
                FD.DJI様式("Y0801F")
            End If

            cm2.TaskWrite("M,1605,2300", pFile)
            ' JIS08110, the file ending in 0, gets DJIALL13 alone. In this group the final digit
            ' of the work name separates the plain file from the F file.
            If FD.ワーク有("JIS08110", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS08110") Then
                    返り値 = False
                End If
                ' Y0801 is Y0801F without the F.
                FD.DJI様式("Y0801")
            End If

            ' Code 1610 is for the first of three 0802 files. This group uses the F, FZ and plain
            ' triple of group 0721, with digits in place of letters.
            cm2.TaskWrite("M,1610,2300", pFile)
            ' JIS08211 and JIS08212 both go through the FZ loads and register Y08021F and
            ' Y08021FZ. JIS08210 follows with the plain Y08021.
            If FD.ワーク有("JIS08211", "FILENAME", "ファイル名", "") Then
                ' DJIY0802FZ01 to FZ05 run only for JIS08211 and JIS08212. The later 08 files use
                ' DJIY0802F01 to F05 instead.
                If Not FD.DJIY0802FZ01(gPATH + "\" + "JIS08211") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802FZ02(gPATH + "\" + "JIS08211") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802FZ03(gPATH + "\" + "JIS08211") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802FZ04(gPATH + "\" + "JIS08211") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802FZ05(gPATH + "\" + "JIS08211") Then
                    返り値 = False
                End If
                ' Y08021F is passed for the file ending in 1.
                FD.DJI様式("Y08021F")
            End If

            cm2.TaskWrite("M,1615,2300", pFile)
            ' JIS08212, ending in 2, takes the FZ role that letter C took in 0721.
            If FD.ワーク有("JIS08212", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0802FZ01(gPATH + "\" + "JIS08212") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802FZ02(gPATH + "\" + "JIS08212") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802FZ03(gPATH + "\" + "JIS08212") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802FZ04(gPATH + "\" + "JIS08212") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802FZ05(gPATH + "\" + "JIS08212") Then
                    返り値 = False
                End If
                ' Y08021FZ is passed for JIS08212.
                FD.DJI様式("Y08021FZ")
            End If

            cm2.TaskWrite("M,1620,2300", pFile)
            ' JIS08210, ending in 0, is the plain file of the 0802 triple.
            If FD.ワーク有("JIS08210", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS08210") Then
                    返り値 = False
                End If
                ' Y08021 closes the 0802 triple.
                FD.DJI様式("Y08021")
            End If

            cm2.TaskWrite("M,1625,2300", pFile)
            ' From JIS08221 on, the 08 group uses the DJIY0802F calls without Z and works in pairs
            ' again. A name ending in 1 registers the F code, and the name ending in 0 registers
            ' the plain code.
            If FD.ワーク有("JIS08221", "FILENAME", "ファイル名", "") Then
                ' DJIY0802F01 to F05 serve JIS08221, 08311, 08321 and 08411 alike, so a change to
                ' them affects four forms.
                If Not FD.DJIY0802F01(gPATH + "\" + "JIS08221") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F02(gPATH + "\" + "JIS08221") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F03(gPATH + "\" + "JIS08221") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F04(gPATH + "\" + "JIS08221") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F05(gPATH + "\" + "JIS08221") Then
                    返り値 = False
                End If
                ' Y08022F is passed for JIS08221.
                FD.DJI様式("Y08022F")
            End If

            cm2.TaskWrite("M,1630,2300", pFile)
            ' JIS08220 is checked at code 1630 and gets DJIALL13 alone.
            If FD.ワーク有("JIS08220", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS08220") Then
                    返り値 = False
                End If
                ' Y08022 closes the pair.
                FD.DJI様式("Y08022")
            End If

            cm2.TaskWrite("M,1635,2300", pFile)
            ' JIS08311 is checked at code 1635 and uses the same five calls as JIS08221.
            If FD.ワーク有("JIS08311", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0802F01(gPATH + "\" + "JIS08311") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F02(gPATH + "\" + "JIS08311") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F03(gPATH + "\" + "JIS08311") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F04(gPATH + "\" + "JIS08311") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F05(gPATH + "\" + "JIS08311") Then
                    返り値 = False
                End If
                ' Y08031F is passed for JIS08311.
                FD.DJI様式("Y08031F")
            End If

            cm2.TaskWrite("M,1640,2300", pFile)
            ' JIS08310 is the plain partner and is checked at code 1640.
            If FD.ワーク有("JIS08310", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS08310") Then
                    返り値 = False
                End If
                ' Y08031 closes the pair.
                FD.DJI様式("Y08031")
            End If

            cm2.TaskWrite("M,1645,2300", pFile)
            ' JIS08321 is checked at code 1645.
            If FD.ワーク有("JIS08321", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0802F01(gPATH + "\" + "JIS08321") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F02(gPATH + "\" + "JIS08321") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F03(gPATH + "\" + "JIS08321") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F04(gPATH + "\" + "JIS08321") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F05(gPATH + "\" + "JIS08321") Then
                    返り値 = False
                End If
                ' Y08032F is passed for JIS08321.
                FD.DJI様式("Y08032F")
            End If

            cm2.TaskWrite("M,1650,2300", pFile)
            ' JIS08320 is checked at code 1650.
            If FD.ワーク有("JIS08320", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS08320") Then
                    返り値 = False
                End If
                ' Y08032 closes the pair.
                FD.DJI様式("Y08032")
            End If

            cm2.TaskWrite("M,1655,2300", pFile)
            ' JIS08411 is checked at code 1655.
            If FD.ワーク有("JIS08411", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0802F01(gPATH + "\" + "JIS08411") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F02(gPATH + "\" + "JIS08411") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F03(gPATH + "\" + "JIS08411") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F04(gPATH + "\" + "JIS08411") Then
                    返り値 = False
                End If
                If Not FD.DJIY0802F05(gPATH + "\" + "JIS08411") Then
                    返り値 = False
                End If
                ' JIS08411 gives Y0804F, not Y08041F, so its code cannot be built by the rule that
                ' turns JIS08311 into Y08031F.
                FD.DJI様式("Y0804F")
            End If

            cm2.TaskWrite("M,1660,2300", pFile)
            ' JIS08410 is checked at code 1660, the last code of group 08.
            If FD.ワーク有("JIS08410", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS08410") Then
                    返り値 = False
                End If
                ' Y0804 closes group 08. Group 06 follows directly at 1665.
                FD.DJI様式("Y0804")
            End If

            ' Group 06 uses its own loads, and the number of calls differs by form. JIS06110 takes
            ' three, JIS06112 one, the 0611 letters A, C, E and G four each, and B, D, F and H two
            ' each. A name ending in 2 or a letter from the second set registers the code ending
            ' in Z; for example, JIS0611B gives Y060111Z.
            cm2.TaskWrite("M,1665,2300", pFile)
            ' JIS06110 takes DJIY0601101 to DJIY0601103, three calls in number order.
            If FD.ワーク有("JIS06110", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY0601101(gPATH + "\" + "JIS06110") Then
                    返り値 = False
                End If
                If Not FD.DJIY0601102(gPATH + "\" + "JIS06110") Then
                    返り値 = False
                End If
                If Not FD.DJIY0601103(gPATH + "\" + "JIS06110") Then
                    返り値 = False
                End If
                ' Y06011 has no F or Z, as does every 06 code for a file ending in 0 or with the
                ' letters A, C, E or G.
                FD.DJI様式("Y06011")
            End If

            cm2.TaskWrite("M,1670,2300", pFile)
            ' JIS06112 takes DJIY06011Z01 alone, the only load that the JIS06212 block below also
            ' uses.
            If FD.ワーク有("JIS06112", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY06011Z01(gPATH + "\" + "JIS06112") Then
                    返り値 = False
                End If
                ' Y06011Z is passed for JIS06112.
                FD.DJI様式("Y06011Z")
            End If

            cm2.TaskWrite("M,1675,2300", pFile)
            ' The letters A, C, E and G all take the four DJIY06011101 to 104 calls. Only the form
            ' code tells them apart.
            If FD.ワーク有("JIS0611A", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY06011101(gPATH + "\" + "JIS0611A") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011102(gPATH + "\" + "JIS0611A") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011103(gPATH + "\" + "JIS0611A") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011104(gPATH + "\" + "JIS0611A") Then
                    返り値 = False
                End If
                ' JIS0611A gives Y060111, with form number 11. Here each letter pair maps to one
                ' form number, and the second letter gets the Z code.
                FD.DJI様式("Y060111")
            End If

            cm2.TaskWrite("M,1680,2300", pFile)
            If FD.ワーク有("JIS0611B", "FILENAME", "ファイル名", "") Then
                ' The letters B, D, F and H all take DJIY060111Z01 and Z02.
                If Not FD.DJIY060111Z01(gPATH + "\" + "JIS0611B") Then
                    返り値 = False
                End If
                If Not FD.DJIY060111Z02(gPATH + "\" + "JIS0611B") Then
                    返り値 = False
                End If
                ' Y060111Z is passed for JIS0611B.
                FD.DJI様式("Y060111Z")
            End If

            cm2.TaskWrite("M,1685,2300", pFile)
            ' JIS0611C is checked at code 1685 and gets the same four calls as JIS0611A.
            If FD.ワーク有("JIS0611C", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY06011101(gPATH + "\" + "JIS0611C") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011102(gPATH + "\" + "JIS0611C") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011103(gPATH + "\" + "JIS0611C") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011104(gPATH + "\" + "JIS0611C") Then
                    返り値 = False
                End If
                ' Y060112 is passed for JIS0611C.
                FD.DJI様式("Y060112")
            End If

            cm2.TaskWrite("M,1690,2300", pFile)
            ' JIS0611D is checked at code 1690.
            If FD.ワーク有("JIS0611D", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY060111Z01(gPATH + "\" + "JIS0611D") Then
                    返り値 = False
                End If
                If Not FD.DJIY060111Z02(gPATH + "\" + "JIS0611D") Then
                    返り値 = False
                End If
                ' Y060112Z is passed for JIS0611D.
                FD.DJI様式("Y060112Z")
            End If

            cm2.TaskWrite("M,1695,2300", pFile)
            ' JIS0611E is checked at code 1695.
            If FD.ワーク有("JIS0611E", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY06011101(gPATH + "\" + "JIS0611E") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011102(gPATH + "\" + "JIS0611E") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011103(gPATH + "\" + "JIS0611E") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011104(gPATH + "\" + "JIS0611E") Then
                    返り値 = False
                End If
                ' Y060113 is passed for JIS0611E.
                FD.DJI様式("Y060113")
            End If

            cm2.TaskWrite("M,1700,2300", pFile)
            ' JIS0611F is checked at code 1700.
            If FD.ワーク有("JIS0611F", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY060111Z01(gPATH + "\" + "JIS0611F") Then
                    返り値 = False
                End If
                If Not FD.DJIY060111Z02(gPATH + "\" + "JIS0611F") Then
                    返り値 = False
                End If
                ' Y060113Z is passed for JIS0611F.
                FD.DJI様式("Y060113Z")
            End If

            cm2.TaskWrite("M,1705,2300", pFile)
            ' JIS0611G is checked at code 1705.
            If FD.ワーク有("JIS0611G", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY06011101(gPATH + "\" + "JIS0611G") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011102(gPATH + "\" + "JIS0611G") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011103(gPATH + "\" + "JIS0611G") Then
                    返り値 = False
                End If
                If Not FD.DJIY06011104(gPATH + "\" + "JIS0611G") Then
                    返り値 = False
                End If
                ' Y060114 is passed for JIS0611G.
                FD.DJI様式("Y060114")
            End If

            cm2.TaskWrite("M,1710,2300", pFile)
            ' JIS0611H is checked at code 1710, the last code of the 0611 files.
            If FD.ワーク有("JIS0611H", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY060111Z01(gPATH + "\" + "JIS0611H") Then
                    返り値 = False
                End If
                If Not FD.DJIY060111Z02(gPATH + "\" + "JIS0611H") Then
                    返り値 = False
                End If
                ' Y060114Z is passed for JIS0611H.
                FD.DJI様式("Y060114Z")
            End If

            ' Code 1745 follows 1710, so codes 1715 to 1740 are unused in this method.
            cm2.TaskWrite("M,1745,2300", pFile)
            If FD.ワーク有("JIS06120", "FILENAME", "ファイル名", "") Then
                ' JIS06120 and the later JIS06220 run the same two calls and register Y06012 and
                ' Y06022. A change to DJIY0601201 or DJIY0601202 affects both forms.
                If Not FD.DJIY0601201(gPATH + "\" + "JIS06120") Then
                    返り値 = False
                End If
                ' DJIY0601202 runs after DJIY0601201 even when 201 returned False, the same as
                ' every other pair of calls here.
                If Not FD.DJIY0601202(gPATH + "\" + "JIS06120") Then
                    返り値 = False
                End If
                ' Y06012 is passed for JIS06120.
                FD.DJI様式("Y06012")
            End If

            ' Code 1750 is for the first of the four 0612 letter files, which take codes 1750 to
            ' 1765.
            cm2.TaskWrite("M,1750,2300", pFile)
            ' The 0612 files A to D all use the same three calls and differ only in form code,
            ' Y060121 to Y060124.
            If FD.ワーク有("JIS0612A", "FILENAME", "ファイル名", "") Then
                ' DJIY06012101 to 103 serve all four 0612 letter files.
                If Not FD.DJIY06012101(gPATH + "\" + "JIS0612A") Then
                    返り値 = False
                End If
                If Not FD.DJIY06012102(gPATH + "\" + "JIS0612A") Then
                    返り値 = False
                End If
                If Not FD.DJIY06012103(gPATH + "\" + "JIS0612A") Then
                    返り値 = False
                End If
                ' Y060121 is passed for JIS0612A. Each letter maps straight to the next digit: B
                ' to 2, C to 3, D to 4.
                FD.DJI様式("Y060121")
            End If

            cm2.TaskWrite("M,1755,2300", pFile)
            ' JIS0612B is checked at code 1755.
            If FD.ワーク有("JIS0612B", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY06012101(gPATH + "\" + "JIS0612B") Then
                    返り値 = False
                End If
                If Not FD.DJIY06012102(gPATH + "\" + "JIS0612B") Then
                    返り値 = False
                End If
                If Not FD.DJIY06012103(gPATH + "\" + "JIS0612B") Then
                    返り値 = False
                End If
                ' Y060122 is passed for JIS0612B.
                FD.DJI様式("Y060122")
            End If

            cm2.TaskWrite("M,1760,2300", pFile)
            ' JIS0612C is checked at code 1760.
            If FD.ワーク有("JIS0612C", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY06012101(gPATH + "\" + "JIS0612C") Then
                    返り値 = False
                End If
                If Not FD.DJIY06012102(gPATH + "\" + "JIS0612C") Then
                    返り値 = False
                End If
                If Not FD.DJIY06012103(gPATH + "\" + "JIS0612C") Then
                    返り値 = False
                End If
                ' Y060123 is passed for JIS0612C.
                FD.DJI様式("Y060123")
            End If

            cm2.TaskWrite("M,1765,2300", pFile)
            ' JIS0612D is checked at code 1765.
            If FD.ワーク有("JIS0612D", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIY06012101(gPATH + "\" + "JIS0612D") Then
                    返り値 = False
                End If
                If Not FD.DJIY06012102(gPATH + "\" + "JIS0612D") Then
                    返り値 = False
                End If
                If Not FD.DJIY06012103(gPATH + "\" + "JIS0612D") Then
                    返り値 = False
                End If
                ' Y060124 is passed for JIS0612D. The next code jumps to 1785.
                FD.DJI様式("Y060124")
            End If

            ' Code 1785 is for JIS06210, after the gap from 1765.
            cm2.TaskWrite("M,1785,2300", pFile)
            ' JIS06210 and JIS06212 reuse the DJIY0601 and DJIY06011Z calls from the 0601 files,
            ' registering Y06021 and Y06021Z. Those calls therefore feed both 0601 and 0602 forms.
            If FD.ワーク有("JIS06210", "FILENAME", "ファイル名", "") Then
                ' DJIY0601101 is called here for JIS06210, after possibly having run for JIS06110
                ' much earlier in the same walk.
                If Not FD.DJIY0601101(gPATH + "\" + "JIS06210") Then
                    返り値 = False
                End If
                If Not FD.DJIY0601102(gPATH + "\" + "JIS06210") Then
                    返り値 = False
                End If
                If Not FD.DJIY0601103(gPATH + "\" + "JIS06210") Then
                    返り値 = False
                End If
                ' Y06021 is passed for JIS06210.
                FD.DJI様式("Y06021")
            End If

            cm2.TaskWrite("M,1790,2300", pFile)
            If FD.ワーク有("JIS06212", "FILENAME", "ファイル名", "") Then
                ' DJIY06011Z01 runs a second time in this walk, now on JIS06212.
                If Not FD.DJIY06011Z01(gPATH + "\" + "JIS06212") Then
                    返り値 = False
                End If
                ' Y06021Z is passed for JIS06212.
                FD.DJI様式("Y06021Z")
            End If

            cm2.TaskWrite("M,1795,2300", pFile)
            If FD.ワーク有("JIS06220", "FILENAME", "ファイル名", "") Then
                ' JIS06220 is checked at code 1795.
                If Not FD.DJIY0601201(gPATH + "\" + "JIS06220") Then
                    返り値 = False
                End If
                If Not FD.DJIY0601202(gPATH + "\" + "JIS06220") Then
                    返り値 = False
                End If
                ' Y06022 is passed for JIS06220.
                FD.DJI様式("Y06022")
            End If

            cm2.TaskWrite("M,1800,2300", pFile)
            ' JIS06310 takes five loads, JIS06312 one and JIS06320 four; each has its own DJIY0603
            ' calls.
            If FD.ワーク有("JIS06310", "FILENAME", "ファイル名", "") Then
                ' DJIY0603101 to 105 are five calls used only by JIS06310, the most loads of any
                ' 06 file.
                If Not FD.DJIY0603101(gPATH + "\" + "JIS06310") Then
                    返り値 = False
                End If
                If Not FD.DJIY0603102(gPATH + "\" + "JIS06310") Then
                    返り値 = False
                End If
                If Not FD.DJIY0603103(gPATH + "\" + "JIS06310") Then
                    返り値 = False
                End If
                If Not FD.DJIY0603104(gPATH + "\" + "JIS06310") Then
                    返り値 = False
                End If
                If Not FD.DJIY0603105(gPATH + "\" + "JIS06310") Then
                    返り値 = False
                End If
                ' Y06031 is passed for JIS06310.
                FD.DJI様式("Y06031")
            End If

            cm2.TaskWrite("M,1805,2300", pFile)
            If FD.ワーク有("JIS06312", "FILENAME", "ファイル名", "") Then
                ' JIS06312 takes a single Z load, in line with JIS06112 and JIS06212.
                If Not FD.DJIY06031Z01(gPATH + "\" + "JIS06312") Then
                    返り値 = False
                End If
                ' Y06031Z is passed for JIS06312.
                FD.DJI様式("Y06031Z")
            End If

            cm2.TaskWrite("M,1810,2300", pFile)
            If FD.ワーク有("JIS06320", "FILENAME", "ファイル名", "") Then
                ' DJIY0603201 to 204 run only on JIS06320.
                If Not FD.DJIY0603201(gPATH + "\" + "JIS06320") Then
                    返り値 = False
                End If
                If Not FD.DJIY0603202(gPATH + "\" + "JIS06320") Then
                    返り値 = False
                End If
                If Not FD.DJIY0603203(gPATH + "\" + "JIS06320") Then
                    返り値 = False
                End If
                If Not FD.DJIY0603204(gPATH + "\" + "JIS06320") Then
                    返り値 = False
                End If
                ' Y06032 is passed for JIS06320.
                FD.DJI様式("Y06032")
            End If

            cm2.TaskWrite("M,1815,2300", pFile)
            ' From here up to JIS01200, every block is a single DJIALL13 load followed by one
            ' registration.
            If FD.ワーク有("JIS06410", "FILENAME", "ファイル名", "") Then
                ' JIS06410 is checked at code 1815, the last code of the 1785 run.
                If Not FD.DJIALL13(gPATH + "\" + "JIS06410") Then
                    返り値 = False
                End If
                ' Y64 is a three-character code, unlike the seven-character Y06xxxx codes before
                ' it.
                FD.DJI様式("Y64")
            End If

            cm2.TaskWrite("M,1820,2300", pFile)
            ' JIS09110 is checked at code 1820.
            If FD.ワーク有("JIS09110", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS09110") Then
                    返り値 = False
                End If
                ' Y09011 is passed for JIS09110.
                FD.DJI様式("Y09011")
            End If

            cm2.TaskWrite("M,1825,2300", pFile)
            ' In group 09 the letters map straight to digits, A to 1 and B to 2, with no reversed
            ' pairs as in 0711.
            If FD.ワーク有("JIS0911A", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0911A") Then
                    返り値 = False
                End If
                ' Y090111 is passed for JIS0911A.
                FD.DJI様式("Y090111")
            End If

            cm2.TaskWrite("M,1830,2300", pFile)
            If FD.ワーク有("JIS0911B", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0911B") Then
                    返り値 = False
                End If
                ' Y090112 is passed for JIS0911B.
                FD.DJI様式("Y090112")
            End If

            ' Code 1845 follows 1830, so codes 1835 and 1840 are unused.
            cm2.TaskWrite("M,1845,2300", pFile)
            If FD.ワーク有("JIS09120", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS09120") Then
                    返り値 = False
                End If
                ' Y09012 is passed for JIS09120.
                FD.DJI様式("Y09012")
            End If

            cm2.TaskWrite("M,1850,2300", pFile)
            If FD.ワーク有("JIS0912A", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0912A") Then
                    返り値 = False
                End If
                ' Y090121 is passed for JIS0912A.
                FD.DJI様式("Y090121")
            End If

            cm2.TaskWrite("M,1855,2300", pFile)
            If FD.ワーク有("JIS0912B", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS0912B") Then
                    返り値 = False
                End If
                ' Y090122 is passed for JIS0912B. The next code jumps to 1870.
                FD.DJI様式("Y090122")
            End If

            cm2.TaskWrite("M,1870,2300", pFile)
            ' JIS09210 is checked at code 1870.
            If FD.ワーク有("JIS09210", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS09210") Then
                    返り値 = False
                End If
                ' Y09021 is passed for JIS09210.
                FD.DJI様式("Y09021")
            End If

            cm2.TaskWrite("M,1875,2300", pFile)
            If FD.ワーク有("JIS09220", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS09220") Then
                    返り値 = False
                End If
                ' Y09022 is passed for JIS09220.
                FD.DJI様式("Y09022")
            End If

            cm2.TaskWrite("M,1880,2300", pFile)
            ' JIS11000 is checked at code 1880.
            If FD.ワーク有("JIS11000", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS11000") Then
                    返り値 = False
                End If
                ' Y11 is passed for JIS11000.
                FD.DJI様式("Y11")
            End If

            cm2.TaskWrite("M,1885,2300", pFile)
            If FD.ワーク有("JIS11200", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS11200") Then
                    返り値 = False
                End If
                ' Y112 is passed for JIS11200, one character longer than Y11.
                FD.DJI様式("Y112")
            End If

            cm2.TaskWrite("M,1890,2300", pFile)
            If FD.ワーク有("JIS21000", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS21000") Then
                    返り値 = False
                End If
                ' Y21 is passed for JIS21000.
                FD.DJI様式("Y21")
            End If

            cm2.TaskWrite("M,1895,2300", pFile)
            ' JIS01200 is checked at code 1895 and is the last file given the single DJIALL13
            ' load.
            If FD.ワーク有("JIS01200", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIALL13(gPATH + "\" + "JIS01200") Then
                    返り値 = False
                End If
                ' Y0102 is the last Y code in this method. The remaining codes start with B, or
                ' are absent.
                FD.DJI様式("Y0102")
            End If

            cm2.TaskWrite("M,1900,2300", pFile)
            ' The four JIS004xx blocks call DJIK loads and pass nothing to DJI様式, so these files
            ' register no form. JIS00420 takes two loads and the others take one.
            If FD.ワーク有("JIS00400", "FILENAME", "ファイル名", "") Then
                ' DJIK04041 runs only for JIS00400, and no code goes to DJI様式 afterwards. For
                ' these four files the loads are the whole block.
                If Not FD.DJIK04041(gPATH + "\" + "JIS00400") Then
                    返り値 = False
                End If
            End If

            cm2.TaskWrite("M,1905,2300", pFile)
            If FD.ワーク有("JIS00401", "FILENAME", "ファイル名", "") Then
                ' DJIK04040B runs only for JIS00401, at code 1905.
                If Not FD.DJIK04040B(gPATH + "\" + "JIS00401") Then
                    返り値 = False
                End If
            End If

            cm2.TaskWrite("M,1910,2300", pFile)
            If FD.ワーク有("JIS00420", "FILENAME", "ファイル名", "") Then
                ' JIS00420 is the only DJIK file with two loads. DJIK040512 still runs if
                ' DJIK040511 returned False.
                If Not FD.DJIK040511(gPATH + "\" + "JIS00420") Then
                    返り値 = False
                End If
                If Not FD.DJIK040512(gPATH + "\" + "JIS00420") Then
                    返り値 = False
                End If
            End If

            cm2.TaskWrite("M,1915,2300", pFile)
            If FD.ワーク有("JIS00421", "FILENAME", "ファイル名", "") Then
                ' DJIK0405B1 runs only for JIS00421, at code 1915.
                If Not FD.DJIK0405B1(gPATH + "\" + "JIS00421") Then
                    返り値 = False
                End If
            End If

            cm2.TaskWrite("M,1920,2300", pFile)
            ' The last four blocks all use DJIYB02; only the form code changes. JIS00200 gives
            ' B02, and JIS00221 to JIS00223 give B02021 to B02023.
            If FD.ワーク有("JIS00200", "FILENAME", "ファイル名", "") Then
                ' DJIYB02 is the only load shared by these last four blocks, and it is used
                ' nowhere else.
                If Not FD.DJIYB02(gPATH + "\" + "JIS00200") Then
                    返り値 = False
                End If
                ' B02 is the first code in this method that starts with B instead of Y.
                FD.DJI様式("B02")
            End If

            cm2.TaskWrite("M,1925,2300", pFile)
            If FD.ワーク有("JIS00221", "FILENAME", "ファイル名", "") Then
                ' JIS00221 is checked at code 1925.
                If Not FD.DJIYB02(gPATH + "\" + "JIS00221") Then
                    返り値 = False
                End If
                ' B02021 is passed for JIS00221.
                FD.DJI様式("B02021")
            End If

            ' The log code steps by ten here, 1925 to 1935 to 1945, instead of by five.
            cm2.TaskWrite("M,1935,2300", pFile)
            ' JIS00222 is checked at code 1935.
            If FD.ワーク有("JIS00222", "FILENAME", "ファイル名", "") Then
                If Not FD.DJIYB02(gPATH + "\" + "JIS00222") Then
                    返り値 = False
                End If
                ' B02022 is passed for JIS00222.
                FD.DJI様式("B02022")
            End If

            cm2.TaskWrite("M,1945,2300", pFile)
            If FD.ワーク有("JIS00223", "FILENAME", "ファイル名", "") Then
                ' JIS00223 is the last file checked. Once its block ends, control leaves the Try
                ' and returns the collected flag.
                If Not FD.DJIYB02(gPATH + "\" + "JIS00223") Then
                    返り値 = False
                End If
                ' B02023 is the last code passed to DJI様式 before the method returns.
                FD.DJI様式("B02023")
            End If

        Catch ex As Exception
            ' The new message is the method name followed directly by the original message. The
            ' original exception is kept as the inner exception, so its stack trace survives. The
            ' collected result is lost on this path.
            Throw New Exception("ワーク読込組合" & ex.Message, ex)
        End Try
        ' Reached only when no block threw.
        Return 返り値
    End Function
End Class
