' Copies records of the loaded two-dimensional work array JISYFDW2 that have form Y07045F and
' column 3 equal to 05 into table JISY08F41A, writing one target record for each DIV value from 19
' to 36. Records must also fall in the year range and pass the ワーク有 check. Each qualifying record
' supplies four sources of nine-value blocks: its own columns 8 to 87, plus the REC 06, 07 and 08
' records fetched by ワーク参照1 with the same NENDO, TCD and HCD. DIV picks the block that fills J0001
' to J0019. Each record is first written by an UPDATE matched on a composed CHKKEY, and is
' inserted only when that UPDATE reports no rows.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    '''     対象転入金児童生徒数（Y07045F）-1.2
    ''' </summary>
    Public Function DJIY07045F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False only on the early exit below; any exception is rethrown, so reaching the end
        ' of the Try is the only path to True.
        Dim rtn As Boolean = False

        ' Every failure inside is caught and rethrown with the method name prepended, including an
        ' index past the end of a data array.
        Try
            ' データは取得済か
            If JISYFDW2 Is Nothing Then
                ' With no loaded work array there is nothing to copy, so the method returns False
                ' without touching the database.
                rtn = False
                Return rtn
            End If

            ' SQL is rebuilt from empty text for each UPDATE and each INSERT, so no text carries
            ' over between records.
            Dim SQL As String = ""
            ' nendo holds the yyyyMMdd text of the first day of the record's year. tuki holds that
            ' same date parsed and turned back into a string; it is this text that is stored in
            ' NENDO and compared with the bounds.
            Dim nendo As String, tuki As String

            ' cnt is the DIV value written in this pass. The whole array is scanned once per
            ' value, 18 passes in all. Each value selects a different nine-value block: 19 to 25
            ' from the record itself, 26 and 27 from REC 06, 28 to 34 from REC 07, and 35 and 36
            ' from REC 08.
            For cnt = 19 To 36
                ' The second index picks the record and the first picks the field. Field 0 feeds
                ' the NENDO filter, 1 the TCD filter and 2 the HCD filter.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    ' KEYが無い場合はBREAK
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        ' The first record with a blank key ends the scan for this cnt, so filled
                        ' records after a gap are not reached.
                        Exit For
                    End If
                    ' The key is a year offset. Key 15 gives Val 15 + 2000 = 2015, formatted 0000
                    ' and followed by 0101, so nendo is 20150101. Val returns 0 for non-numeric
                    ' text, which gives 20000101.
                    nendo = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' Parses the slashed form of nendo, e.g. 2015/01/01, and assigns the DateTime
                    ' to a String, so tuki takes the current culture's date-to-string format.
                    tuki = DateTime.Parse(nendo.Substring(0, 4) & "/" & nendo.Substring(4, 2) & "/" & nendo.Substring(6, 2))


                    Dim ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String
                    Dim insCnt As String
                    Dim autoCHKKEY As String
                    ' data0 to data3 are each assigned in the matching branch below before they
                    ' are read.
                    Dim data0 As String()
                    Dim data1 As String()
                    Dim data2 As String()
                    Dim data3 As String()
                    ' Only form Y07045F with column 3 equal to 05 qualifies, and only when tuki
                    ' lies between the bounds. The bounds are compared as strings, character by
                    ' character, so callers must pass them in the same text format that tuki
                    ' takes.
                    If JISYFDW2(7, i) = "Y07045F" And JISYFDW2(3, i) = "05" And tuki >= g開始年度 And tuki <= g終了年度 Then

                        ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' insCnt is cnt as a String. The If chains compare it with integers, which
                        ' Visual Basic resolves by converting it back to a number.
                        insCnt = cnt
                        ' CHKKEY is the record identity used by both the UPDATE and the INSERT:
                        ' four-digit year, six zeros, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ unpadded, HCD padded to three
                        ' digits and DIV padded to two. With year 2015, code 13, HCD 5 and cnt 21
                        ' it is 20150000001300521.
                        autoCHKKEY = DateTime.Parse(tuki).ToString("yyyy") & "000000" &
                                        ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(insCnt).ToString("00")


                        ' Processing continues only when ワーク有 returns True for this record's
                        ' column 2 value with 保険者マスタ, HCD and SEL=1. Otherwise the record yields
                        ' nothing for this cnt.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Index k of data0 is column k + 8 of the current record, covering
                            ' columns 8 to 87 (80 values). DIV 19 to 25 read the blocks starting
                            ' at 0, 9, 18, …, 54, so the highest index used is 62, which is column
                            ' 70.
                            data0 = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i),
                            JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i),
                            JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i),
                            JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i),
                            JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i),
                            JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i),
                            JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i),
                            JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                            JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i),
                            JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i),
                            JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i),
                            JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                            JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i),
                            JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i),
                            JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i),
                            JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                            ' The condition text embeds the current record's NENDO, TCD and HCD
                            ' values unquoted. The returned arrays must reach index 17 for data1
                            ' and data3 and index 62 for data2, or the access throws and the Catch
                            ' wraps it.
                            data1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), (i + 1))
                            ' REC 07 supplies the seven blocks for DIV 28 to 34, at offsets 0 to
                            ' 54 in steps of 9.
                            data2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), (i + 1))
                            ' REC 08 supplies the two blocks for DIV 35 and 36, at offsets 0 and
                            ' 9.
                            data3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), (i + 1))

                            ' 中項目
                            Dim 中項目 As String = If(insCnt = 19, data0(0),
                                            If(insCnt = 20, data0(9),
                                            If(insCnt = 21, data0(18),
                                            If(insCnt = 22, data0(27),
                                            If(insCnt = 23, data0(36),
                                            If(insCnt = 24, data0(45),
                                            If(insCnt = 25, data0(54),
                                            If(insCnt = 26, data1(0),
                                            If(insCnt = 27, data1(9),
                                            If(insCnt = 28, data2(0),
                                            If(insCnt = 29, data2(9),
                                            If(insCnt = 30, data2(18),
                                            If(insCnt = 31, data2(27),
                                            If(insCnt = 32, data2(36),
                                            If(insCnt = 33, data2(45),
                                            If(insCnt = 34, data2(54),
                                            If(insCnt = 35, data3(0),
                                            If(insCnt = 36, data3(9),
                                            " "))))))))))))))))))


                            ' Each DIV maps to one block b. J0001 and 中項目 take b(0); J0011 to
                            ' J0015 take b(1) to b(5); J0017 takes b(6) divided by 100000; J0018
                            ' and J0019 take b(7) and b(8). For DIV 21, b starts at data0(18), so
                            ' J0011 is Val(data0(19)) and J0019 is Val(data0(26)).
                            SQL = ""
                            ' The UPDATE runs first. Its SET list repeats every column the INSERT
                            ' writes, so rerunning over the same source overwrites the earlier
                            ' record instead of adding another.
                            SQL += "UPDATE JISY08F41A"
                            SQL += "   SET "
                            ' NENDO stores tuki's culture-formatted date text, not the yyyyMMdd
                            ' nendo string.
                            SQL += "NENDO = '" & tuki & "'"
                            ' TUKI is cleared to null; this routine stores no month value.
                            SQL += ",TUKI = null"
                            ' TCD takes gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ unquoted, so the parameter must be text the
                            ' database accepts as a number.
                            SQL += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is Val of column 2 padded to three digits, the same form used in
                            ' CHKKEY, so a column value of 5 or 005 gives the same key.
                            SQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            SQL += ",DIV = " & cnt
                            ' CHKKEY is rewritten with its own value; it is also the only WHERE
                            ' condition.
                            SQL += ",CHKKEY = '" & EscapeSqlLiteral2(autoCHKKEY) & "'"
                            ' J0001 is the selected block's first value, trimmed. The single-space
                            ' fallback applies only to a DIV outside 19 to 36, which the loop
                            ' never produces.
                            SQL += ",J0001 = '" & EscapeSqlLiteral2(If(insCnt = 19, data0(0),
                                            If(insCnt = 20, data0(9),
                                            If(insCnt = 21, data0(18),
                                            If(insCnt = 22, data0(27),
                                            If(insCnt = 23, data0(36),
                                            If(insCnt = 24, data0(45),
                                            If(insCnt = 25, data0(54),
                                            If(insCnt = 26, data1(0),
                                            If(insCnt = 27, data1(9),
                                            If(insCnt = 28, data2(0),
                                            If(insCnt = 29, data2(9),
                                            If(insCnt = 30, data2(18),
                                            If(insCnt = 31, data2(27),
                                            If(insCnt = 32, data2(36),
                                            If(insCnt = 33, data2(45),
                                            If(insCnt = 34, data2(54),
                                            If(insCnt = 35, data3(0),
                                            If(insCnt = 36, data3(9),
                                            " ")))))))))))))))))).Trim()) & "'"
                            '大項目と中項目の設定
                            SQL += ",J0002 = '" & EscapeSqlLiteral2(If(中項目.Trim() <> "", Mid(中項目, 1, 2).Trim(), "")) & "'"
                            ' 中項目 is cut into two-character pieces, each trimmed: characters 1-2
                            ' go to J0002, 3-4 to J0003 and 5-6 to J0004, so 010203 gives 01, 02
                            ' and 03. Mid returns empty text past the end, so a four-character
                            ' value leaves J0004 empty.
                            SQL += ",J0003 = '" & EscapeSqlLiteral2(If(中項目.Trim() <> "", Mid(中項目, 3, 2).Trim(), "")) & "'"
                            ' A blank 中項目 leaves all three pieces empty without calling Mid.
                            SQL += ",J0004 = '" & EscapeSqlLiteral2(If(中項目.Trim() <> "", Mid(中項目, 5, 2).Trim(), "")) & "'"

                            ' A blank 中項目 skips the Refer lookup and stores an empty J0010.
                            If nendo.Trim() <> "" And 中項目.Trim() <> "" Then
                                ' Refer reads 中名称 from 附表事業名 for the same NENDO text, 区分 2 and CD
                                ' equal to the whole trimmed 中項目, not one of its two-character
                                ' pieces. The result is escaped before it is quoted.
                                SQL += ",J0010 = '" & EscapeSqlLiteral2(Refer("附表事業名", "中名称", "NENDO='" & tuki & "' AND 区分=2 AND CD='" & EscapeSqlLiteral2(中項目.Trim()) & "'")) & "'"
                            Else
                                SQL += ",J0010 = ''"
                            End If


                            ' J0011 to J0015 each take Val of the next block value. Empty or
                            ' non-numeric text becomes 0, and Val stops at the first character it
                            ' cannot read, so 12a becomes 12.
                            SQL += ",J0011 = " & If(insCnt = 19, Val(data0(1)),
                                            If(insCnt = 20, Val(data0(10)),
                                            If(insCnt = 21, Val(data0(19)),
                                            If(insCnt = 22, Val(data0(28)),
                                            If(insCnt = 23, Val(data0(37)),
                                            If(insCnt = 24, Val(data0(46)),
                                            If(insCnt = 25, Val(data0(55)),
                                            If(insCnt = 26, Val(data1(1)),
                                            If(insCnt = 27, Val(data1(10)),
                                            If(insCnt = 28, Val(data2(1)),
                                            If(insCnt = 29, Val(data2(10)),
                                            If(insCnt = 30, Val(data2(19)),
                                            If(insCnt = 31, Val(data2(28)),
                                            If(insCnt = 32, Val(data2(37)),
                                            If(insCnt = 33, Val(data2(46)),
                                            If(insCnt = 34, Val(data2(55)),
                                            If(insCnt = 35, Val(data3(1)),
                                            If(insCnt = 36, Val(data3(10)),
                                            0))))))))))))))))))
                            SQL += ",J0012 = " & If(insCnt = 19, Val(data0(2)),
                                            If(insCnt = 20, Val(data0(11)),
                                            If(insCnt = 21, Val(data0(20)),
                                            If(insCnt = 22, Val(data0(29)),
                                            If(insCnt = 23, Val(data0(38)),
                                            If(insCnt = 24, Val(data0(47)),
                                            If(insCnt = 25, Val(data0(56)),
                                            If(insCnt = 26, Val(data1(2)),
                                            If(insCnt = 27, Val(data1(11)),
                                            If(insCnt = 28, Val(data2(2)),
                                            If(insCnt = 29, Val(data2(11)),
                                            If(insCnt = 30, Val(data2(20)),
                                            If(insCnt = 31, Val(data2(29)),
                                            If(insCnt = 32, Val(data2(38)),
                                            If(insCnt = 33, Val(data2(47)),
                                            If(insCnt = 34, Val(data2(56)),
                                            If(insCnt = 35, Val(data3(2)),
                                            If(insCnt = 36, Val(data3(11)),
                                            0))))))))))))))))))
                            ' J0013 takes block offset 3. The pattern of block start plus column
                            ' position holds for every DIV.
                            SQL += ",J0013 = " & If(insCnt = 19, Val(data0(3)),
                                            If(insCnt = 20, Val(data0(12)),
                                            If(insCnt = 21, Val(data0(21)),
                                            If(insCnt = 22, Val(data0(30)),
                                            If(insCnt = 23, Val(data0(39)),
                                            If(insCnt = 24, Val(data0(48)),
                                            If(insCnt = 25, Val(data0(57)),
                                            If(insCnt = 26, Val(data1(3)),
                                            If(insCnt = 27, Val(data1(12)),
                                            If(insCnt = 28, Val(data2(3)),
                                            If(insCnt = 29, Val(data2(12)),
                                            If(insCnt = 30, Val(data2(21)),
                                            If(insCnt = 31, Val(data2(30)),
                                            If(insCnt = 32, Val(data2(39)),
                                            If(insCnt = 33, Val(data2(48)),
                                            If(insCnt = 34, Val(data2(57)),
                                            If(insCnt = 35, Val(data3(3)),
                                            If(insCnt = 36, Val(data3(12)),
                                            0))))))))))))))))))
                            ' J0014 is offset 4; for DIV 35 that is data3(4).
                            SQL += ",J0014 = " & If(insCnt = 19, Val(data0(4)),
                                            If(insCnt = 20, Val(data0(13)),
                                            If(insCnt = 21, Val(data0(22)),
                                            If(insCnt = 22, Val(data0(31)),
                                            If(insCnt = 23, Val(data0(40)),
                                            If(insCnt = 24, Val(data0(49)),
                                            If(insCnt = 25, Val(data0(58)),
                                            If(insCnt = 26, Val(data1(4)),
                                            If(insCnt = 27, Val(data1(13)),
                                            If(insCnt = 28, Val(data2(4)),
                                            If(insCnt = 29, Val(data2(13)),
                                            If(insCnt = 30, Val(data2(22)),
                                            If(insCnt = 31, Val(data2(31)),
                                            If(insCnt = 32, Val(data2(40)),
                                            If(insCnt = 33, Val(data2(49)),
                                            If(insCnt = 34, Val(data2(58)),
                                            If(insCnt = 35, Val(data3(4)),
                                            If(insCnt = 36, Val(data3(13)),
                                            0))))))))))))))))))
                            ' J0015, at offset 5, ends the run of five plain numeric columns.
                            SQL += ",J0015 = " & If(insCnt = 19, Val(data0(5)),
                                            If(insCnt = 20, Val(data0(14)),
                                            If(insCnt = 21, Val(data0(23)),
                                            If(insCnt = 22, Val(data0(32)),
                                            If(insCnt = 23, Val(data0(41)),
                                            If(insCnt = 24, Val(data0(50)),
                                            If(insCnt = 25, Val(data0(59)),
                                            If(insCnt = 26, Val(data1(5)),
                                            If(insCnt = 27, Val(data1(14)),
                                            If(insCnt = 28, Val(data2(5)),
                                            If(insCnt = 29, Val(data2(14)),
                                            If(insCnt = 30, Val(data2(23)),
                                            If(insCnt = 31, Val(data2(32)),
                                            If(insCnt = 32, Val(data2(41)),
                                            If(insCnt = 33, Val(data2(50)),
                                            If(insCnt = 34, Val(data2(59)),
                                            If(insCnt = 35, Val(data3(5)),
                                            If(insCnt = 36, Val(data3(14)),
                                            0))))))))))))))))))
                            ' J0016 is not taken from the block and is fixed at 0 on both the
                            ' update and insert paths.
                            SQL += ",J0016 = 0"
                            ' J0017 scales block offset 6 down by 100000, so 1234567 becomes
                            ' 12.34567. The Double becomes text by concatenation, so its decimal
                            ' separator follows the current culture.
                            SQL += ",J0017 = " & If(insCnt = 19, Val(data0(6)) / 100000,
                                            If(insCnt = 20, Val(data0(15)) / 100000,
                                            If(insCnt = 21, Val(data0(24)) / 100000,
                                            If(insCnt = 22, Val(data0(33)) / 100000,
                                            If(insCnt = 23, Val(data0(42)) / 100000,
                                            If(insCnt = 24, Val(data0(51)) / 100000,
                                            If(insCnt = 25, Val(data0(60)) / 100000,
                                            If(insCnt = 26, Val(data1(6)) / 100000,
                                            If(insCnt = 27, Val(data1(15)) / 100000,
                                            If(insCnt = 28, Val(data2(6)) / 100000,
                                            If(insCnt = 29, Val(data2(15)) / 100000,
                                            If(insCnt = 30, Val(data2(24)) / 100000,
                                            If(insCnt = 31, Val(data2(33)) / 100000,
                                            If(insCnt = 32, Val(data2(42)) / 100000,
                                            If(insCnt = 33, Val(data2(51)) / 100000,
                                            If(insCnt = 34, Val(data2(60)) / 100000,
                                            If(insCnt = 35, Val(data3(6)) / 100000,
                                            If(insCnt = 36, Val(data3(15)) / 100000,
                                            0))))))))))))))))))
                            ' J0018 takes offset 7.
                            SQL += ",J0018 = " & If(insCnt = 19, Val(data0(7)),
                                            If(insCnt = 20, Val(data0(16)),
                                            If(insCnt = 21, Val(data0(25)),
                                            If(insCnt = 22, Val(data0(34)),
                                            If(insCnt = 23, Val(data0(43)),
                                            If(insCnt = 24, Val(data0(52)),
                                            If(insCnt = 25, Val(data0(61)),
                                            If(insCnt = 26, Val(data1(7)),
                                            If(insCnt = 27, Val(data1(16)),
                                            If(insCnt = 28, Val(data2(7)),
                                            If(insCnt = 29, Val(data2(16)),
                                            If(insCnt = 30, Val(data2(25)),
                                            If(insCnt = 31, Val(data2(34)),
                                            If(insCnt = 32, Val(data2(43)),
                                            If(insCnt = 33, Val(data2(52)),
                                            If(insCnt = 34, Val(data2(61)),
                                            If(insCnt = 35, Val(data3(7)),
                                            If(insCnt = 36, Val(data3(16)),
                                            0))))))))))))))))))
                            ' J0019 is offset 8, the last value of the block; the next block
                            ' starts at offset 9, e.g. data0(9) for DIV 20.
                            SQL += ",J0019 = " & If(insCnt = 19, Val(data0(8)),
                                            If(insCnt = 20, Val(data0(17)),
                                            If(insCnt = 21, Val(data0(26)),
                                            If(insCnt = 22, Val(data0(35)),
                                            If(insCnt = 23, Val(data0(44)),
                                            If(insCnt = 24, Val(data0(53)),
                                            If(insCnt = 25, Val(data0(62)),
                                            If(insCnt = 26, Val(data1(8)),
                                            If(insCnt = 27, Val(data1(17)),
                                            If(insCnt = 28, Val(data2(8)),
                                            If(insCnt = 29, Val(data2(17)),
                                            If(insCnt = 30, Val(data2(26)),
                                            If(insCnt = 31, Val(data2(35)),
                                            If(insCnt = 32, Val(data2(44)),
                                            If(insCnt = 33, Val(data2(53)),
                                            If(insCnt = 34, Val(data2(62)),
                                            If(insCnt = 35, Val(data3(8)),
                                            If(insCnt = 36, Val(data3(17)),
                                            0))))))))))))))))))
                            ' SEL is reset to 0 on every write, whether or not the record already
                            ' existed.
                            SQL += ",SEL = 0"
                            ' CDATE takes today's date converted to text in the current culture's
                            ' format.
                            SQL += ",CDATE = '" & Date.Today & "'"
                            SQL += " WHERE "
                            ' CHKKEY is the only match condition, so an existing record with this
                            ' key is overwritten in full. Because the key holds year, HCD and DIV,
                            ' each source record and DIV pair maps to one target record.
                            SQL += "CHKKEY = '" & EscapeSqlLiteral2(autoCHKKEY) & "'"
                            ' A result of zero or less is taken to mean no record matched, and
                            ' only then is the same record inserted. A positive result ends the
                            ' work for this record and DIV.
                            If dbj.ExecuteSql5(SQL) <= 0 Then

                                SQL = ""
                                ' The INSERT lists the same columns as the UPDATE's SET, in the
                                ' same order. The values below must stay aligned with this list,
                                ' so adding a column means adding it in both statements.
                                SQL += "Insert Into JISY08F41A"
                                SQL += "  ("
                                SQL += "NENDO"
                                SQL += ",TUKI"
                                SQL += ",TCD"
                                SQL += ",HCD"
                                SQL += ",DIV"
                                SQL += ",CHKKEY"
                                SQL += ",J0001"
                                SQL += ",J0002"
                                SQL += ",J0003"
                                SQL += ",J0004"
                                SQL += ",J0010"
                                SQL += ",J0011"
                                SQL += ",J0012"
                                SQL += ",J0013"
                                SQL += ",J0014"
                                SQL += ",J0015"
                                SQL += ",J0016"
                                SQL += ",J0017"
                                SQL += ",J0018"
                                SQL += ",J0019"
                                SQL += ",SEL"
                                SQL += ",CDATE"
                                SQL += ") Values  ("
                                ' Values use the same expressions as the UPDATE, so both paths
                                ' store identical content for a given CHKKEY.
                                SQL += " '" & tuki & "'"
                                ' TUKI is null on insert as well.
                                SQL += ", null"
                                SQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ' HCD padded to three digits, as in CHKKEY.
                                SQL += "," & Val(JISYFDW2(2, i)).ToString("000")
                                SQL += "," & cnt
                                SQL += ",'" & EscapeSqlLiteral2(autoCHKKEY) & "'"
                                ' J0001 is the block's first value, trimmed and escaped as in the
                                ' UPDATE.
                                SQL += ", '" & EscapeSqlLiteral2(If(insCnt = 19, data0(0),
                                            If(insCnt = 20, data0(9),
                                            If(insCnt = 21, data0(18),
                                            If(insCnt = 22, data0(27),
                                            If(insCnt = 23, data0(36),
                                            If(insCnt = 24, data0(45),
                                            If(insCnt = 25, data0(54),
                                            If(insCnt = 26, data1(0),
                                            If(insCnt = 27, data1(9),
                                            If(insCnt = 28, data2(0),
                                            If(insCnt = 29, data2(9),
                                            If(insCnt = 30, data2(18),
                                            If(insCnt = 31, data2(27),
                                            If(insCnt = 32, data2(36),
                                            If(insCnt = 33, data2(45),
                                            If(insCnt = 34, data2(54),
                                            If(insCnt = 35, data3(0),
                                            If(insCnt = 36, data3(9),
                                            " ")))))))))))))))))).Trim()) & "'"
                                '大項目と中項目の設定
                                SQL += ",'" & EscapeSqlLiteral2(If(中項目.Trim() <> "", Mid(中項目, 1, 2).Trim(), "")) & "'"
                                ' Same two-character split of 中項目 as in the UPDATE.
                                SQL += ",'" & EscapeSqlLiteral2(If(中項目.Trim() <> "", Mid(中項目, 3, 2).Trim(), "")) & "'"
                                SQL += ",'" & EscapeSqlLiteral2(If(中項目.Trim() <> "", Mid(中項目, 5, 2).Trim(), "")) & "'"
                                ' Same conditional Refer lookup as in the UPDATE.
                                If nendo.Trim() <> "" And 中項目.Trim() <> "" Then
                                    SQL += ", '" & EscapeSqlLiteral2(Refer("附表事業名", "中名称", "NENDO='" & tuki & "' AND 区分=2 AND CD='" & EscapeSqlLiteral2(中項目.Trim()) & "'")) & "'"
                                Else
                                    ' An empty literal for J0010 when 中項目 is blank.
                                    SQL += ",''"
                                End If

                                ' J0011 to J0015 follow in column order, using block offsets 1 to
                                ' 5.
                                SQL += "," & If(insCnt = 19, Val(data0(1)),
                                            If(insCnt = 20, Val(data0(10)),
                                            If(insCnt = 21, Val(data0(19)),
                                            If(insCnt = 22, Val(data0(28)),
                                            If(insCnt = 23, Val(data0(37)),
                                            If(insCnt = 24, Val(data0(46)),
                                            If(insCnt = 25, Val(data0(55)),
                                            If(insCnt = 26, Val(data1(1)),
                                            If(insCnt = 27, Val(data1(10)),
                                            If(insCnt = 28, Val(data2(1)),
                                            If(insCnt = 29, Val(data2(10)),
                                            If(insCnt = 30, Val(data2(19)),
                                            If(insCnt = 31, Val(data2(28)),
                                            If(insCnt = 32, Val(data2(37)),
                                            If(insCnt = 33, Val(data2(46)),
                                            If(insCnt = 34, Val(data2(55)),
                                            If(insCnt = 35, Val(data3(1)),
                                            If(insCnt = 36, Val(data3(10)),
                                            0))))))))))))))))))
                                SQL += "," & If(insCnt = 19, Val(data0(2)),
                                            If(insCnt = 20, Val(data0(11)),
                                            If(insCnt = 21, Val(data0(20)),
                                            If(insCnt = 22, Val(data0(29)),
                                            If(insCnt = 23, Val(data0(38)),
                                            If(insCnt = 24, Val(data0(47)),
                                            If(insCnt = 25, Val(data0(56)),
                                            If(insCnt = 26, Val(data1(2)),
                                            If(insCnt = 27, Val(data1(11)),
                                            If(insCnt = 28, Val(data2(2)),
                                            If(insCnt = 29, Val(data2(11)),
                                            If(insCnt = 30, Val(data2(20)),
                                            If(insCnt = 31, Val(data2(29)),
                                            If(insCnt = 32, Val(data2(38)),
                                            If(insCnt = 33, Val(data2(47)),
                                            If(insCnt = 34, Val(data2(56)),
                                            If(insCnt = 35, Val(data3(2)),
                                            If(insCnt = 36, Val(data3(11)),
                                            0))))))))))))))))))
                                SQL += "," & If(insCnt = 19, Val(data0(3)),
                                            If(insCnt = 20, Val(data0(12)),
                                            If(insCnt = 21, Val(data0(21)),
                                            If(insCnt = 22, Val(data0(30)),
                                            If(insCnt = 23, Val(data0(39)),
                                            If(insCnt = 24, Val(data0(48)),
                                            If(insCnt = 25, Val(data0(57)),
                                            If(insCnt = 26, Val(data1(3)),
                                            If(insCnt = 27, Val(data1(12)),
                                            If(insCnt = 28, Val(data2(3)),
                                            If(insCnt = 29, Val(data2(12)),
                                            If(insCnt = 30, Val(data2(21)),
                                            If(insCnt = 31, Val(data2(30)),
                                            If(insCnt = 32, Val(data2(39)),
                                            If(insCnt = 33, Val(data2(48)),
                                            If(insCnt = 34, Val(data2(57)),
                                            If(insCnt = 35, Val(data3(3)),
                                            If(insCnt = 36, Val(data3(12)),
                                            0))))))))))))))))))
                                SQL += "," & If(insCnt = 19, Val(data0(4)),
                                            If(insCnt = 20, Val(data0(13)),
                                            If(insCnt = 21, Val(data0(22)),
                                            If(insCnt = 22, Val(data0(31)),
                                            If(insCnt = 23, Val(data0(40)),
                                            If(insCnt = 24, Val(data0(49)),
                                            If(insCnt = 25, Val(data0(58)),
                                            If(insCnt = 26, Val(data1(4)),
                                            If(insCnt = 27, Val(data1(13)),
                                            If(insCnt = 28, Val(data2(4)),
                                            If(insCnt = 29, Val(data2(13)),
                                            If(insCnt = 30, Val(data2(22)),
                                            If(insCnt = 31, Val(data2(31)),
                                            If(insCnt = 32, Val(data2(40)),
                                            If(insCnt = 33, Val(data2(49)),
                                            If(insCnt = 34, Val(data2(58)),
                                            If(insCnt = 35, Val(data3(4)),
                                            If(insCnt = 36, Val(data3(13)),
                                            0))))))))))))))))))
                                SQL += "," & If(insCnt = 19, Val(data0(5)),
                                            If(insCnt = 20, Val(data0(14)),
                                            If(insCnt = 21, Val(data0(23)),
                                            If(insCnt = 22, Val(data0(32)),
                                            If(insCnt = 23, Val(data0(41)),
                                            If(insCnt = 24, Val(data0(50)),
                                            If(insCnt = 25, Val(data0(59)),
                                            If(insCnt = 26, Val(data1(5)),
                                            If(insCnt = 27, Val(data1(14)),
                                            If(insCnt = 28, Val(data2(5)),
                                            If(insCnt = 29, Val(data2(14)),
                                            If(insCnt = 30, Val(data2(23)),
                                            If(insCnt = 31, Val(data2(32)),
                                            If(insCnt = 32, Val(data2(41)),
                                            If(insCnt = 33, Val(data2(50)),
                                            If(insCnt = 34, Val(data2(59)),
                                            If(insCnt = 35, Val(data3(5)),
                                            If(insCnt = 36, Val(data3(14)),
                                            0))))))))))))))))))
                                ' This 0 is J0016.
                                SQL += ",0"
                                ' J0017, scaled down by 100000 as in the UPDATE.
                                SQL += "," & If(insCnt = 19, Val(data0(6)) / 100000,
                                            If(insCnt = 20, Val(data0(15)) / 100000,
                                            If(insCnt = 21, Val(data0(24)) / 100000,
                                            If(insCnt = 22, Val(data0(33)) / 100000,
                                            If(insCnt = 23, Val(data0(42)) / 100000,
                                            If(insCnt = 24, Val(data0(51)) / 100000,
                                            If(insCnt = 25, Val(data0(60)) / 100000,
                                            If(insCnt = 26, Val(data1(6)) / 100000,
                                            If(insCnt = 27, Val(data1(15)) / 100000,
                                            If(insCnt = 28, Val(data2(6)) / 100000,
                                            If(insCnt = 29, Val(data2(15)) / 100000,
                                            If(insCnt = 30, Val(data2(24)) / 100000,
                                            If(insCnt = 31, Val(data2(33)) / 100000,
                                            If(insCnt = 32, Val(data2(42)) / 100000,
                                            If(insCnt = 33, Val(data2(51)) / 100000,
                                            If(insCnt = 34, Val(data2(60)) / 100000,
                                            If(insCnt = 35, Val(data3(6)) / 100000,
                                            If(insCnt = 36, Val(data3(15)) / 100000,
                                            0))))))))))))))))))
                                SQL += "," & If(insCnt = 19, Val(data0(7)),
                                            If(insCnt = 20, Val(data0(16)),
                                            If(insCnt = 21, Val(data0(25)),
                                            If(insCnt = 22, Val(data0(34)),
                                            If(insCnt = 23, Val(data0(43)),
                                            If(insCnt = 24, Val(data0(52)),
                                            If(insCnt = 25, Val(data0(61)),
                                            If(insCnt = 26, Val(data1(7)),
                                            If(insCnt = 27, Val(data1(16)),
                                            If(insCnt = 28, Val(data2(7)),
                                            If(insCnt = 29, Val(data2(16)),
                                            If(insCnt = 30, Val(data2(25)),
                                            If(insCnt = 31, Val(data2(34)),
                                            If(insCnt = 32, Val(data2(43)),
                                            If(insCnt = 33, Val(data2(52)),
                                            If(insCnt = 34, Val(data2(61)),
                                            If(insCnt = 35, Val(data3(7)),
                                            If(insCnt = 36, Val(data3(16)),
                                            0))))))))))))))))))
                                ' J0019 from block offset 8.
                                SQL += "," & If(insCnt = 19, Val(data0(8)),
                                            If(insCnt = 20, Val(data0(17)),
                                            If(insCnt = 21, Val(data0(26)),
                                            If(insCnt = 22, Val(data0(35)),
                                            If(insCnt = 23, Val(data0(44)),
                                            If(insCnt = 24, Val(data0(53)),
                                            If(insCnt = 25, Val(data0(62)),
                                            If(insCnt = 26, Val(data1(8)),
                                            If(insCnt = 27, Val(data1(17)),
                                            If(insCnt = 28, Val(data2(8)),
                                            If(insCnt = 29, Val(data2(17)),
                                            If(insCnt = 30, Val(data2(26)),
                                            If(insCnt = 31, Val(data2(35)),
                                            If(insCnt = 32, Val(data2(44)),
                                            If(insCnt = 33, Val(data2(53)),
                                            If(insCnt = 34, Val(data2(62)),
                                            If(insCnt = 35, Val(data3(8)),
                                            If(insCnt = 36, Val(data3(17)),
                                            0))))))))))))))))))
                                ' This 0 is SEL; CDATE follows.
                                SQL += ",0"
                                ' CDATE as culture-formatted text of today's date.
                                SQL += ", '" & Date.Today & "'"
                                SQL += ")"
                                ' The insert's return value is tested, but neither outcome
                                ' triggers any action; the loop moves on either way.
                                If dbj.ExecuteSql5(SQL) <= 0 Then
                                End If

                            End If

                        End If
                    End If
                Next i
            Next

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("DJIY07045F12 " & ex.Message, ex)
        End Try

        ' Reached once all 18 passes finish without an exception, even if no record matched or
        ' nothing was written.
        rtn = True
        Return rtn
    End Function

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a single-quoted SQL literal, e.g. a'b
    ''' becomes a''b; other characters pass through unchanged.
    ''' </summary>
    Private Shared Function EscapeSqlLiteral2(ByVal value As String) As String
        ' Nothing is returned as is; when concatenated into the SQL text it adds no characters, so
        ' the literal becomes empty quotes.
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace("'", "''")
    End Function

End Class
