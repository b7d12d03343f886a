' Turns one value of the page field 継続番号 into one fixed run of calls on the FPDCLASSjH30 object
' that the caller passes in, so a long output job is split into numbered batches handled one
' request at a time. The caller supplies the FD object, NENDO, TCD and the output folder. 県出力
' builds each target path from that folder and passes NENDO and TCD unchanged to every call. The
' Checked flags of 提出1 and 提出2 choose between two batch tables: 提出1 has batches "001" and "002",
' and 提出2 has batches "001" to "034". Both tables read the same 継続番号, the only state shared
' between requests. The method never moves that field from one number to the next; it writes it
' only to mark the end of a table with "100", so whatever drives the page must supply each next
' number.
Imports System.Data.SqlClient

Partial Public Class JFDMENU2
    Inherits System.Web.UI.Page

#Region "県出力"
    ''' <summary>
    ''' Writes the report files for one batch. The page field 継続番号 picks the batch, and 提出1 and 提出2
    ''' pick which set of batches applies. Every path is gPATH plus a backslash and a fixed name, so
    ''' gPATH is expected without a trailing separator. The function returns True whenever it
    ''' returns at all. Every failure leaves through the Catch as an exception, so the initial False
    ''' never reaches the caller.
    ''' </summary>
    Private Function 県出力(ByVal FD As FPDCLASSjH30, ByVal NENDO As String, ByVal TCD As String, ByVal gPATH As String) As Boolean
        県出力 = False
        ' If an FD call throws partway through a batch, the calls before it have already run and
        ' nothing here undoes them. 継続番号 is also unchanged, because each "100" assignment comes
        ' after the last call of its case. Calling again with the same number therefore repeats
        ' the whole batch from its first call.
        Try

            '選択された施設選択時の帳票出力
            If 提出1.Checked = True Then
                ' This is a string comparison, so the number must be exactly three digits with
                ' leading zeros; "2" or "02" matches nothing. There is no Case Else, so an unknown
                ' value writes nothing and the function still returns True. The same holds for
                ' "100".
                Select Case 継続番号.Value
                    ' Only the last batch of each set writes 継続番号. For every other batch the value
                    ' stays as it came in, so the next number has to be in place before the next
                    ' call, or the same batch runs again. Both blocks have a "001" case, so with
                    ' both boxes checked one call runs this case and then the 提出2 "001" case.
                    Case "001"
                        ' All seventeen JB61 calls in this batch receive the same path,
                        ' JSKB0601.KEN.
                        FD.JB61FD02(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        ' Each JB61 call gets the same three arguments in the same order: the full
                        ' file path, then NENDO, then TCD, the last two passed through untouched.
                        ' With gPATH "D:\out" the path argument is "D:\out\JSKB0601.KEN". The
                        ' string is built again for every call, so renaming the file means editing
                        ' every line of this case.
                        FD.JB61FD03(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD04(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD05(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD06(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD07(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD08(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD09(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        ' The member numbers jump from FD09 to FD21 here. The JB62 batch below
                        ' uses the same two runs, FD01 to FD09 and FD21 to FD29. The one suffix it
                        ' calls that this batch does not is FD01, so a step added to one of these
                        ' batches has a matching position in the other.
                        FD.JB61FD21(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD22(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD23(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD24(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD25(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD26(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD27(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        FD.JB61FD28(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                        ' JB61FD29 is the seventeenth and last call of this batch. Nothing after
                        ' it in the case assigns 継続番号, so when both flags are checked one request
                        ' makes 26 FD calls: these seventeen and the nine of the 提出2 "001" batch.
                        FD.JB61FD29(gPATH & "\JSKB0601.KEN", NENDO, TCD)
                    ' This is the last batch of the 提出1 set. Only after all eighteen JB62 calls
                    ' into JSKB0602.KEN return does 継続番号 become "100". No case in either block
                    ' matches "100", so later calls write nothing until the number is set again.
                    Case "002"
                        ' Next to JB61, this sequence starts one member earlier, at FD01. It then
                        ' follows the same FD02 to FD09 and FD21 to FD29 runs into its own file,
                        ' JSKB0602.KEN.
                        FD.JB62FD01(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD02(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD03(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD04(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD05(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD06(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD07(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD08(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD09(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        ' As in JB61, the suffix jumps from FD09 to FD21. From the tenth call of
                        ' this batch on, the position and the suffix differ by eleven: the tenth
                        ' call is FD21 and the eighteenth is FD29.
                        FD.JB62FD21(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD22(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD23(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD24(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD25(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD26(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD27(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        FD.JB62FD28(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        ' JB62FD29 is the last FD call before 継続番号 is overwritten. The 提出1 block
                        ' runs first, so the 提出2 block then reads "100". If the two If blocks
                        ' traded places, 提出2 would read "002" and run its own "002" batch in the
                        ' same request.
                        FD.JB62FD29(gPATH & "\JSKB0602.KEN", NENDO, TCD)
                        継続番号.Value = "100"
                End Select
            End If

            ' This block reads 継続番号 after the 提出1 block may already have changed it. With both
            ' boxes checked, 提出1's batch "002" sets "100" before this point. In that combination
            ' only "001" of this set is ever run, and cases "002" to "034" are not.
            If 提出2.Checked = True Then
                ' The 提出2 cases run without a gap from "001" to "034". The value that follows
                ' "034" is "100", not "035", and it is written only at the end of batch "034". A
                ' full pass through this table therefore takes 34 calls of this method, one per
                ' number, and the field reads "100" after the last one.
                Select Case 継続番号.Value
                    ' Batches "001" to "004" write files JSKB0401 to JSKB0420. The first argument
                    ' of JB40FD02 and of each JB41/JB43/JB44 pair equals the last two digits of
                    ' the file name: 2 goes with JSKB0402.KEN and 12 with JSKB0412.KEN. Keep the
                    ' number and the name in step when adding a file.
                    Case "001"
                        ' File 1 gets three JB40FD02 calls with 1, 2 and 3, and no FD01-style call
                        ' comes before them, unlike every later file.
                        FD.JB40FD02(1, 1, gPATH & "\JSKB0401.KEN", NENDO, TCD)
                        ' JB40FD02 takes two integers before the path. The first is the file
                        ' number and stays 1 for all three calls, matching JSKB0401. The second
                        ' steps through 1, 2 and 3. The JB44FD02 calls below use the same argument
                        ' layout.
                        FD.JB40FD02(1, 2, gPATH & "\JSKB0401.KEN", NENDO, TCD)
                        ' This is the last of the three calls that pass JSKB0401.KEN. No other
                        ' call in either Select Case passes that exact path.
                        FD.JB40FD02(1, 3, gPATH & "\JSKB0401.KEN", NENDO, TCD)

                        ' The JB44 pairs follow one pattern. When the second JB44FD01 argument is
                        ' 1, JB44FD02 follows three times for that file, with 1, 2 and 3. When it
                        ' is 300, JB44FD02 follows once, with 3. Every JB44FD01 call here passes
                        ' 887 as its third argument.
                        FD.JB44FD01(2, 1, 887, gPATH & "\JSKB0402.KEN", NENDO, TCD)
                        ' File 2's JB44FD01 call passed 1 as its second argument, so all three
                        ' step calls follow, and each repeats 2 as its first argument. In batches
                        ' "001" to "003", even-numbered files take this four-call form and
                        ' odd-numbered files take the two-call form with 300. For example, file 8
                        ' gets four calls and file 9 gets two.
                        FD.JB44FD02(2, 1, gPATH & "\JSKB0402.KEN", NENDO, TCD)
                        FD.JB44FD02(2, 2, gPATH & "\JSKB0402.KEN", NENDO, TCD)
                        ' Step 3 is the one step that both forms share. Files whose FD01 call
                        ' passed 1 end with it, and files whose FD01 call passed 300 have only it.
                        ' Every JB44 file in this method ends on a JB44FD02 call with 3.
                        FD.JB44FD02(2, 3, gPATH & "\JSKB0402.KEN", NENDO, TCD)

                        ' File 3 takes the short form: 300 as the second argument and 887 as the
                        ' third, then a single step call with 3. Batch "001" therefore makes nine
                        ' FD calls: three for file 1, four for file 2 and two for file 3.
                        FD.JB44FD01(3, 300, 887, gPATH & "\JSKB0403.KEN", NENDO, TCD)
                        FD.JB44FD02(3, 3, gPATH & "\JSKB0403.KEN", NENDO, TCD)

                    ' This batch covers files 4, 5 and 6, with the same 1 / 300 / 1 alternation as
                    ' files 1 to 3 in batch "001".
                    Case "002"
                        ' Batch "002" starts at file 4, the next number after the last file of
                        ' batch "001". It makes ten calls: four for file 4, two for file 5 and
                        ' four for file 6.
                        FD.JB44FD01(4, 1, 887, gPATH & "\JSKB0404.KEN", NENDO, TCD)
                        FD.JB44FD02(4, 1, gPATH & "\JSKB0404.KEN", NENDO, TCD)
                        FD.JB44FD02(4, 2, gPATH & "\JSKB0404.KEN", NENDO, TCD)
                        FD.JB44FD02(4, 3, gPATH & "\JSKB0404.KEN", NENDO, TCD)

                        ' File 5 is odd, so it takes the 300 form with one step call.
                        FD.JB44FD01(5, 300, 887, gPATH & "\JSKB0405.KEN", NENDO, TCD)
                        FD.JB44FD02(5, 3, gPATH & "\JSKB0405.KEN", NENDO, TCD)

                        ' File 6 returns to the four-call form. Its path ends in 06, matching the
                        ' 6 that each of its four calls passes first.
                        FD.JB44FD01(6, 1, 887, gPATH & "\JSKB0406.KEN", NENDO, TCD)
                        FD.JB44FD02(6, 1, gPATH & "\JSKB0406.KEN", NENDO, TCD)
                        FD.JB44FD02(6, 2, gPATH & "\JSKB0406.KEN", NENDO, TCD)
                        FD.JB44FD02(6, 3, gPATH & "\JSKB0406.KEN", NENDO, TCD)

                    ' This batch covers files 7, 8 and 9.
                    Case "003"
                        ' Batch "003" reverses batch "002": it opens with the two-call form for
                        ' file 7 and makes eight calls in all, in groups of two, four and two.
                        FD.JB44FD01(7, 300, 887, gPATH & "\JSKB0407.KEN", NENDO, TCD)
                        FD.JB44FD02(7, 3, gPATH & "\JSKB0407.KEN", NENDO, TCD)

                        ' File 8 is the only four-call file in batch "003".
                        FD.JB44FD01(8, 1, 887, gPATH & "\JSKB0408.KEN", NENDO, TCD)
                        FD.JB44FD02(8, 1, gPATH & "\JSKB0408.KEN", NENDO, TCD)
                        FD.JB44FD02(8, 2, gPATH & "\JSKB0408.KEN", NENDO, TCD)
                        FD.JB44FD02(8, 3, gPATH & "\JSKB0408.KEN", NENDO, TCD)

                        ' File 9 ends batch "003", and batch "004" picks up at file 12.
                        FD.JB44FD01(9, 300, 887, gPATH & "\JSKB0409.KEN", NENDO, TCD)
                        FD.JB44FD02(9, 3, gPATH & "\JSKB0409.KEN", NENDO, TCD)

                    ' This batch covers files 12, 13, 14, 15, 17, 18, 19 and 20, in that order.
                    ' Files 14 and 15 go through JB41 and file 17 through JB43; the rest use JB44.
                    Case "004"
                        ' Batch "004" is the largest of the first four, with eighteen calls over
                        ' eight files. The even and odd pattern of the earlier batches no longer
                        ' holds here: files 12 and 13 both use 300, and so do files 19 and 20.
                        FD.JB44FD01(12, 300, 887, gPATH & "\JSKB0412.KEN", NENDO, TCD)
                        FD.JB44FD02(12, 3, gPATH & "\JSKB0412.KEN", NENDO, TCD)

                        ' File 13 repeats file 12's short form, with 13 in both calls and in the
                        ' path suffix.
                        FD.JB44FD01(13, 300, 887, gPATH & "\JSKB0413.KEN", NENDO, TCD)
                        FD.JB44FD02(13, 3, gPATH & "\JSKB0413.KEN", NENDO, TCD)

                        ' The JB41 pair follows the same 300 / 887 then 3 shape as the JB44 pairs
                        ' with 300.
                        FD.JB41FD01(14, 300, 887, gPATH & "\JSKB0414.KEN", NENDO, TCD)
                        ' JB41FD02 has the same argument layout as JB44FD02: file number, step 3,
                        ' path. The prefix changes from JB44 to JB41 only for files 14 and 15.
                        FD.JB41FD02(14, 3, gPATH & "\JSKB0414.KEN", NENDO, TCD)

                        ' File 15 is the second and last JB41 file. Like file 14, it passes 300
                        ' and 887 and then step 3.
                        FD.JB41FD01(15, 300, 887, gPATH & "\JSKB0415.KEN", NENDO, TCD)
                        FD.JB41FD02(15, 3, gPATH & "\JSKB0415.KEN", NENDO, TCD)

                        ' Unlike the JB44 pairs, this one starts at 1 but is followed by a single
                        ' JB43FD02 call with 3. Its third argument is 299, not 887.
                        FD.JB43FD01(17, 1, 299, gPATH & "\JSKB0417.KEN", NENDO, TCD)
                        ' Copying a JB44 four-call block to change file 17 would add steps 1 and
                        ' 2, which this JB43 pair does not make. Keep it as two calls, with 299 in
                        ' the FD01 call.
                        FD.JB43FD02(17, 3, gPATH & "\JSKB0417.KEN", NENDO, TCD)

                        ' File 18 directly follows file 17 and is the only file in batch "004"
                        ' that gets all three step calls.
                        FD.JB44FD01(18, 1, 887, gPATH & "\JSKB0418.KEN", NENDO, TCD)
                        FD.JB44FD02(18, 1, gPATH & "\JSKB0418.KEN", NENDO, TCD)
                        FD.JB44FD02(18, 2, gPATH & "\JSKB0418.KEN", NENDO, TCD)
                        FD.JB44FD02(18, 3, gPATH & "\JSKB0418.KEN", NENDO, TCD)

                        ' Files 19 and 20 close batch "004" with two calls each. The last path
                        ' written in batches "001" to "004" is JSKB0420.KEN.
                        FD.JB44FD01(19, 300, 887, gPATH & "\JSKB0419.KEN", NENDO, TCD)
                        FD.JB44FD02(19, 3, gPATH & "\JSKB0419.KEN", NENDO, TCD)

                        FD.JB44FD01(20, 300, 887, gPATH & "\JSKB0420.KEN", NENDO, TCD)
                        FD.JB44FD02(20, 3, gPATH & "\JSKB0420.KEN", NENDO, TCD)

                    ' From this batch on, no call passes an integer file number. The arguments are
                    ' a path, NENDO and TCD, or just NENDO and TCD. The JB52 batches are the
                    ' exception: their pathless calls pass a sequence number from 1 to 6 first.
                    Case "005"
                        ' JB51FD01 to FD06 receive only NENDO and TCD. JB51FD07 is the only call
                        ' in this batch given a path (JSKB0501.KEN), and it runs last.
                        FD.JB51FD01(NENDO, TCD)
                        ' JB51FD01 to FD06 take no path, so a different gPATH changes only the
                        ' closing JB51FD07 call of this batch.
                        FD.JB51FD02(NENDO, TCD)
                        FD.JB51FD03(NENDO, TCD)
                        FD.JB51FD04(NENDO, TCD)
                        FD.JB51FD05(NENDO, TCD)
                        FD.JB51FD06(NENDO, TCD)
                        ' With gPATH "D:\out", the one path in this batch is
                        ' "D:\out\JSKB0501.KEN". If any of the six calls above throws, this call
                        ' does not run in this request.
                        FD.JB51FD07(gPATH & "\JSKB0501.KEN", NENDO, TCD)

                    ' Each of the six JB52 batches makes nineteen calls: eighteen pathless calls
                    ' that pass the sequence number, then one closing call.
                    Case "006"
                        ' Batches "006" to "011" each run one JB52 sequence, and the first
                        ' argument counts 1 to 6 across them. Only the closing call of each batch
                        ' gets a path: 1→JSKB0521, 2→JSKB0522, 3→JSKB0526, 4→JSKB0523, 5→JSKB0524,
                        ' 6→JSKB0525. From 3 on, the file suffix does not follow the argument, so
                        ' take the pairing from this list rather than computing it.
                        FD.JB52FD01(1, NENDO, TCD)
                        ' The closing JB52FD19 call takes no sequence number, only the path, NENDO
                        ' and TCD. Batches "006", "008", "009", "010" and "011" all end with this
                        ' same member, and only the file name tells their closing calls apart.
                        FD.JB52FD02(1, NENDO, TCD)
                        FD.JB52FD03(1, NENDO, TCD)
                        FD.JB52FD04(1, NENDO, TCD)
                        FD.JB52FD05(1, NENDO, TCD)
                        FD.JB52FD06(1, NENDO, TCD)
                        FD.JB52FD07(1, NENDO, TCD)
                        FD.JB52FD08(1, NENDO, TCD)
                        FD.JB52FD09(1, NENDO, TCD)
                        FD.JB52FD10(1, NENDO, TCD)
                        FD.JB52FD11(1, NENDO, TCD)
                        FD.JB52FD12(1, NENDO, TCD)
                        FD.JB52FD13(1, NENDO, TCD)
                        FD.JB52FD14(1, NENDO, TCD)
                        FD.JB52FD15(1, NENDO, TCD)
                        FD.JB52FD16(1, NENDO, TCD)
                        FD.JB52FD17(1, NENDO, TCD)
                        FD.JB52FD18(1, NENDO, TCD)
                        ' If any of the eighteen calls above throws, JB52FD19 does not run and
                        ' JSKB0521.KEN is not passed in this request. Retrying "006" repeats all
                        ' eighteen calls with 1 before it reaches this one.
                        FD.JB52FD19(gPATH & "\JSKB0521.KEN", NENDO, TCD)

                    ' Batch "007" has the same shape as the other JB52 batches, eighteen pathless
                    ' calls and one closing call. Its member suffixes are shifted by twenty: FD21
                    ' stands where the others have FD01, and FD39 where they have FD19.
                    Case "007"
                        ' This batch alone uses the JB52FD21 to FD39 names, with 2 as the
                        ' argument. The other five JB52 batches use FD01 to FD19.
                        FD.JB52FD21(2, NENDO, TCD)
                        ' Every pathless call in this batch passes 2, the second of the six
                        ' sequence numbers spread over batches "006" to "011".
                        FD.JB52FD22(2, NENDO, TCD)
                        FD.JB52FD23(2, NENDO, TCD)
                        FD.JB52FD24(2, NENDO, TCD)
                        FD.JB52FD25(2, NENDO, TCD)
                        FD.JB52FD26(2, NENDO, TCD)
                        FD.JB52FD27(2, NENDO, TCD)
                        FD.JB52FD28(2, NENDO, TCD)
                        FD.JB52FD29(2, NENDO, TCD)
                        FD.JB52FD30(2, NENDO, TCD)
                        FD.JB52FD31(2, NENDO, TCD)
                        FD.JB52FD32(2, NENDO, TCD)
                        FD.JB52FD33(2, NENDO, TCD)
                        FD.JB52FD34(2, NENDO, TCD)
                        FD.JB52FD35(2, NENDO, TCD)
                        FD.JB52FD36(2, NENDO, TCD)
                        FD.JB52FD37(2, NENDO, TCD)
                        ' FD38 is the eighteenth pathless call. With the shift of twenty, it sits
                        ' where FD18 sits in the other JB52 batches.
                        FD.JB52FD38(2, NENDO, TCD)
                        ' This is the closing call of the argument-2 sequence and the only call in
                        ' this batch given a path.
                        FD.JB52FD39(gPATH & "\JSKB0522.KEN", NENDO, TCD)

                    ' Batch "008" passes 3 to the same FD01 to FD19 members that batch "006" calls
                    ' with 1.
                    Case "008"
                        ' The argument-3 sequence closes into JSKB0526.KEN, not JSKB0523.KEN; see
                        ' the list above the "006" case.
                        FD.JB52FD01(3, NENDO, TCD)
                        FD.JB52FD02(3, NENDO, TCD)
                        FD.JB52FD03(3, NENDO, TCD)
                        FD.JB52FD04(3, NENDO, TCD)
                        FD.JB52FD05(3, NENDO, TCD)
                        FD.JB52FD06(3, NENDO, TCD)
                        FD.JB52FD07(3, NENDO, TCD)
                        FD.JB52FD08(3, NENDO, TCD)
                        FD.JB52FD09(3, NENDO, TCD)
                        FD.JB52FD10(3, NENDO, TCD)
                        FD.JB52FD11(3, NENDO, TCD)
                        FD.JB52FD12(3, NENDO, TCD)
                        FD.JB52FD13(3, NENDO, TCD)
                        FD.JB52FD14(3, NENDO, TCD)
                        FD.JB52FD15(3, NENDO, TCD)
                        FD.JB52FD16(3, NENDO, TCD)
                        FD.JB52FD17(3, NENDO, TCD)
                        FD.JB52FD18(3, NENDO, TCD)
                        FD.JB52FD19(gPATH & "\JSKB0526.KEN", NENDO, TCD)

                    ' Batch "009" is batch "008" with 4 in place of 3 and JSKB0523.KEN as the
                    ' closing file. The members and their order are the same.
                    Case "009"
                        FD.JB52FD01(4, NENDO, TCD)
                        FD.JB52FD02(4, NENDO, TCD)
                        FD.JB52FD03(4, NENDO, TCD)
                        FD.JB52FD04(4, NENDO, TCD)
                        FD.JB52FD05(4, NENDO, TCD)
                        FD.JB52FD06(4, NENDO, TCD)
                        FD.JB52FD07(4, NENDO, TCD)
                        FD.JB52FD08(4, NENDO, TCD)
                        FD.JB52FD09(4, NENDO, TCD)
                        FD.JB52FD10(4, NENDO, TCD)
                        FD.JB52FD11(4, NENDO, TCD)
                        FD.JB52FD12(4, NENDO, TCD)
                        FD.JB52FD13(4, NENDO, TCD)
                        FD.JB52FD14(4, NENDO, TCD)
                        FD.JB52FD15(4, NENDO, TCD)
                        FD.JB52FD16(4, NENDO, TCD)
                        FD.JB52FD17(4, NENDO, TCD)
                        FD.JB52FD18(4, NENDO, TCD)
                        ' Sequence 4 closes into JSKB0523.KEN, the suffix that comes after
                        ' sequence 2's 22.
                        FD.JB52FD19(gPATH & "\JSKB0523.KEN", NENDO, TCD)

                    ' Batch "010" passes 5 and closes into JSKB0524.KEN. Apart from the number and
                    ' the file, it matches "009".
                    Case "010"
                        FD.JB52FD01(5, NENDO, TCD)
                        FD.JB52FD02(5, NENDO, TCD)
                        FD.JB52FD03(5, NENDO, TCD)
                        FD.JB52FD04(5, NENDO, TCD)
                        FD.JB52FD05(5, NENDO, TCD)
                        FD.JB52FD06(5, NENDO, TCD)
                        FD.JB52FD07(5, NENDO, TCD)
                        FD.JB52FD08(5, NENDO, TCD)
                        FD.JB52FD09(5, NENDO, TCD)
                        FD.JB52FD10(5, NENDO, TCD)
                        FD.JB52FD11(5, NENDO, TCD)
                        FD.JB52FD12(5, NENDO, TCD)
                        FD.JB52FD13(5, NENDO, TCD)
                        FD.JB52FD14(5, NENDO, TCD)
                        FD.JB52FD15(5, NENDO, TCD)
                        FD.JB52FD16(5, NENDO, TCD)
                        FD.JB52FD17(5, NENDO, TCD)
                        FD.JB52FD18(5, NENDO, TCD)
                        FD.JB52FD19(gPATH & "\JSKB0524.KEN", NENDO, TCD)

                    ' Batch "011" is the last JB52 batch. It passes 6 and closes into
                    ' JSKB0525.KEN. Over the six batches, the JB52 members are called 114 times,
                    ' six batches of nineteen calls.
                    Case "011"
                        FD.JB52FD01(6, NENDO, TCD)
                        FD.JB52FD02(6, NENDO, TCD)
                        FD.JB52FD03(6, NENDO, TCD)
                        FD.JB52FD04(6, NENDO, TCD)
                        FD.JB52FD05(6, NENDO, TCD)
                        FD.JB52FD06(6, NENDO, TCD)
                        FD.JB52FD07(6, NENDO, TCD)
                        FD.JB52FD08(6, NENDO, TCD)
                        FD.JB52FD09(6, NENDO, TCD)
                        FD.JB52FD10(6, NENDO, TCD)
                        FD.JB52FD11(6, NENDO, TCD)
                        FD.JB52FD12(6, NENDO, TCD)
                        FD.JB52FD13(6, NENDO, TCD)
                        FD.JB52FD14(6, NENDO, TCD)
                        FD.JB52FD15(6, NENDO, TCD)
                        FD.JB52FD16(6, NENDO, TCD)
                        FD.JB52FD17(6, NENDO, TCD)
                        FD.JB52FD18(6, NENDO, TCD)
                        ' Once batches "006" to "011" have all completed, each of the six closing
                        ' files, JSKB0521 to JSKB0526, has been passed exactly once.
                        FD.JB52FD19(gPATH & "\JSKB0525.KEN", NENDO, TCD)

                    ' Batch "012" makes nine calls over four files, JSKB0503 to JSKB0506.
                    Case "012"
                        ' From here to batch "014", each group of two or three calls shares one
                        ' file. JB53 goes with JSKB0503 and JB56 with JSKB0506; JB56 is the only
                        ' group with three calls in this batch.
                        FD.JB53FD01(gPATH & "\JSKB0503.KEN", NENDO, TCD)
                        FD.JB53FD02(gPATH & "\JSKB0503.KEN", NENDO, TCD)
                        ' The group prefix and the file number advance together. JB54 goes with
                        ' JSKB0504 and JB55 with JSKB0505, so from JB53 to JB59 the digit after
                        ' JB5 is the last digit of the file number.
                        FD.JB54FD01(gPATH & "\JSKB0504.KEN", NENDO, TCD)
                        FD.JB54FD02(gPATH & "\JSKB0504.KEN", NENDO, TCD)
                        FD.JB55FD01(gPATH & "\JSKB0505.KEN", NENDO, TCD)
                        FD.JB55FD02(gPATH & "\JSKB0505.KEN", NENDO, TCD)
                        FD.JB56FD01(gPATH & "\JSKB0506.KEN", NENDO, TCD)
                        FD.JB56FD02(gPATH & "\JSKB0506.KEN", NENDO, TCD)
                        ' JB56FD03 ends batch "012". Batch "013" continues with JB57 and file
                        ' 0507.
                        FD.JB56FD03(gPATH & "\JSKB0506.KEN", NENDO, TCD)

                    ' Batch "013" runs JB57, JB58, JB59 and JB5A, also nine calls, with the last
                    ' group having three members.
                    Case "013"
                        FD.JB57FD01(gPATH & "\JSKB0507.KEN", NENDO, TCD)
                        FD.JB57FD02(gPATH & "\JSKB0507.KEN", NENDO, TCD)
                        FD.JB58FD01(gPATH & "\JSKB0508.KEN", NENDO, TCD)
                        FD.JB58FD02(gPATH & "\JSKB0508.KEN", NENDO, TCD)
                        FD.JB59FD01(gPATH & "\JSKB0509.KEN", NENDO, TCD)
                        FD.JB59FD02(gPATH & "\JSKB0509.KEN", NENDO, TCD)
                        ' The letter after JB5 continues the numbering past 9: JB5A→JSKB0510,
                        ' JB5B→JSKB0511, JB5C→JSKB0512, JB5D→JSKB0513.
                        FD.JB5AFD01(gPATH & "\JSKB0510.KEN", NENDO, TCD)
                        ' JB5A has three members, FD01 to FD03, as JB56 does. Every other JB5
                        ' group in batches "012" to "014" has two.
                        FD.JB5AFD02(gPATH & "\JSKB0510.KEN", NENDO, TCD)
                        FD.JB5AFD03(gPATH & "\JSKB0510.KEN", NENDO, TCD)

                    ' Batch "014" makes ten calls, two for each of its five groups.
                    Case "014"
                        FD.JB5BFD01(gPATH & "\JSKB0511.KEN", NENDO, TCD)
                        FD.JB5BFD02(gPATH & "\JSKB0511.KEN", NENDO, TCD)
                        FD.JB5CFD01(gPATH & "\JSKB0512.KEN", NENDO, TCD)
                        FD.JB5CFD02(gPATH & "\JSKB0512.KEN", NENDO, TCD)
                        FD.JB5DFD01(gPATH & "\JSKB0513.KEN", NENDO, TCD)
                        FD.JB5DFD02(gPATH & "\JSKB0513.KEN", NENDO, TCD)
                        ' JB81 and JB82 write JSKB0801 and JSKB0802 in the same batch as the JB5B
                        ' to JB5D groups.
                        FD.JB81FD01(gPATH & "\JSKB0801.KEN", NENDO, TCD)
                        ' JB81 and JB82 use the same two-call form as the JB5 groups: FD01 and
                        ' then FD02, both with the group's own path.
                        FD.JB81FD02(gPATH & "\JSKB0801.KEN", NENDO, TCD)
                        FD.JB82FD01(gPATH & "\JSKB0802.KEN", NENDO, TCD)
                        FD.JB82FD02(gPATH & "\JSKB0802.KEN", NENDO, TCD)

                    ' Batch "015" makes six calls, all into JSKBB00.KEN. That name lacks the
                    ' trailing N carried by the files of batches "029" to "034".
                    Case "015"
                        ' JBB0FD012, FD022 and FD032 are separate members, each called right after
                        ' FD01, FD02 and FD03. All six target JSKBB00.KEN.
                        FD.JBB0FD01(gPATH & "\JSKBB00.KEN", NENDO, TCD)
                        ' The extra members come between the others rather than after them, in the
                        ' order FD01, FD012, FD02, FD022, FD03, FD032. Moving the three members
                        ' ending in 2 to the end would change the order in which all six calls
                        ' reach the same file.
                        FD.JBB0FD012(gPATH & "\JSKBB00.KEN", NENDO, TCD)
                        FD.JBB0FD02(gPATH & "\JSKBB00.KEN", NENDO, TCD)
                        FD.JBB0FD022(gPATH & "\JSKBB00.KEN", NENDO, TCD)
                        FD.JBB0FD03(gPATH & "\JSKBB00.KEN", NENDO, TCD)
                        FD.JBB0FD032(gPATH & "\JSKBB00.KEN", NENDO, TCD)

                    ' JBC11 is driven by 49 calls across five batches: ten in each of "016" to
                    ' "019" and nine in "020". No call in batches "016" to "019" receives a path.
                    Case "016"
                        ' The JBC11 sequence runs ten calls per batch over "016" to "020". Every
                        ' call passes only NENDO and TCD until JBC11FD49, the only one given a
                        ' path. The group is spread across five batches and is complete only after
                        ' batch "020" has run.
                        FD.JBC11FD01(NENDO, TCD)
                        ' The member numbers advance by ten per batch. Counting "016" as the first
                        ' batch, batch n starts at member 10×(n−1)+1. For example, batch "019" is
                        ' the fourth and starts at FD31.
                        FD.JBC11FD02(NENDO, TCD)
                        FD.JBC11FD03(NENDO, TCD)
                        FD.JBC11FD04(NENDO, TCD)
                        FD.JBC11FD05(NENDO, TCD)
                        FD.JBC11FD06(NENDO, TCD)
                        FD.JBC11FD07(NENDO, TCD)
                        FD.JBC11FD08(NENDO, TCD)
                        FD.JBC11FD09(NENDO, TCD)
                        ' If batch "016" is repeated after a failure, FD01 to FD10 run again with
                        ' the same NENDO and TCD as before.
                        FD.JBC11FD10(NENDO, TCD)

                    ' Batch "017" continues the JBC11 sequence with FD11 to FD20.
                    Case "017"
                        FD.JBC11FD11(NENDO, TCD)
                        FD.JBC11FD12(NENDO, TCD)
                        FD.JBC11FD13(NENDO, TCD)
                        FD.JBC11FD14(NENDO, TCD)
                        FD.JBC11FD15(NENDO, TCD)
                        FD.JBC11FD16(NENDO, TCD)
                        FD.JBC11FD17(NENDO, TCD)
                        FD.JBC11FD18(NENDO, TCD)
                        FD.JBC11FD19(NENDO, TCD)
                        FD.JBC11FD20(NENDO, TCD)

                    ' Batch "018" runs FD21 to FD30, the third group of ten.
                    Case "018"
                        FD.JBC11FD21(NENDO, TCD)
                        FD.JBC11FD22(NENDO, TCD)
                        FD.JBC11FD23(NENDO, TCD)
                        FD.JBC11FD24(NENDO, TCD)
                        FD.JBC11FD25(NENDO, TCD)
                        FD.JBC11FD26(NENDO, TCD)
                        FD.JBC11FD27(NENDO, TCD)
                        FD.JBC11FD28(NENDO, TCD)
                        FD.JBC11FD29(NENDO, TCD)
                        FD.JBC11FD30(NENDO, TCD)

                    ' Batch "019" runs FD31 to FD40, the last full group of ten before the shorter
                    ' closing batch.
                    Case "019"
                        FD.JBC11FD31(NENDO, TCD)
                        FD.JBC11FD32(NENDO, TCD)
                        FD.JBC11FD33(NENDO, TCD)
                        FD.JBC11FD34(NENDO, TCD)
                        FD.JBC11FD35(NENDO, TCD)
                        FD.JBC11FD36(NENDO, TCD)
                        FD.JBC11FD37(NENDO, TCD)
                        FD.JBC11FD38(NENDO, TCD)
                        FD.JBC11FD39(NENDO, TCD)
                        FD.JBC11FD40(NENDO, TCD)
                    ' This batch has eight pathless calls, FD41 to FD48, before the closing call.
                    Case "020"
                        FD.JBC11FD41(NENDO, TCD)
                        FD.JBC11FD42(NENDO, TCD)
                        FD.JBC11FD43(NENDO, TCD)
                        FD.JBC11FD44(NENDO, TCD)
                        FD.JBC11FD45(NENDO, TCD)
                        FD.JBC11FD46(NENDO, TCD)
                        FD.JBC11FD47(NENDO, TCD)
                        ' FD48 is the forty-eighth pathless JBC11 call, counting from the first
                        ' call of batch "016".
                        FD.JBC11FD48(NENDO, TCD)
                        ' This is the only JBC11 call that receives a file, JSKBC10.KEN.
                        FD.JBC11FD49(gPATH & "\JSKBC10.KEN", NENDO, TCD)

                    ' With gPATH "D:\out", the JBC12 closing path is "D:\out\JSKBC20.KEN". It
                    ' falls between JSKBC10 from JBC11 and JSKBC30 from JBC13: the digit after
                    ' JBC1 in the group name gives the tens digit of the file.
                    Case "021"
                        ' JBC12 fits in one batch: six pathless calls, then JBC12FD07 with
                        ' JSKBC20.KEN.
                        FD.JBC12FD01(NENDO, TCD)
                        FD.JBC12FD02(NENDO, TCD)
                        FD.JBC12FD03(NENDO, TCD)
                        FD.JBC12FD04(NENDO, TCD)
                        FD.JBC12FD05(NENDO, TCD)
                        FD.JBC12FD06(NENDO, TCD)
                        FD.JBC12FD07(gPATH & "\JSKBC20.KEN", NENDO, TCD)

                    ' Here too the member numbers advance by ten per batch. Batch "025", the
                    ' fourth JBC13 batch, opens with JBC13FD31.
                    Case "022"
                        ' JBC13 spans six batches, "022" to "027". Batches "022" to "026" run ten
                        ' calls each and "027" runs seven. Only JBC13FD57 in "027" receives a
                        ' path, JSKBC30.KEN.
                        FD.JBC13FD01(NENDO, TCD)
                        FD.JBC13FD02(NENDO, TCD)
                        FD.JBC13FD03(NENDO, TCD)
                        FD.JBC13FD04(NENDO, TCD)
                        FD.JBC13FD05(NENDO, TCD)
                        FD.JBC13FD06(NENDO, TCD)
                        FD.JBC13FD07(NENDO, TCD)
                        FD.JBC13FD08(NENDO, TCD)
                        FD.JBC13FD09(NENDO, TCD)
                        ' If batch "022" fails partway, the JBC13 calls before the failure have
                        ' already run. JSKBC30.KEN is not passed until batch "027", and retrying
                        ' "022" starts again from JBC13FD01.
                        FD.JBC13FD10(NENDO, TCD)

                    ' Batch "023" runs FD11 to FD20.
                    Case "023"
                        FD.JBC13FD11(NENDO, TCD)
                        FD.JBC13FD12(NENDO, TCD)
                        FD.JBC13FD13(NENDO, TCD)
                        FD.JBC13FD14(NENDO, TCD)
                        FD.JBC13FD15(NENDO, TCD)
                        FD.JBC13FD16(NENDO, TCD)
                        FD.JBC13FD17(NENDO, TCD)
                        FD.JBC13FD18(NENDO, TCD)
                        FD.JBC13FD19(NENDO, TCD)
                        FD.JBC13FD20(NENDO, TCD)

                    ' Batch "024" runs FD21 to FD30, the middle of the six JBC13 batches.
                    Case "024"
                        FD.JBC13FD21(NENDO, TCD)
                        FD.JBC13FD22(NENDO, TCD)
                        FD.JBC13FD23(NENDO, TCD)
                        FD.JBC13FD24(NENDO, TCD)
                        FD.JBC13FD25(NENDO, TCD)
                        FD.JBC13FD26(NENDO, TCD)
                        FD.JBC13FD27(NENDO, TCD)
                        FD.JBC13FD28(NENDO, TCD)
                        FD.JBC13FD29(NENDO, TCD)
                        FD.JBC13FD30(NENDO, TCD)

                    Case "025"
                        FD.JBC13FD31(NENDO, TCD)
                        FD.JBC13FD32(NENDO, TCD)
                        FD.JBC13FD33(NENDO, TCD)
                        FD.JBC13FD34(NENDO, TCD)
                        FD.JBC13FD35(NENDO, TCD)
                        FD.JBC13FD36(NENDO, TCD)
                        FD.JBC13FD37(NENDO, TCD)
                        FD.JBC13FD38(NENDO, TCD)
                        FD.JBC13FD39(NENDO, TCD)
                        FD.JBC13FD40(NENDO, TCD)

                    ' Batch "026" ends at FD50, the last full group of ten in JBC13.
                    Case "026"
                        FD.JBC13FD41(NENDO, TCD)
                        FD.JBC13FD42(NENDO, TCD)
                        FD.JBC13FD43(NENDO, TCD)
                        FD.JBC13FD44(NENDO, TCD)
                        FD.JBC13FD45(NENDO, TCD)
                        FD.JBC13FD46(NENDO, TCD)
                        FD.JBC13FD47(NENDO, TCD)
                        FD.JBC13FD48(NENDO, TCD)
                        FD.JBC13FD49(NENDO, TCD)
                        FD.JBC13FD50(NENDO, TCD)

                    ' Batch "027" runs FD51 to FD56 and then FD57, seven calls. JBC13 therefore
                    ' totals 57 calls across six requests, five groups of ten plus seven.
                    Case "027"
                        FD.JBC13FD51(NENDO, TCD)
                        FD.JBC13FD52(NENDO, TCD)
                        FD.JBC13FD53(NENDO, TCD)
                        FD.JBC13FD54(NENDO, TCD)
                        FD.JBC13FD55(NENDO, TCD)
                        FD.JBC13FD56(NENDO, TCD)
                        ' This is the only JBC13 call given a file; every earlier JBC13 call in
                        ' "022" to "027" passes just NENDO and TCD.
                        FD.JBC13FD57(gPATH & "\JSKBC30.KEN", NENDO, TCD)

                    ' JBC2 differs from JBC11 to JBC13 in that every member receives the path, not
                    ' just the last one.
                    Case "028"
                        ' All six JBC2 calls write JSKBC40.KEN. Their numbers run 01, 02, 11, 12,
                        ' 21, 22.
                        FD.JBC2FD01(gPATH & "\JSKBC40.KEN", NENDO, TCD)
                        FD.JBC2FD02(gPATH & "\JSKBC40.KEN", NENDO, TCD)
                        FD.JBC2FD11(gPATH & "\JSKBC40.KEN", NENDO, TCD)
                        FD.JBC2FD12(gPATH & "\JSKBC40.KEN", NENDO, TCD)
                        FD.JBC2FD21(gPATH & "\JSKBC40.KEN", NENDO, TCD)
                        FD.JBC2FD22(gPATH & "\JSKBC40.KEN", NENDO, TCD)

                    Case "029"
                        ' Batches "029" to "034" run the 公 groups. Every call in a group gets the
                        ' same file, and each of these file names ends in N before .KEN. Unlike
                        ' JBC11 and JBC13, a group here is never split across batches. When moving
                        ' a group, move all its calls together with their shared path.
                        FD.JBG公FD01(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        ' JBG公 has thirteen members, FD01 to FD13, all with JSKBG000N.KEN. It is
                        ' the first of the five groups in batch "029".
                        FD.JBG公FD02(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD03(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD04(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD05(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD06(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD07(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD08(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD09(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD10(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD11(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD12(gPATH & "\JSKBG000N.KEN", NENDO, TCD)
                        FD.JBG公FD13(gPATH & "\JSKBG000N.KEN", NENDO, TCD)

                        ' J05公 writes JSKB5000N.KEN with ten members. The next group, J05H公,
                        ' differs by one letter in its member names and by 5010N against 5000N in
                        ' its file, so keep each group on its own path when editing.
                        FD.J05公FD01(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD02(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD03(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD04(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD05(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD06(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD07(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD08(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD09(gPATH & "\JSKB5000N.KEN", NENDO, TCD)
                        FD.J05公FD10(gPATH & "\JSKB5000N.KEN", NENDO, TCD)

                        ' J05H公 also has ten members, FD01 to FD10.
                        FD.J05H公FD01(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD02(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD03(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD04(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD05(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD06(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD07(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD08(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD09(gPATH & "\JSKB5010N.KEN", NENDO, TCD)
                        FD.J05H公FD10(gPATH & "\JSKB5010N.KEN", NENDO, TCD)

                        ' Each J07 group has twenty calls, FD01 to FD20. The file name is JSKB,
                        ' then 7, then the group's last two digits, then 0N: J07011→JSKB7110N,
                        ' J07013→JSKB7130N.
                        FD.J07011公FD01(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD02(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD03(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD04(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD05(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD06(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD07(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD08(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD09(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD10(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD11(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD12(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD13(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD14(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD15(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD16(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD17(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD18(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        FD.J07011公FD19(gPATH & "\JSKB7110N.KEN", NENDO, TCD)
                        ' J07011公FD20 closes the first J07 group. The second, J07013, follows in
                        ' the same batch with its own path.
                        FD.J07011公FD20(gPATH & "\JSKB7110N.KEN", NENDO, TCD)

                        ' Batch "029" holds only two J07 groups, 011 and 013. The other eighteen
                        ' J07 groups are spread over batches "030" to "033".
                        FD.J07013公FD01(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD02(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD03(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD04(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD05(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD06(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD07(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD08(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD09(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD10(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD11(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD12(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD13(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD14(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD15(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD16(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD17(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD18(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        FD.J07013公FD19(gPATH & "\JSKB7130N.KEN", NENDO, TCD)
                        ' The last call of batch "029" passes JSKB7130N.KEN. Batch "030" resumes
                        ' with J07015.
                        FD.J07013公FD20(gPATH & "\JSKB7130N.KEN", NENDO, TCD)

                    Case "030"
                        ' The batch sizes differ. "029" runs 73 calls, "030", "031" and "032" run
                        ' 100 each, "033" runs 77 and "034" runs 43.
                        FD.J07015公FD01(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        ' Batch "030" makes its 100 calls as five groups of twenty: J07015,
                        ' J07016, J07021, J07022 and J07023.
                        FD.J07015公FD02(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD03(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD04(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD05(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD06(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD07(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD08(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD09(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD10(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD11(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD12(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD13(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD14(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD15(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD16(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD17(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD18(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD19(gPATH & "\JSKB7150N.KEN", NENDO, TCD)
                        FD.J07015公FD20(gPATH & "\JSKB7150N.KEN", NENDO, TCD)

                        ' J07016 writes JSKB7160N.KEN. Like every J07 group, its twenty members
                        ' run FD01 to FD20 in order with one path.
                        FD.J07016公FD01(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD02(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD03(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD04(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD05(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD06(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD07(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD08(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD09(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD10(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD11(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD12(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD13(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD14(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD15(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD16(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD17(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD18(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD19(gPATH & "\JSKB7160N.KEN", NENDO, TCD)
                        FD.J07016公FD20(gPATH & "\JSKB7160N.KEN", NENDO, TCD)

                        ' The J07021 to J07023 groups follow the same naming as above:
                        ' J07021→JSKB7210N, J07023→JSKB7230N.
                        FD.J07021公FD01(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD02(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD03(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD04(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD05(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD06(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD07(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD08(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD09(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD10(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD11(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD12(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD13(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD14(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD15(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD16(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD17(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD18(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD19(gPATH & "\JSKB7210N.KEN", NENDO, TCD)
                        FD.J07021公FD20(gPATH & "\JSKB7210N.KEN", NENDO, TCD)

                        ' J07022 follows the same rule: its last two digits are 22, so its file is
                        ' JSKB7220N.KEN.
                        FD.J07022公FD01(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD02(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD03(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD04(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD05(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD06(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD07(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD08(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD09(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD10(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD11(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD12(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD13(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD14(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD15(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD16(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD17(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD18(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD19(gPATH & "\JSKB7220N.KEN", NENDO, TCD)
                        FD.J07022公FD20(gPATH & "\JSKB7220N.KEN", NENDO, TCD)

                        ' J07023 ends batch "030". J07024 to J07026, which continue the 02x run,
                        ' are in batch "031".
                        FD.J07023公FD01(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD02(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD03(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD04(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD05(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD06(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD07(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD08(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD09(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD10(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD11(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD12(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD13(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD14(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD15(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD16(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD17(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD18(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD19(gPATH & "\JSKB7230N.KEN", NENDO, TCD)
                        FD.J07023公FD20(gPATH & "\JSKB7230N.KEN", NENDO, TCD)

                    ' Batch "031" is made up by call count, not by series. It finishes the 02x
                    ' groups with J07024 to J07026 and starts the 03x groups with J07031 and
                    ' J07032.
                    Case "031"
                        FD.J07024公FD01(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD02(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD03(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD04(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD05(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD06(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD07(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD08(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD09(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD10(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD11(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD12(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD13(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD14(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD15(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD16(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD17(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD18(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD19(gPATH & "\JSKB7240N.KEN", NENDO, TCD)
                        FD.J07024公FD20(gPATH & "\JSKB7240N.KEN", NENDO, TCD)

                        ' Group 25 maps to JSKB7250N.KEN, and group 26 below maps to
                        ' JSKB7260N.KEN.
                        FD.J07025公FD01(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD02(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD03(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD04(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD05(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD06(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD07(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD08(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD09(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD10(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD11(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD12(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD13(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD14(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD15(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD16(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD17(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD18(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD19(gPATH & "\JSKB7250N.KEN", NENDO, TCD)
                        FD.J07025公FD20(gPATH & "\JSKB7250N.KEN", NENDO, TCD)

                        FD.J07026公FD01(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD02(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD03(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD04(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD05(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD06(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD07(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD08(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD09(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD10(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD11(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD12(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD13(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD14(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD15(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD16(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD17(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD18(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD19(gPATH & "\JSKB7260N.KEN", NENDO, TCD)
                        FD.J07026公FD20(gPATH & "\JSKB7260N.KEN", NENDO, TCD)

                        ' J07031 begins the 03x series. Its last two digits, 31, give
                        ' JSKB7310N.KEN.
                        FD.J07031公FD01(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD02(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD03(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD04(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD05(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD06(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD07(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD08(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD09(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD10(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD11(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD12(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD13(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD14(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD15(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD16(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD17(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD18(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD19(gPATH & "\JSKB7310N.KEN", NENDO, TCD)
                        FD.J07031公FD20(gPATH & "\JSKB7310N.KEN", NENDO, TCD)

                        ' J07032 ends batch "031" with its hundredth call.
                        FD.J07032公FD01(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD02(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD03(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD04(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD05(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD06(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD07(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD08(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD09(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD10(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD11(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD12(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD13(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD14(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD15(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD16(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD17(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD18(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD19(gPATH & "\JSKB7320N.KEN", NENDO, TCD)
                        FD.J07032公FD20(gPATH & "\JSKB7320N.KEN", NENDO, TCD)

                    ' Batch "032" runs J07033 to J07036 and then J07041, five groups of twenty.
                    Case "032"
                        FD.J07033公FD01(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD02(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD03(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD04(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD05(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD06(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD07(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD08(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD09(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD10(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD11(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD12(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD13(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD14(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD15(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD16(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD17(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD18(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD19(gPATH & "\JSKB7330N.KEN", NENDO, TCD)
                        FD.J07033公FD20(gPATH & "\JSKB7330N.KEN", NENDO, TCD)

                        ' J07034 writes JSKB7340N.KEN, and J07035 below writes JSKB7350N.KEN.
                        FD.J07034公FD01(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD02(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD03(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD04(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD05(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD06(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD07(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD08(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD09(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD10(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD11(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD12(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD13(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD14(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD15(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD16(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD17(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD18(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD19(gPATH & "\JSKB7340N.KEN", NENDO, TCD)
                        FD.J07034公FD20(gPATH & "\JSKB7340N.KEN", NENDO, TCD)

                        FD.J07035公FD01(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD02(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD03(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD04(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD05(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD06(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD07(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD08(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD09(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD10(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD11(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD12(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD13(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD14(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD15(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD16(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD17(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD18(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD19(gPATH & "\JSKB7350N.KEN", NENDO, TCD)
                        FD.J07035公FD20(gPATH & "\JSKB7350N.KEN", NENDO, TCD)

                        ' J07036 is the last 03x group. The next group, J07041, opens the 04x
                        ' series.
                        FD.J07036公FD01(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD02(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD03(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD04(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD05(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD06(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD07(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD08(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD09(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD10(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD11(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD12(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD13(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD14(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD15(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD16(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD17(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD18(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD19(gPATH & "\JSKB7360N.KEN", NENDO, TCD)
                        FD.J07036公FD20(gPATH & "\JSKB7360N.KEN", NENDO, TCD)

                        ' J07041 closes batch "032"; the J07043 group that follows it starts batch
                        ' "033".
                        FD.J07041公FD01(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD02(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD03(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD04(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD05(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD06(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD07(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD08(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD09(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD10(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD11(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD12(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD13(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD14(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD15(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD16(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD17(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD18(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        FD.J07041公FD19(gPATH & "\JSKB7410N.KEN", NENDO, TCD)
                        ' Batch "032" ends here after 100 calls. An exception partway through
                        ' leaves the later members of the batch uncalled, and rerunning "032"
                        ' starts again at J07033公FD01.
                        FD.J07041公FD20(gPATH & "\JSKB7410N.KEN", NENDO, TCD)

                    ' Batch "033" combines three J07 groups with the J0600B, J09001 and J09002
                    ' groups: 60 + 6 + 7 + 4 = 77 calls.
                    Case "033"
                        FD.J07043公FD01(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD02(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD03(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD04(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD05(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD06(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD07(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD08(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD09(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD10(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD11(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD12(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD13(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD14(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD15(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD16(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD17(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD18(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD19(gPATH & "\JSKB7430N.KEN", NENDO, TCD)
                        FD.J07043公FD20(gPATH & "\JSKB7430N.KEN", NENDO, TCD)

                        ' As an example of the J07 naming, J07045 ends in 45 and gives
                        ' JSKB7450N.KEN. With gPATH "D:\out", the argument is
                        ' "D:\out\JSKB7450N.KEN".
                        FD.J07045公FD01(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD02(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD03(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD04(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD05(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD06(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD07(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD08(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD09(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD10(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD11(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD12(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD13(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD14(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD15(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD16(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD17(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD18(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD19(gPATH & "\JSKB7450N.KEN", NENDO, TCD)
                        FD.J07045公FD20(gPATH & "\JSKB7450N.KEN", NENDO, TCD)

                        ' J07046 is the last J07 group in the method. Twenty groups of twenty
                        ' calls give 400 J07 calls over batches "029" to "033".
                        FD.J07046公FD01(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD02(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD03(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD04(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD05(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD06(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD07(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD08(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD09(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD10(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD11(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD12(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD13(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD14(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD15(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD16(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD17(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD18(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD19(gPATH & "\JSKB7460N.KEN", NENDO, TCD)
                        FD.J07046公FD20(gPATH & "\JSKB7460N.KEN", NENDO, TCD)

                        ' The J0600B group has six calls into JSKB6B00N.KEN.
                        FD.J0600B公FD01(gPATH & "\JSKB6B00N.KEN", NENDO, TCD)
                        ' All six J0600B members pass JSKB6B00N.KEN, whose name keeps the letter B
                        ' from the group name.
                        FD.J0600B公FD02(gPATH & "\JSKB6B00N.KEN", NENDO, TCD)
                        FD.J0600B公FD03(gPATH & "\JSKB6B00N.KEN", NENDO, TCD)
                        FD.J0600B公FD04(gPATH & "\JSKB6B00N.KEN", NENDO, TCD)
                        FD.J0600B公FD05(gPATH & "\JSKB6B00N.KEN", NENDO, TCD)
                        FD.J0600B公FD06(gPATH & "\JSKB6B00N.KEN", NENDO, TCD)

                        ' J09001→JSKB9100N and J09002→JSKB9200N. The file name takes the group's
                        ' last digit followed by 00N.
                        FD.J09001公FD01(gPATH & "\JSKB9100N.KEN", NENDO, TCD)
                        ' The J09 groups differ in size: J09001 to J09006 have seven, four, five,
                        ' three, five and five members.
                        FD.J09001公FD02(gPATH & "\JSKB9100N.KEN", NENDO, TCD)
                        FD.J09001公FD03(gPATH & "\JSKB9100N.KEN", NENDO, TCD)
                        FD.J09001公FD04(gPATH & "\JSKB9100N.KEN", NENDO, TCD)
                        FD.J09001公FD05(gPATH & "\JSKB9100N.KEN", NENDO, TCD)
                        FD.J09001公FD06(gPATH & "\JSKB9100N.KEN", NENDO, TCD)
                        FD.J09001公FD07(gPATH & "\JSKB9100N.KEN", NENDO, TCD)

                        ' J09002, with four calls, ends batch "033". J09003 to J09006 follow in
                        ' batch "034".
                        FD.J09002公FD01(gPATH & "\JSKB9200N.KEN", NENDO, TCD)
                        FD.J09002公FD02(gPATH & "\JSKB9200N.KEN", NENDO, TCD)
                        FD.J09002公FD03(gPATH & "\JSKB9200N.KEN", NENDO, TCD)
                        FD.J09002公FD04(gPATH & "\JSKB9200N.KEN", NENDO, TCD)

                    ' Batch "034" makes 5 + 3 + 5 + 5 calls for J09003 to J09006, then 6 for J10,
                    ' 7 for J01 and 6 + 6 for JK41 and JK41B, 43 calls in all.
                    Case "034"
                        FD.J09003公FD01(gPATH & "\JSKB9300N.KEN", NENDO, TCD)
                        FD.J09003公FD02(gPATH & "\JSKB9300N.KEN", NENDO, TCD)
                        FD.J09003公FD03(gPATH & "\JSKB9300N.KEN", NENDO, TCD)
                        FD.J09003公FD04(gPATH & "\JSKB9300N.KEN", NENDO, TCD)
                        FD.J09003公FD05(gPATH & "\JSKB9300N.KEN", NENDO, TCD)

                        ' By the J09 rule, J09004 ends in 4 and writes JSKB9400N.KEN. With three
                        ' calls, it is the smallest J09 group.
                        FD.J09004公FD01(gPATH & "\JSKB9400N.KEN", NENDO, TCD)
                        FD.J09004公FD02(gPATH & "\JSKB9400N.KEN", NENDO, TCD)
                        FD.J09004公FD03(gPATH & "\JSKB9400N.KEN", NENDO, TCD)

                        FD.J09005公FD01(gPATH & "\JSKB9500N.KEN", NENDO, TCD)
                        FD.J09005公FD02(gPATH & "\JSKB9500N.KEN", NENDO, TCD)
                        FD.J09005公FD03(gPATH & "\JSKB9500N.KEN", NENDO, TCD)
                        FD.J09005公FD04(gPATH & "\JSKB9500N.KEN", NENDO, TCD)
                        FD.J09005公FD05(gPATH & "\JSKB9500N.KEN", NENDO, TCD)

                        ' J09006 writes JSKB9600N.KEN, the last of the J09 files.
                        FD.J09006公FD01(gPATH & "\JSKB9600N.KEN", NENDO, TCD)
                        FD.J09006公FD02(gPATH & "\JSKB9600N.KEN", NENDO, TCD)
                        FD.J09006公FD03(gPATH & "\JSKB9600N.KEN", NENDO, TCD)
                        FD.J09006公FD04(gPATH & "\JSKB9600N.KEN", NENDO, TCD)
                        FD.J09006公FD05(gPATH & "\JSKB9600N.KEN", NENDO, TCD)

                        ' J10 writes JSKB1000N and J01 writes JSKB0100N, each with its own group
                        ' of calls.
                        FD.J10公FD01(gPATH & "\JSKB1000N.KEN", NENDO, TCD)
                        FD.J10公FD02(gPATH & "\JSKB1000N.KEN", NENDO, TCD)
                        FD.J10公FD03(gPATH & "\JSKB1000N.KEN", NENDO, TCD)
                        FD.J10公FD04(gPATH & "\JSKB1000N.KEN", NENDO, TCD)
                        FD.J10公FD05(gPATH & "\JSKB1000N.KEN", NENDO, TCD)
                        FD.J10公FD06(gPATH & "\JSKB1000N.KEN", NENDO, TCD)

                        ' J01 has seven members, one more than J10.
                        FD.J01公FD01(gPATH & "\JSKB0100N.KEN", NENDO, TCD)
                        FD.J01公FD02(gPATH & "\JSKB0100N.KEN", NENDO, TCD)
                        FD.J01公FD03(gPATH & "\JSKB0100N.KEN", NENDO, TCD)
                        FD.J01公FD04(gPATH & "\JSKB0100N.KEN", NENDO, TCD)
                        FD.J01公FD05(gPATH & "\JSKB0100N.KEN", NENDO, TCD)
                        FD.J01公FD06(gPATH & "\JSKB0100N.KEN", NENDO, TCD)
                        FD.J01公FD07(gPATH & "\JSKB0100N.KEN", NENDO, TCD)

                        ' JK41 and JK41B write JSKB0400N and JSKB0401N. These names sit next to
                        ' the JSKB0401.KEN to JSKB0420.KEN files of batches "001" to "004". Only
                        ' the trailing N keeps JSKB0401N apart from the JSKB0401.KEN that JB40FD02
                        ' writes.
                        FD.JK41公FD01(gPATH & "\JSKB0400N.KEN", NENDO, TCD)
                        ' JK41公 members FD01 to FD06 all pass JSKB0400N.KEN.
                        FD.JK41公FD02(gPATH & "\JSKB0400N.KEN", NENDO, TCD)
                        FD.JK41公FD03(gPATH & "\JSKB0400N.KEN", NENDO, TCD)
                        FD.JK41公FD04(gPATH & "\JSKB0400N.KEN", NENDO, TCD)
                        FD.JK41公FD05(gPATH & "\JSKB0400N.KEN", NENDO, TCD)
                        FD.JK41公FD06(gPATH & "\JSKB0400N.KEN", NENDO, TCD)

                        FD.JK41B公FD01(gPATH & "\JSKB0401N.KEN", NENDO, TCD)
                        ' JK41B has six members, as JK41 does. Its name differs only by the B, and
                        ' its file differs by 0401N against 0400N.
                        FD.JK41B公FD02(gPATH & "\JSKB0401N.KEN", NENDO, TCD)
                        FD.JK41B公FD03(gPATH & "\JSKB0401N.KEN", NENDO, TCD)
                        FD.JK41B公FD04(gPATH & "\JSKB0401N.KEN", NENDO, TCD)
                        FD.JK41B公FD05(gPATH & "\JSKB0401N.KEN", NENDO, TCD)
                        ' This is the last call of the 提出2 set. The "100" assignment after it runs
                        ' only when all 43 calls of batch "034" have returned.
                        FD.JK41B公FD06(gPATH & "\JSKB0401N.KEN", NENDO, TCD)

                        継続番号.Value = "100"
                End Select
            End If

            県出力 = True

        Catch ex As Exception

            ' The exception is wrapped rather than rethrown as it is. The caller sees the message
            ' prefixed with "県出力 ", and the original exception with its stack trace stays
            ' reachable as InnerException. 継続番号 is not touched on this path, so it still holds the
            ' batch that failed.
            Throw New Exception("県出力 " & ex.Message, ex)

        End Try

    End Function
#End Region

End Class
