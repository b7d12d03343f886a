' Builds or refreshes rows of table JISY09F31 from the class-level two-dimensional string array
' JISYFDW2, whose first index selects a field and whose second selects a record. DJIY08031F13
' walks the records seven times, once for each division code 19 to 25. It keeps records tagged
' "Y08031F" whose field 3 is "05", whose year is inside the given range and for which ワーク有 returns
' True, and from each it takes that division's nine-field block out of fields 8 onward. Each block
' is written with an UPDATE matched on a computed CHKKEY, followed by an INSERT only when the
' UPDATE call returns zero or less. Text values pass through SqlLiteral before they go into the
' SQL string.
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False without touching the database when JISYFDW2 is Nothing, True once every pass
    ''' finishes, and throws, wrapped, on any failure. The start and end arguments are compared to
    ''' the derived year as text, so they must be in the same textual form. The prefecture argument
    ''' is placed in the SQL unquoted and unescaped, both in the UPDATE and in the INSERT.
    ''' </summary>
    Public Function DJIY08031F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim PratD12 As String
        Dim sCMD As String = ""
        Dim wNENDO As String
        Dim wC_FLAG As Integer

        ' Stays False through the early exit below; only reaching the end of the Try block sets
        ' True.
        DJIY08031F13 = False

        Try
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If
            ' Each division code gets a full pass over the records, so one matching record can
            ' yield up to seven rows, one per DIV value from 19 to 25.
            For wC_FLAG = 19 To 25

                ' Records run along the second dimension. The scan stops at the first record whose
                ' field 0 is Nothing or empty, so records after such a gap are never read.
                For L = 0 To JISYFDW2.GetLength(1) - 1
                    If JISYFDW2(0, L) Is Nothing Then
                        Exit For
                    End If
                    If JISYFDW2(0, L) = "" Then
                        Exit For
                    End If
                    '新和暦のTime処理
                    wNENDO = (Val(JISYFDW2(0, L)) + 2000).ToString("0000") & "0101"
                    ' Field 0 holds a year offset from 2000. For example "5" gives Val 5, then
                    ' "20050101", then the date 2005/01/01. Non-numeric text gives Val 0 and so
                    ' the year 2000. The parsed Date is assigned back to a String, so wNENDO ends
                    ' up as VB's date text for the current culture, not the eight-digit form.
                    wNENDO = DateTime.Parse(
                    wNENDO.Substring(0, 4) & "/" &
                    wNENDO.Substring(4, 2) & "/" &
                    wNENDO.Substring(6, 2))

                    Dim NewHcode As String
                    Dim Key As String
                    Dim J0010info As String()
                    Dim J0001 As String
                    ' The range test is a string comparison of wNENDO against the arguments, not a
                    ' date comparison.
                    If JISYFDW2(7, L) = "Y08031F" And JISYFDW2(3, L) = "05" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then
                        NewHcode = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Key is the division code as text. Later tests such as Key = 19 compare
                        ' it with numbers through VB's implicit conversion.
                        Key = CStr(wC_FLAG)
                        ' The CHKKEY is the year, six zeros, the prefecture code, the three-digit
                        ' field 2 and the two-digit division. For example, year 2005, prefecture
                        ' "13", field 2 "7" and division 20 give "20050000001300720". This value
                        ' is both the UPDATE match and the stored key, so every part of it must
                        ' stay stable across runs.
                        PratD12 = DateTime.Parse(wNENDO).ToString("yyyy") & "000000" & NewHcode & Val(JISYFDW2(2, L)).ToString("000") & Integer.Parse(Key).ToString("00")
                        ' Rows are written only when ワーク有 returns True for field 2 with these
                        ' table, column and filter arguments.
                        If ワーク有(JISYFDW2(2, L), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Copies fields 8 to 87 of the record, so J0010info(i) is JISYFDW2(8 +
                            ' i, L).
                            J0010info = {JISYFDW2(8, L), JISYFDW2(9, L), JISYFDW2(10, L), JISYFDW2(11, L), JISYFDW2(12, L), JISYFDW2(13, L), JISYFDW2(14, L), JISYFDW2(15, L), JISYFDW2(16, L), JISYFDW2(17, L),
                                JISYFDW2(18, L), JISYFDW2(19, L), JISYFDW2(20, L), JISYFDW2(21, L), JISYFDW2(22, L), JISYFDW2(23, L), JISYFDW2(24, L), JISYFDW2(25, L), JISYFDW2(26, L), JISYFDW2(27, L),
                                JISYFDW2(28, L), JISYFDW2(29, L), JISYFDW2(30, L), JISYFDW2(31, L), JISYFDW2(32, L), JISYFDW2(33, L), JISYFDW2(34, L), JISYFDW2(35, L), JISYFDW2(36, L), JISYFDW2(37, L),
                                JISYFDW2(38, L), JISYFDW2(39, L), JISYFDW2(40, L), JISYFDW2(41, L), JISYFDW2(42, L), JISYFDW2(43, L), JISYFDW2(44, L), JISYFDW2(45, L), JISYFDW2(46, L), JISYFDW2(47, L),
                                JISYFDW2(48, L), JISYFDW2(49, L), JISYFDW2(50, L), JISYFDW2(51, L), JISYFDW2(52, L), JISYFDW2(53, L), JISYFDW2(54, L), JISYFDW2(55, L), JISYFDW2(56, L), JISYFDW2(57, L),
                                JISYFDW2(58, L), JISYFDW2(59, L), JISYFDW2(60, L), JISYFDW2(61, L), JISYFDW2(62, L), JISYFDW2(63, L), JISYFDW2(64, L), JISYFDW2(65, L), JISYFDW2(66, L), JISYFDW2(67, L),
                                JISYFDW2(68, L), JISYFDW2(69, L), JISYFDW2(70, L), JISYFDW2(71, L), JISYFDW2(72, L), JISYFDW2(73, L), JISYFDW2(74, L), JISYFDW2(75, L), JISYFDW2(76, L), JISYFDW2(77, L),
                                JISYFDW2(78, L), JISYFDW2(79, L), JISYFDW2(80, L), JISYFDW2(81, L), JISYFDW2(82, L), JISYFDW2(83, L), JISYFDW2(84, L), JISYFDW2(85, L), JISYFDW2(86, L), JISYFDW2(87, L)}

                            ' Each division owns a block of nine entries starting at (Key - 19) *
                            ' 9. For example, division 21 starts at index 18, which is field 26.
                            ' Offset 0 is the code used for J0001 to J0004 and J0010, and offsets
                            ' 1 to 8 feed J0011 to J0019. J0001 is kept untrimmed here; the split
                            ' below counts positions from this untrimmed text.
                            J0001 = If(Key = 19, J0010info(0),
                                           If(Key = 20, J0010info(9),
                                           If(Key = 21, J0010info(18),
                                           If(Key = 22, J0010info(27),
                                           If(Key = 23, J0010info(36),
                                           If(Key = 24, J0010info(45),
                                           If(Key = 25, J0010info(54), " ")))))))

                            ' The UPDATE sets every column, including NENDO and CHKKEY, to the
                            ' same values the INSERT below would write. Either path therefore
                            ' leaves one row in the same state.
                            sCMD = ""
                            sCMD = sCMD & "UPDATE JISY09F31"
                            sCMD = sCMD & "   SET "
                            sCMD = sCMD & "NENDO = '" & wNENDO & "'"
                            sCMD = sCMD & ",TUKI = null"
                            sCMD = sCMD & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' Field 2 is normalised through Val to three digits, e.g. "7" becomes
                            ' 007, so it matches the HCD part of the CHKKEY.
                            sCMD = sCMD & ",HCD = " & Val(JISYFDW2(2, L)).ToString("000")
                            sCMD = sCMD & ",DIV = " & wC_FLAG
                            sCMD = sCMD & ",CHKKEY = '" & SqlLiteral(PratD12) & "'"
                            ' The stored J0001 is the trimmed block code, while J0002 to J0004 are
                            ' cut from the untrimmed J0001. A code with leading spaces would
                            ' therefore shift those pieces.
                            sCMD = sCMD & ",J0001 = '" & SqlLiteral((If(Key = 19, J0010info(0),
                                           If(Key = 20, J0010info(9),
                                           If(Key = 21, J0010info(18),
                                           If(Key = 22, J0010info(27),
                                           If(Key = 23, J0010info(36),
                                           If(Key = 24, J0010info(45),
                                           If(Key = 25, J0010info(54), " ")))))))).Trim) & "'"
                            ' Splits the code into three two-character parts. For example "010203"
                            ' gives "01", "02" and "03". A blank code gives three empty strings,
                            ' and a code shorter than six characters yields shorter or empty later
                            ' parts.
                            sCMD = sCMD & ",J0002 = '" & SqlLiteral(If(J0001.Trim <> "", Mid(J0001, 1, 2).Trim, "")) & "'"
                            sCMD = sCMD & ",J0003 = '" & SqlLiteral(If(J0001.Trim <> "", Mid(J0001, 3, 2).Trim, "")) & "'"
                            sCMD = sCMD & ",J0004 = '" & SqlLiteral(If(J0001.Trim <> "", Mid(J0001, 5, 2).Trim, "")) & "'"
                            ' J0010 is the 中名称 value that Refer returns from 附表事業名 for this year
                            ' text and code, with 区分=2. It is empty when the code is blank. The
                            ' year text is put into the filter unescaped.
                            If wNENDO.Trim <> "" And J0001.Trim <> "" Then
                                sCMD = sCMD & ",J0010 = '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=2 AND CD='" & SqlLiteral(J0001.Trim) & "'")) & "'"
                            Else
                                sCMD = sCMD & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 come from block offsets 1 to 5, read with Val, so
                            ' text that is not numeric becomes 0 rather than raising an error.
                            sCMD = sCMD & ",J0011 = " & (If(Key = 19, Val(J0010info(1)),
                                           If(Key = 20, Val(J0010info(10)),
                                           If(Key = 21, Val(J0010info(19)),
                                           If(Key = 22, Val(J0010info(28)),
                                           If(Key = 23, Val(J0010info(37)),
                                           If(Key = 24, Val(J0010info(46)),
                                           If(Key = 25, Val(J0010info(55)), 0))))))))
                            sCMD = sCMD & ",J0012 = " & (If(Key = 19, Val(J0010info(2)),
                                           If(Key = 20, Val(J0010info(11)),
                                           If(Key = 21, Val(J0010info(20)),
                                           If(Key = 22, Val(J0010info(29)),
                                           If(Key = 23, Val(J0010info(38)),
                                           If(Key = 24, Val(J0010info(47)),
                                           If(Key = 25, Val(J0010info(56)), 0))))))))
                            sCMD = sCMD & ",J0013 = " & (If(Key = 19, Val(J0010info(3)),
                                           If(Key = 20, Val(J0010info(12)),
                                           If(Key = 21, Val(J0010info(21)),
                                           If(Key = 22, Val(J0010info(30)),
                                           If(Key = 23, Val(J0010info(39)),
                                           If(Key = 24, Val(J0010info(48)),
                                           If(Key = 25, Val(J0010info(57)), 0))))))))
                            sCMD = sCMD & ",J0014 = " & (If(Key = 19, Val(J0010info(4)),
                                           If(Key = 20, Val(J0010info(13)),
                                           If(Key = 21, Val(J0010info(22)),
                                           If(Key = 22, Val(J0010info(31)),
                                           If(Key = 23, Val(J0010info(40)),
                                           If(Key = 24, Val(J0010info(49)),
                                           If(Key = 25, Val(J0010info(58)), 0))))))))
                            sCMD = sCMD & ",J0015 = " & (If(Key = 19, Val(J0010info(5)),
                                           If(Key = 20, Val(J0010info(14)),
                                           If(Key = 21, Val(J0010info(23)),
                                           If(Key = 22, Val(J0010info(32)),
                                           If(Key = 23, Val(J0010info(41)),
                                           If(Key = 24, Val(J0010info(50)),
                                           If(Key = 25, Val(J0010info(59)), 0))))))))
                            ' J0016 is always written as 0, in the INSERT as well.
                            sCMD = sCMD & ",J0016 = " & 0
                            ' Offset 6 is scaled down by 100000. For example "1234567" is stored
                            ' as 12.34567.
                            sCMD = sCMD & ",J0017 = " & (If(Key = 19, Val(J0010info(6)) / 100000,
                                           If(Key = 20, Val(J0010info(15)) / 100000,
                                           If(Key = 21, Val(J0010info(24)) / 100000,
                                           If(Key = 22, Val(J0010info(33)) / 100000,
                                           If(Key = 23, Val(J0010info(42)) / 100000,
                                           If(Key = 24, Val(J0010info(51)) / 100000,
                                           If(Key = 25, Val(J0010info(60)) / 100000, 0))))))))
                            ' J0018 and J0019 take block offsets 7 and 8, completing the
                            ' nine-entry block.
                            sCMD = sCMD & ",J0018 = " & (If(Key = 19, Val(J0010info(7)),
                                           If(Key = 20, Val(J0010info(16)),
                                           If(Key = 21, Val(J0010info(25)),
                                           If(Key = 22, Val(J0010info(34)),
                                           If(Key = 23, Val(J0010info(43)),
                                           If(Key = 24, Val(J0010info(52)),
                                           If(Key = 25, Val(J0010info(61)), 0))))))))
                            sCMD = sCMD & ",J0019 = " & (If(Key = 19, Val(J0010info(8)),
                                           If(Key = 20, Val(J0010info(17)),
                                           If(Key = 21, Val(J0010info(26)),
                                           If(Key = 22, Val(J0010info(35)),
                                           If(Key = 23, Val(J0010info(44)),
                                           If(Key = 24, Val(J0010info(53)),
                                           If(Key = 25, Val(J0010info(62)), 0))))))))
                            ' SEL is reset to 0 on every write, whether the row is updated or
                            ' inserted.
                            sCMD = sCMD & ",SEL = " & 0
                            ' CDATE is today's date in VB's default text form, quoted; the time of
                            ' day is not recorded.
                            sCMD = sCMD & ",CDATE = '" & Date.Today & "'"
                            ' Only the CHKKEY identifies the row, so the NENDO, TCD, HCD and DIV
                            ' columns are overwritten from the values computed here.
                            sCMD = sCMD & " WHERE "
                            sCMD = sCMD & "CHKKEY = '" & SqlLiteral(PratD12) & "'"
                            ' An INSERT is built only when ExecuteSql5 returns zero or less for
                            ' the UPDATE.
                            If dbj.ExecuteSql5(sCMD) <= 0 Then
                                sCMD = ""
                                ' The column list and the Values list below must stay in the same
                                ' order. Any column added to the UPDATE needs a matching entry in
                                ' both lists.
                                sCMD = sCMD & "Insert Into JISY09F31"
                                sCMD = sCMD & "  ("
                                sCMD = sCMD & "NENDO"
                                sCMD = sCMD & ",TUKI"
                                sCMD = sCMD & ",TCD"
                                sCMD = sCMD & ",HCD"
                                sCMD = sCMD & ",DIV"
                                sCMD = sCMD & ",CHKKEY"
                                sCMD = sCMD & ",J0001"
                                sCMD = sCMD & ",J0002"
                                sCMD = sCMD & ",J0003"
                                sCMD = sCMD & ",J0004"
                                sCMD = sCMD & ",J0010"
                                sCMD = sCMD & ",J0011"
                                sCMD = sCMD & ",J0012"
                                sCMD = sCMD & ",J0013"
                                sCMD = sCMD & ",J0014"
                                sCMD = sCMD & ",J0015"
                                sCMD = sCMD & ",J0016"
                                sCMD = sCMD & ",J0017"
                                sCMD = sCMD & ",J0018"
                                sCMD = sCMD & ",J0019"
                                sCMD = sCMD & ",SEL"
                                sCMD = sCMD & ",CDATE"
                                sCMD = sCMD & ") Values  ("
                                ' The values repeat the UPDATE's expressions one for one: NENDO, a
                                ' null TUKI, TCD, HCD, DIV and CHKKEY.
                                sCMD = sCMD & " '" & wNENDO & "'"
                                sCMD = sCMD & ", " & "null"
                                sCMD = sCMD & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sCMD = sCMD & "," & Val(JISYFDW2(2, L)).ToString("000")
                                sCMD = sCMD & "," & wC_FLAG
                                sCMD = sCMD & ",'" & SqlLiteral(PratD12) & "'"
                                ' Block offset 0 again, trimmed, for J0001.
                                sCMD = sCMD & ", '" & SqlLiteral((If(Key = 19, J0010info(0),
                                           If(Key = 20, J0010info(9),
                                           If(Key = 21, J0010info(18),
                                           If(Key = 22, J0010info(27),
                                           If(Key = 23, J0010info(36),
                                           If(Key = 24, J0010info(45),
                                           If(Key = 25, J0010info(54), " ")))))))).Trim) & "'"
                                sCMD = sCMD & ",'" & SqlLiteral(If(J0001.Trim <> "", Mid(J0001, 1, 2).Trim, "")) & "'"
                                sCMD = sCMD & ",'" & SqlLiteral(If(J0001.Trim <> "", Mid(J0001, 3, 2).Trim, "")) & "'"
                                sCMD = sCMD & ",'" & SqlLiteral(If(J0001.Trim <> "", Mid(J0001, 5, 2).Trim, "")) & "'"
                                ' Calls Refer again with the same filter as the UPDATE, so the
                                ' INSERT stores the same J0010 text.
                                If wNENDO.Trim <> "" And J0001.Trim <> "" Then
                                    sCMD = sCMD & ", '" & SqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=2 AND CD='" & SqlLiteral(J0001.Trim) & "'")) & "'"
                                Else
                                    sCMD = sCMD & ",''"
                                End If
                                ' Block offsets 1 to 5 for J0011 to J0015, in the column order
                                ' listed above.
                                sCMD = sCMD & "," & (If(Key = 19, Val(J0010info(1)),
                                           If(Key = 20, Val(J0010info(10)),
                                           If(Key = 21, Val(J0010info(19)),
                                           If(Key = 22, Val(J0010info(28)),
                                           If(Key = 23, Val(J0010info(37)),
                                           If(Key = 24, Val(J0010info(46)),
                                           If(Key = 25, Val(J0010info(55)), 0))))))))
                                sCMD = sCMD & "," & (If(Key = 19, Val(J0010info(2)),
                                           If(Key = 20, Val(J0010info(11)),
                                           If(Key = 21, Val(J0010info(20)),
                                           If(Key = 22, Val(J0010info(29)),
                                           If(Key = 23, Val(J0010info(38)),
                                           If(Key = 24, Val(J0010info(47)),
                                           If(Key = 25, Val(J0010info(56)), 0))))))))
                                sCMD = sCMD & "," & (If(Key = 19, Val(J0010info(3)),
                                           If(Key = 20, Val(J0010info(12)),
                                           If(Key = 21, Val(J0010info(21)),
                                           If(Key = 22, Val(J0010info(30)),
                                           If(Key = 23, Val(J0010info(39)),
                                           If(Key = 24, Val(J0010info(48)),
                                           If(Key = 25, Val(J0010info(57)), 0))))))))
                                sCMD = sCMD & "," & (If(Key = 19, Val(J0010info(4)),
                                           If(Key = 20, Val(J0010info(13)),
                                           If(Key = 21, Val(J0010info(22)),
                                           If(Key = 22, Val(J0010info(31)),
                                           If(Key = 23, Val(J0010info(40)),
                                           If(Key = 24, Val(J0010info(49)),
                                           If(Key = 25, Val(J0010info(58)), 0))))))))
                                sCMD = sCMD & "," & (If(Key = 19, Val(J0010info(5)),
                                           If(Key = 20, Val(J0010info(14)),
                                           If(Key = 21, Val(J0010info(23)),
                                           If(Key = 22, Val(J0010info(32)),
                                           If(Key = 23, Val(J0010info(41)),
                                           If(Key = 24, Val(J0010info(50)),
                                           If(Key = 25, Val(J0010info(59)), 0))))))))
                                ' The constant 0 for J0016.
                                sCMD = sCMD & "," & 0
                                ' Offset 6 divided by 100000 for J0017, then offsets 7 and 8 for
                                ' J0018 and J0019.
                                sCMD = sCMD & "," & (If(Key = 19, Val(J0010info(6)) / 100000,
                                           If(Key = 20, Val(J0010info(15)) / 100000,
                                           If(Key = 21, Val(J0010info(24)) / 100000,
                                           If(Key = 22, Val(J0010info(33)) / 100000,
                                           If(Key = 23, Val(J0010info(42)) / 100000,
                                           If(Key = 24, Val(J0010info(51)) / 100000,
                                           If(Key = 25, Val(J0010info(60)) / 100000, 0))))))))
                                sCMD = sCMD & "," & (If(Key = 19, Val(J0010info(7)),
                                           If(Key = 20, Val(J0010info(16)),
                                           If(Key = 21, Val(J0010info(25)),
                                           If(Key = 22, Val(J0010info(34)),
                                           If(Key = 23, Val(J0010info(43)),
                                           If(Key = 24, Val(J0010info(52)),
                                           If(Key = 25, Val(J0010info(61)), 0))))))))
                                sCMD = sCMD & "," & (If(Key = 19, Val(J0010info(8)),
                                           If(Key = 20, Val(J0010info(17)),
                                           If(Key = 21, Val(J0010info(26)),
                                           If(Key = 22, Val(J0010info(35)),
                                           If(Key = 23, Val(J0010info(44)),
                                           If(Key = 24, Val(J0010info(53)),
                                           If(Key = 25, Val(J0010info(62)), 0))))))))
                                ' The constant 0 for SEL, followed by today's date for CDATE.
                                sCMD = sCMD & "," & 0
                                sCMD = sCMD & ", '" & Date.Today & "'"
                                sCMD = sCMD & ")"
                                ' The result of the INSERT leaves the flow unchanged; processing
                                ' moves on to the next record either way.
                                If dbj.ExecuteSql5(sCMD) > 0 Then
                                End If
                            End If
                        End If
                    End If
                Next L
            Next wC_FLAG

        Catch ex As Exception
            ' Rethrows with the function name prefixed to the message and the original exception
            ' kept as the inner one. Rows already written before the failure stay written.
            Throw New Exception("DJIY08031F13 " + ex.Message, ex)

        End Try
        ' Reached only when both loops finish without an exception.
        DJIY08031F13 = True
    End Function

    ''' <summary>
    ''' Turns Nothing into an empty string and doubles each single quote, so the value can sit
    ''' between quotes in SQL text. For example, O'Neil becomes O''Neil. It does not add the
    ''' surrounding quotes itself.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function
End Class
