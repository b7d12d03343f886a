' Copies the per-division figures of form Y07026F rows from the JISYFDW2 work grid into table
' JISY08F21B, writing one table row per year, insurer and division number 19 to 36. For each
' division, DJIY07026F12 walks the grid's rows and keeps those whose form field is "Y07026F",
' whose record-type field is "05" and whose year falls in the given range. When ワーク有 accepts the
' insurer, it gathers that row's 80 data fields plus three related arrays that ワーク参照1 returns for
' records 06, 07 and 08. Each division reads a block of nine fields from one of those four arrays
' into an UPDATE keyed on CHKKEY, and an INSERT with the same values follows when the update
' reports no row. JISYFDW2 must be filled before the call, and the method either returns True
' after the whole pass or throws.
Imports TALBETRA.FPUTIL
Imports TALBETRA.FPCNTR
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WebForms
Imports TALBETRA.CSV
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. It returns True once the loops finish, even if
    ''' no grid row matched. Any error inside the loops is rethrown with the method name prefixed,
    ''' so a caller sees an exception, never False, for a failed write. g開始年度 and g終了年度 are compared
    ''' as strings against the converted year text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ supplies the prefecture code for
    ''' both the key and the TCD column.
    ''' </summary>
    Public Function DJIY07026F12(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim S As String
        ' Holds fields 8 to 87 of the current grid row; the 06, 07 and 08 arrays hold the related
        ' records fetched for the same year, prefecture and insurer.
        Dim WK1保険者マスタ() As String
        Dim WK1保険者マスタ06() As String
        Dim WK1保険者マスタ07() As String
        Dim WK1保険者マスタ08() As String
        ' WK1年度 is the eight-character yyyyMMdd text built from the grid year; WK1年度No is that
        ' date converted back to text in the current culture's format.
        Dim WK1年度 As String
        Dim WK1年度No As String
        ' Code of the current division's block, used for J0001, split into J0002 to J0004 and used
        ' as the J0010 lookup key.
        Dim WK事業名 As String
        Dim 件数 As Integer
        Dim i As Integer
        ' The result starts as False so the early exit below reports failure without further
        ' assignment.
        DJIY07026F12 = False
        Try
            ' Without the grid there is nothing to copy, so the method leaves here and the table
            ' is not touched.
            If JISYFDW2 Is Nothing Then
                DJIY07026F12 = False
                Exit Function
            End If
            ' S is rebuilt from empty before each SQL statement, so text from an earlier statement
            ' never leaks into the next.
            S = ""
            ' Divisions form the outer loop, so every grid row is scanned once per division,
            ' eighteen times in all, and each matching visit writes its own table row with the
            ' division in the key. Only 19 to 36 have a field block in the selectors below, so
            ' changing this range also means adding or removing branches in every selector, in
            ' both the UPDATE and the INSERT.
            For 事業No As Integer = 19 To 36
                ' The grid's second index is the row and its first is the field: 0 year, 1
                ' prefecture, 2 insurer, 3 record type, 7 form, and 8 to 87 data.
                For i = 0 To JISYFDW2.GetLength(1) - 1
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        ' This leaves only the row loop: the first row with an empty year ends the
                        ' scan for this division, rows after such a gap are never read, and the
                        ' next division starts again at row 0.
                        Exit For
                    End If
                    ' The year field holds an offset from 2000, so "18" becomes "20180101". Val
                    ' reads a non-numeric value as 0, which gives "20000101".
                    WK1年度 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is assigned to a String, so it takes the current culture's
                    ' date-time text. That text is what NENDO receives, what the range test
                    ' compares, and what KEY1 parses again for its year.
                    WK1年度No = System.DateTime.Parse(WK1年度.Substring(0, 4) & "/" & WK1年度.Substring(4, 2) & "/" & WK1年度.Substring(6, 2))
                    ' Both sides are strings, so the range test is a string comparison, not a date
                    ' comparison. It selects the intended years only when g開始年度 and g終了年度 are
                    ' written in the same format as WK1年度No.
                    If JISYFDW2(7, i) = "Y07026F" And
                    JISYFDW2(3, i) = "05" And
                    WK1年度No >= g開始年度 And
                    WK1年度No <= g終了年度 Then

                        ' The argument, not grid field 1, supplies the prefecture for the key and
                        ' the TCD column. Field 1 is used only in the related-record filters
                        ' below, so a row is not checked against the argument's prefecture.
                        Dim TCD1 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' DIV1 is the division as text, for example "19". Tests such as DIV1 = 19
                        ' below compare a String with an Integer, so the text is converted to a
                        ' number; this only compiles with Option Strict Off.
                        Dim DIV1 As String = 事業No
                        ' For example, 2018, "13", "001" and 19 give "20180000001300119". The
                        ' insurer code goes into the key as three digits, so "5" and "005" give the
                        ' same key.
                        Dim KEY1 As String = System.DateTime.Parse(WK1年度No).ToString("yyyy") & "000000" & TCD1 & Val(JISYFDW2(2, i)).ToString("000") & Int32.Parse(DIV1).ToString("00")
                        '保険者マスタ
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Fields 8 to 87 of the current row become indexes 0 to 79. Divisions
                            ' 19 to 25 each read a nine-field block from here starting at
                            ' (division − 19) × 9. Division 23, for example, reads indexes 36 to
                            ' 44, so only the first 63 entries are ever used.
                            WK1保険者マスタ = {
                            JISYFDW2(8, i),
                            JISYFDW2(9, i),
                            JISYFDW2(10, i),
                            JISYFDW2(11, i),
                            JISYFDW2(12, i),
                            JISYFDW2(13, i),
                            JISYFDW2(14, i),
                            JISYFDW2(15, i),
                            JISYFDW2(16, i),
                            JISYFDW2(17, i),
                            JISYFDW2(18, i),
                            JISYFDW2(19, i),
                            JISYFDW2(20, i),
                            JISYFDW2(21, i),
                            JISYFDW2(22, i),
                            JISYFDW2(23, i),
                            JISYFDW2(24, i),
                            JISYFDW2(25, i),
                            JISYFDW2(26, i),
                            JISYFDW2(27, i),
                            JISYFDW2(28, i),
                            JISYFDW2(29, i),
                            JISYFDW2(30, i),
                            JISYFDW2(31, i),
                            JISYFDW2(32, i),
                            JISYFDW2(33, i),
                            JISYFDW2(34, i),
                            JISYFDW2(35, i),
                            JISYFDW2(36, i),
                            JISYFDW2(37, i),
                            JISYFDW2(38, i),
                            JISYFDW2(39, i),
                            JISYFDW2(40, i),
                            JISYFDW2(41, i),
                            JISYFDW2(42, i),
                            JISYFDW2(43, i),
                            JISYFDW2(44, i),
                            JISYFDW2(45, i),
                            JISYFDW2(46, i),
                            JISYFDW2(47, i),
                            JISYFDW2(48, i),
                            JISYFDW2(49, i),
                            JISYFDW2(50, i),
                            JISYFDW2(51, i),
                            JISYFDW2(52, i),
                            JISYFDW2(53, i),
                            JISYFDW2(54, i),
                            JISYFDW2(55, i),
                            JISYFDW2(56, i),
                            JISYFDW2(57, i),
                            JISYFDW2(58, i),
                            JISYFDW2(59, i),
                            JISYFDW2(60, i),
                            JISYFDW2(61, i),
                            JISYFDW2(62, i),
                            JISYFDW2(63, i),
                            JISYFDW2(64, i),
                            JISYFDW2(65, i),
                            JISYFDW2(66, i),
                            JISYFDW2(67, i),
                            JISYFDW2(68, i),
                            JISYFDW2(69, i),
                            JISYFDW2(70, i),
                            JISYFDW2(71, i),
                            JISYFDW2(72, i),
                            JISYFDW2(73, i),
                            JISYFDW2(74, i),
                            JISYFDW2(75, i),
                            JISYFDW2(76, i),
                            JISYFDW2(77, i),
                            JISYFDW2(78, i),
                            JISYFDW2(79, i),
                            JISYFDW2(80, i),
                            JISYFDW2(81, i),
                            JISYFDW2(82, i),
                            JISYFDW2(83, i),
                            JISYFDW2(84, i),
                            JISYFDW2(85, i),
                            JISYFDW2(86, i),
                            JISYFDW2(87, i)
                        }
                            '事業実績
                            WK1保険者マスタ06 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07026F" & " AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Together with the REC=06 call above and the REC=08 call below, this
                            ' fetches the related arrays for the same year, prefecture and
                            ' insurer, passing i + 1, one past the current row index. Divisions 26
                            ' and 27 read blocks at 0 and 9 of the 06 array, 28 to 34 read blocks
                            ' at 0 to 54 of the 07 array, and 35 and 36 read blocks at 0 and 9 of
                            ' the 08 array. The filters use the raw grid values, such as "18" for
                            ' the year, not the four-digit form.
                            WK1保険者マスタ07 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07026F" & " AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            WK1保険者マスタ08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07026F" & " AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Within every nine-field block, offset 0 holds the code, 1 to 5 feed
                            ' J0011 to J0015, 6 feeds J0017 after scaling, and 7 and 8 feed J0018
                            ' and J0019. This picks the offset-0 code for the current division;
                            ' the final " " branch is never reached for divisions 19 to 36. Each
                            ' selector below repeats this mapping with another offset, so a change
                            ' to the block layout must be made in all of them.
                            WK事業名 = If(DIV1 = 19, WK1保険者マスタ(0),
                                     If(DIV1 = 20, WK1保険者マスタ(9),
                                     If(DIV1 = 21, WK1保険者マスタ(18),
                                     If(DIV1 = 22, WK1保険者マスタ(27),
                                     If(DIV1 = 23, WK1保険者マスタ(36),
                                     If(DIV1 = 24, WK1保険者マスタ(45),
                                     If(DIV1 = 25, WK1保険者マスタ(54),
                                     If(DIV1 = 26, WK1保険者マスタ06(0),
                                     If(DIV1 = 27, WK1保険者マスタ06(9),
                                     If(DIV1 = 28, WK1保険者マスタ07(0),
                                     If(DIV1 = 29, WK1保険者マスタ07(9),
                                     If(DIV1 = 30, WK1保険者マスタ07(18),
                                     If(DIV1 = 31, WK1保険者マスタ07(27),
                                     If(DIV1 = 32, WK1保険者マスタ07(36),
                                     If(DIV1 = 33, WK1保険者マスタ07(45),
                                     If(DIV1 = 34, WK1保険者マスタ07(54),
                                     If(DIV1 = 35, WK1保険者マスタ08(0),
                                     If(DIV1 = 36, WK1保険者マスタ08(9),
                                     " "))))))))))))))))))

                            ' The UPDATE is tried first and the INSERT runs only when it changes
                            ' nothing, so CHKKEY alone decides whether a row is new or replaced.
                            S = ""
                            S = S & "UPDATE JISY08F21B"
                            S = S & "   SET "
                            ' NENDO receives the culture-formatted date text from WK1年度No, quoted
                            ' as a string, not the yyyyMMdd form.
                            S = S & "NENDO = '" & WK1年度No & "'"
                            S = S & ",TUKI = null"
                            ' Val drops leading zeros, so "01" is written as 1, while KEY1 keeps
                            ' "01" exactly as passed.
                            S = S & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' The insurer is written zero-padded to three digits, for example "7"
                            ' becomes 007, as in the key.
                            S = S & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            ' The numeric division, 19 to 36, is the same number that forms the
                            ' last two digits of the key.
                            S = S & ",DIV = " & 事業No
                            ' Doubling single quotes keeps a quote in the value from ending the
                            ' SQL string literal early; every text value below is escaped the same
                            ' way.
                            S = S & ",CHKKEY = '" & Replace(KEY1, "'", "''") & "'"
                            ' J0001 stores the block's offset-0 code trimmed at both ends, so "
                            ' 0102 " is saved as "0102", unlike J0002 to J0004, which cut the
                            ' untrimmed code.
                            S = S & ",J0001 = '" & Replace(If(DIV1 = 19, WK1保険者マスタ(0),
                                     If(DIV1 = 20, WK1保険者マスタ(9),
                                     If(DIV1 = 21, WK1保険者マスタ(18),
                                     If(DIV1 = 22, WK1保険者マスタ(27),
                                     If(DIV1 = 23, WK1保険者マスタ(36),
                                     If(DIV1 = 24, WK1保険者マスタ(45),
                                     If(DIV1 = 25, WK1保険者マスタ(54),
                                     If(DIV1 = 26, WK1保険者マスタ06(0),
                                     If(DIV1 = 27, WK1保険者マスタ06(9),
                                     If(DIV1 = 28, WK1保険者マスタ07(0),
                                     If(DIV1 = 29, WK1保険者マスタ07(9),
                                     If(DIV1 = 30, WK1保険者マスタ07(18),
                                     If(DIV1 = 31, WK1保険者マスタ07(27),
                                     If(DIV1 = 32, WK1保険者マスタ07(36),
                                     If(DIV1 = 33, WK1保険者マスタ07(45),
                                     If(DIV1 = 34, WK1保険者マスタ07(54),
                                     If(DIV1 = 35, WK1保険者マスタ08(0),
                                     If(DIV1 = 36, WK1保険者マスタ08(9),
                                     " ")))))))))))))))))).Trim, "'", "''") & "'"
                            ' The code is split into three two-character parts, for example
                            ' "010203" gives "01", "02" and "03". The positions count on the
                            ' untrimmed code. A non-blank code shorter than six characters gives
                            ' shorter or empty parts.
                            S = S & ",J0002 = '" & Replace(If(WK事業名.Trim <> "",
                                                  Mid(WK事業名, 1, 2).Trim,
                                                  ""), "'", "''") & "'"
                            S = S & ",J0003 = '" & Replace(If(WK事業名.Trim <> "",
                                                  Mid(WK事業名, 3, 2).Trim,
                                                  ""), "'", "''") & "'"
                            ' Characters 5 and 6 complete the split; anything past the sixth
                            ' character of the code is not kept in these three parts.
                            S = S & ",J0004 = '" & Replace(If(WK事業名.Trim <> "",
                                                  Mid(WK事業名, 5, 2).Trim,
                                                  ""), "'", "''") & "'"
                            ' WK1年度 always holds eight characters at this point, so in practice
                            ' only a blank code leaves J0010 empty.
                            If WK1年度.Trim <> "" And WK事業名.Trim <> "" Then
                                ' The J0010 text comes from Refer on 附表事業名, matched by the same
                                ' date text written to NENDO, 区分=2 and the trimmed code. The
                                ' result is quote-escaped like the other text columns.
                                S = S & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WK1年度No & "' AND 区分=2 AND CD='" & Replace(WK事業名.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' A blank code writes an empty string rather than null.
                                S = S & ",J0010 = ''"
                            End If
                            ' J0011 takes offset 1 of the block. Val turns the field into a
                            ' Double, so a blank or non-numeric field writes 0 and "1,234" writes
                            ' 1, because Val stops reading at the comma.
                            S = S & ",J0011 = " & If(DIV1 = 19, Val(WK1保険者マスタ(1)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(10)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(19)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(28)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(37)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(46)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(55)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(1)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(10)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(1)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(10)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(19)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(28)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(37)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(46)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(55)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(1)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(10)),
                                     0))))))))))))))))))
                            ' J0012 takes offset 2 of the block; for example, division 30 reads
                            ' WK1保険者マスタ07(20), which is base 18 plus 2.
                            S = S & ",J0012 = " & If(DIV1 = 19, Val(WK1保険者マスタ(2)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(11)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(20)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(29)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(38)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(47)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(56)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(2)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(11)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(2)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(11)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(20)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(29)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(38)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(47)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(56)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(2)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(11)),
                                     0))))))))))))))))))
                            ' J0013 takes offset 3; division 22 reads index 30 of the main array,
                            ' which is base 27 plus 3.
                            S = S & ",J0013 = " & If(DIV1 = 19, Val(WK1保険者マスタ(3)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(12)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(21)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(30)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(39)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(48)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(57)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(3)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(12)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(3)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(12)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(21)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(30)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(39)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(48)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(57)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(3)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(12)),
                                     0))))))))))))))))))
                            ' J0014 takes offset 4; division 35 reads WK1保険者マスタ08(4).
                            S = S & ",J0014 = " & If(DIV1 = 19, Val(WK1保険者マスタ(4)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(13)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(22)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(31)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(40)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(49)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(58)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(4)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(13)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(4)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(13)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(22)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(31)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(40)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(49)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(58)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(4)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(13)),
                                     0))))))))))))))))))
                            ' J0015 takes offset 5; division 27 reads WK1保険者マスタ06(14), which is
                            ' base 9 plus 5.
                            S = S & ",J0015 = " & If(DIV1 = 19, Val(WK1保険者マスタ(5)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(14)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(23)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(32)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(41)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(50)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(59)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(5)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(14)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(5)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(14)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(23)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(32)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(41)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(50)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(59)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(5)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(14)),
                                     0))))))))))))))))))
                            ' J0016 has no source field and is always written as 0.
                            S = S & ",J0016 = " & "0"
                            ' J0017 takes offset 6 divided by 100000, so "1234567" is written as
                            ' 12.34567. A value of 1 gives 0.00001, which converts to the text
                            ' 1E-05, still a numeric literal in SQL.
                            S = S & ",J0017 = " & If(DIV1 = 19, Val(WK1保険者マスタ(6)) / 100000,
                                      If(DIV1 = 20, Val(WK1保険者マスタ(15)) / 100000,
                                      If(DIV1 = 21, Val(WK1保険者マスタ(24)) / 100000,
                                      If(DIV1 = 22, Val(WK1保険者マスタ(33)) / 100000,
                                      If(DIV1 = 23, Val(WK1保険者マスタ(42)) / 100000,
                                      If(DIV1 = 24, Val(WK1保険者マスタ(51)) / 100000,
                                      If(DIV1 = 25, Val(WK1保険者マスタ(60)) / 100000,
                                      If(DIV1 = 26, Val(WK1保険者マスタ06(6)) / 100000,
                                      If(DIV1 = 27, Val(WK1保険者マスタ06(15)) / 100000,
                                      If(DIV1 = 28, Val(WK1保険者マスタ07(6)) / 100000,
                                      If(DIV1 = 29, Val(WK1保険者マスタ07(15)) / 100000,
                                      If(DIV1 = 30, Val(WK1保険者マスタ07(24)) / 100000,
                                      If(DIV1 = 31, Val(WK1保険者マスタ07(33)) / 100000,
                                      If(DIV1 = 32, Val(WK1保険者マスタ07(42)) / 100000,
                                      If(DIV1 = 33, Val(WK1保険者マスタ07(51)) / 100000,
                                      If(DIV1 = 34, Val(WK1保険者マスタ07(60)) / 100000,
                                      If(DIV1 = 35, Val(WK1保険者マスタ08(6)) / 100000,
                                      If(DIV1 = 36, Val(WK1保険者マスタ08(15)) / 100000,
                                      0))))))))))))))))))
                            ' J0018 takes offset 7; division 21 reads index 25 of the main array.
                            S = S & ",J0018 = " & If(DIV1 = 19, Val(WK1保険者マスタ(7)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(16)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(25)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(34)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(43)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(52)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(61)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(7)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(16)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(7)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(16)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(25)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(34)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(43)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(52)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(61)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(7)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(16)),
                                     0))))))))))))))))))
                            ' J0019 takes offset 8, the last field of the block; division 36 reads
                            ' WK1保険者マスタ08(17).
                            S = S & ",J0019 = " & If(DIV1 = 19, Val(WK1保険者マスタ(8)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(17)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(26)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(35)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(44)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(53)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(62)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(8)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(17)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(8)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(17)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(26)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(35)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(44)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(53)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(62)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(8)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(17)),
                                     0))))))))))))))))))
                            ' SEL is set to 0 on every write, whether the row is updated or
                            ' inserted.
                            S = S & ",SEL = " & "0"
                            ' Today carries a zero time, so the concatenated text holds only the
                            ' date in the culture's short format.
                            S = S & ",CDATE = '" & System.DateTime.Today & "'"
                            S = S & " WHERE "
                            ' Only CHKKEY selects the row, so an existing row with this key has
                            ' every listed column overwritten, including NENDO, TCD and HCD.
                            S = S & "CHKKEY = '" & Replace(KEY1, "'", "''") & "'"

                            ' The UPDATE's result is read as a count, and zero or less leads to
                            ' the INSERT. CInt throws on a non-numeric result, and that exception
                            ' is rethrown by the handler below.
                            If CInt(dbj.ExecuteSql5(S)) <= 0 Then
                                S = ""
                                ' The column list here must stay in the same order as the values
                                ' appended after it.
                                S = S & "Insert Into JISY08F21B"
                                S = S & "  ("
                                S = S & "NENDO"
                                S = S & ",TUKI"
                                S = S & ",TCD"
                                S = S & ",HCD"
                                S = S & ",DIV"
                                S = S & ",CHKKEY"
                                S = S & ",J0001"
                                S = S & ",J0002"
                                S = S & ",J0003"
                                S = S & ",J0004"
                                S = S & ",J0010"
                                S = S & ",J0011"
                                S = S & ",J0012"
                                S = S & ",J0013"
                                S = S & ",J0014"
                                S = S & ",J0015"
                                S = S & ",J0016"
                                S = S & ",J0017"
                                S = S & ",J0018"
                                S = S & ",J0019"
                                S = S & ",SEL"
                                S = S & ",CDATE"
                                S = S & ") Values  ("
                                ' The values begin NENDO, TUKI as null, TCD, HCD, DIV and CHKKEY,
                                ' built exactly as in the UPDATE.
                                S = S & " '" & WK1年度No & "'"
                                S = S & ", null"
                                S = S & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                S = S & "," & Val(JISYFDW2(2, i)).ToString("000")
                                S = S & "," & 事業No
                                S = S & ",'" & Replace(KEY1, "'", "''") & "'"
                                ' From here the values repeat the UPDATE's expressions for J0001
                                ' to J0004, J0010 to J0019, SEL and CDATE. A change to one
                                ' statement must be copied to the other, or updated and inserted
                                ' rows will differ.
                                S = S & ", '" & Replace(If(DIV1 = 19, WK1保険者マスタ(0),
                             If(DIV1 = 20, WK1保険者マスタ(9),
                             If(DIV1 = 21, WK1保険者マスタ(18),
                             If(DIV1 = 22, WK1保険者マスタ(27),
                             If(DIV1 = 23, WK1保険者マスタ(36),
                             If(DIV1 = 24, WK1保険者マスタ(45),
                             If(DIV1 = 25, WK1保険者マスタ(54),
                             If(DIV1 = 26, WK1保険者マスタ06(0),
                             If(DIV1 = 27, WK1保険者マスタ06(9),
                             If(DIV1 = 28, WK1保険者マスタ07(0),
                             If(DIV1 = 29, WK1保険者マスタ07(9),
                             If(DIV1 = 30, WK1保険者マスタ07(18),
                             If(DIV1 = 31, WK1保険者マスタ07(27),
                             If(DIV1 = 32, WK1保険者マスタ07(36),
                             If(DIV1 = 33, WK1保険者マスタ07(45),
                             If(DIV1 = 34, WK1保険者マスタ07(54),
                             If(DIV1 = 35, WK1保険者マスタ08(0),
                             If(DIV1 = 36, WK1保険者マスタ08(9),
                             " ")))))))))))))))))).Trim, "'", "''") & "'"
                                S = S & ",'" & Replace(If(WK事業名.Trim <> "",
                                                  Mid(WK事業名, 1, 2).Trim,
                                                  ""), "'", "''") & "'"
                                S = S & ",'" & Replace(If(WK事業名.Trim <> "",
                                                  Mid(WK事業名, 3, 2).Trim,
                                                  ""), "'", "''") & "'"
                                S = S & ",'" & Replace(If(WK事業名.Trim <> "",
                                                  Mid(WK事業名, 5, 2).Trim,
                                                  ""), "'", "''") & "'"
                                If WK1年度.Trim <> "" And WK事業名.Trim <> "" Then
                                    S = S & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & WK1年度No & "' AND 区分=2 AND CD='" & Replace(WK事業名.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    S = S & ",''"
                                End If
                                ' J0011 takes offset 1 of the block, as in the UPDATE.
                                S = S & "," & If(DIV1 = 19, Val(WK1保険者マスタ(1)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(10)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(19)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(28)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(37)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(46)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(55)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(1)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(10)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(1)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(10)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(19)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(28)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(37)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(46)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(55)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(1)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(10)),
                                     0))))))))))))))))))
                                ' J0012 takes offset 2 of the block.
                                S = S & "," & If(DIV1 = 19, Val(WK1保険者マスタ(2)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(11)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(20)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(29)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(38)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(47)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(56)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(2)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(11)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(2)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(11)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(20)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(29)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(38)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(47)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(56)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(2)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(11)),
                                     0))))))))))))))))))
                                ' J0013 takes offset 3 of the block.
                                S = S & "," & If(DIV1 = 19, Val(WK1保険者マスタ(3)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(12)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(21)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(30)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(39)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(48)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(57)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(3)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(12)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(3)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(12)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(21)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(30)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(39)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(48)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(57)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(3)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(12)),
                                     0))))))))))))))))))
                                ' J0014 takes offset 4 of the block.
                                S = S & "," & If(DIV1 = 19, Val(WK1保険者マスタ(4)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(13)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(22)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(31)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(40)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(49)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(58)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(4)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(13)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(4)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(13)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(22)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(31)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(40)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(49)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(58)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(4)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(13)),
                                     0))))))))))))))))))
                                ' J0015 takes offset 5 of the block.
                                S = S & "," & If(DIV1 = 19, Val(WK1保険者マスタ(5)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(14)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(23)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(32)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(41)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(50)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(59)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(5)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(14)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(5)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(14)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(23)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(32)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(41)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(50)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(59)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(5)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(14)),
                                     0))))))))))))))))))
                                ' J0016 is fixed at 0, as in the UPDATE.
                                S = S & "," & "0"
                                ' J0017 takes offset 6 scaled down by 100000, matching the UPDATE.
                                S = S & "," & If(DIV1 = 19, Val(WK1保険者マスタ(6)) / 100000,
                                      If(DIV1 = 20, Val(WK1保険者マスタ(15)) / 100000,
                                      If(DIV1 = 21, Val(WK1保険者マスタ(24)) / 100000,
                                      If(DIV1 = 22, Val(WK1保険者マスタ(33)) / 100000,
                                      If(DIV1 = 23, Val(WK1保険者マスタ(42)) / 100000,
                                      If(DIV1 = 24, Val(WK1保険者マスタ(51)) / 100000,
                                      If(DIV1 = 25, Val(WK1保険者マスタ(60)) / 100000,
                                      If(DIV1 = 26, Val(WK1保険者マスタ06(6)) / 100000,
                                      If(DIV1 = 27, Val(WK1保険者マスタ06(15)) / 100000,
                                      If(DIV1 = 28, Val(WK1保険者マスタ07(6)) / 100000,
                                      If(DIV1 = 29, Val(WK1保険者マスタ07(15)) / 100000,
                                      If(DIV1 = 30, Val(WK1保険者マスタ07(24)) / 100000,
                                      If(DIV1 = 31, Val(WK1保険者マスタ07(33)) / 100000,
                                      If(DIV1 = 32, Val(WK1保険者マスタ07(42)) / 100000,
                                      If(DIV1 = 33, Val(WK1保険者マスタ07(51)) / 100000,
                                      If(DIV1 = 34, Val(WK1保険者マスタ07(60)) / 100000,
                                      If(DIV1 = 35, Val(WK1保険者マスタ08(6)) / 100000,
                                      If(DIV1 = 36, Val(WK1保険者マスタ08(15)) / 100000,
                                      0))))))))))))))))))
                                ' J0018 takes offset 7 of the block.
                                S = S & "," & If(DIV1 = 19, Val(WK1保険者マスタ(7)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(16)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(25)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(34)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(43)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(52)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(61)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(7)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(16)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(7)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(16)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(25)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(34)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(43)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(52)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(61)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(7)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(16)),
                                     0))))))))))))))))))
                                ' J0019 takes offset 8 of the block.
                                S = S & "," & If(DIV1 = 19, Val(WK1保険者マスタ(8)),
                                     If(DIV1 = 20, Val(WK1保険者マスタ(17)),
                                     If(DIV1 = 21, Val(WK1保険者マスタ(26)),
                                     If(DIV1 = 22, Val(WK1保険者マスタ(35)),
                                     If(DIV1 = 23, Val(WK1保険者マスタ(44)),
                                     If(DIV1 = 24, Val(WK1保険者マスタ(53)),
                                     If(DIV1 = 25, Val(WK1保険者マスタ(62)),
                                     If(DIV1 = 26, Val(WK1保険者マスタ06(8)),
                                     If(DIV1 = 27, Val(WK1保険者マスタ06(17)),
                                     If(DIV1 = 28, Val(WK1保険者マスタ07(8)),
                                     If(DIV1 = 29, Val(WK1保険者マスタ07(17)),
                                     If(DIV1 = 30, Val(WK1保険者マスタ07(26)),
                                     If(DIV1 = 31, Val(WK1保険者マスタ07(35)),
                                     If(DIV1 = 32, Val(WK1保険者マスタ07(44)),
                                     If(DIV1 = 33, Val(WK1保険者マスタ07(53)),
                                     If(DIV1 = 34, Val(WK1保険者マスタ07(62)),
                                     If(DIV1 = 35, Val(WK1保険者マスタ08(8)),
                                     If(DIV1 = 36, Val(WK1保険者マスタ08(17)),
                                     0))))))))))))))))))
                                ' SEL is 0, followed by CDATE as today's date.
                                S = S & "," & "0"
                                S = S & ", '" & System.DateTime.Today & "'"
                                S = S & ")"

                                件数 = dbj.ExecuteSql5(S)

                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' The caught exception is kept as the inner exception and its message gains the method
            ' name. Rows written earlier in the pass are not undone by this handler.
            Throw New Exception("DJIY07026F12 " & ex.Message, ex)
        End Try
        ' Reached only after both loops finish, whether or not any grid row matched.
        DJIY07026F12 = True
    End Function

End Class
