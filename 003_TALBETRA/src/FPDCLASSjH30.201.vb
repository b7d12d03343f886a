' Copies the Y07043F rows of the two-dimensional work array JISYFDW2 into table JISY08F41C, one
' record for each year, prefecture code, HCD and division code from 19 to 36. Rows of record type
' 05 are kept only when their year falls in the requested range and ワーク有 accepts their HCD against
' 保険者マスタ. For each kept row, the matching REC 06, 07 and 08 rows are fetched with ワーク参照1. The
' nine-field block that belongs to the current division is then picked from the combined data.
' That block is written as an upsert: an UPDATE keyed on CHKKEY runs first, and an INSERT runs
' only when the UPDATE reports no affected rows. SqlStr doubles single quotes in the text values
' spliced into the SQL.
Option Strict Off
Option Explicit On


Partial Public Class FPDCLASSjH30

    '''--------------------------------------------------------------------------------
    ''' <summary>
    '''     Y07043F:後期高齢者療養給付費（現物給付分）（事業別一覧表Ａ）
    ''' </summary>
    ''' <param name="g開始年度">IN:開始年度</param>
    ''' <param name="g終了年度">IN:終了年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">IN:都道府県番号</param>
    ''' <returns>TRUE:等々終了 FALSE:中断</returns>
    Public Function DJIY07043F12(g開始年度 As String, g終了年度 As String,
                                 gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False is the result only for the early exit below. Every other path either reaches the
        ' final True assignment or throws.
        DJIY07043F12 = False

        ' Any exception raised inside this block, including index errors from short lookup arrays
        ' and parse failures, is caught at the end and rethrown with the method name prefixed.
        Try

            ' When the work array was never filled, the method returns False without touching the
            ' database. This is the only path that returns False.
            If JISYFDW2 Is Nothing Then Return False

            Dim IX1 As Integer
            Dim IXDIV As Integer

            ' One SQL text buffer is declared once and reused for every UPDATE and INSERT built
            ' below, so each statement must start by clearing it.
            Dim WORK2 As String = ""

            ' The outer loop walks the 18 division codes 19 to 36, and the inner loop scans the
            ' rows for each code. As a result, every qualifying row is processed 18 times, once
            ' per division, and the REC 06 to 08 lookups are repeated on each pass.
            For IXDIV = 19 To 36
                ' The second dimension of JISYFDW2 indexes rows and the first indexes columns.
                ' Column 0 holds the year, 1 the prefecture code, 2 the HCD, 3 the record type, 7
                ' the form code, and 8 onward the data fields, which are read up to column 87.
                For IX1 = 0 To JISYFDW2.GetLength(1) - 1
                    ' The scan stops at the first row whose year column is Nothing or empty. Rows
                    ' after such a gap are never examined for this division.
                    If JISYFDW2(0, IX1) Is Nothing OrElse JISYFDW2(0, IX1) = "" Then Exit For
                    ' Turns the stored two-digit style year into an eight-character yyyyMMdd
                    ' string on the first of January. A stored value n gives the four-digit year
                    ' 2000+n, padded by "0000", followed by "0101". The result is eight characters
                    ' only while 2000+n stays within four digits.
                    Dim work_Year As String = (Val(JISYFDW2(0, IX1)) + 2000).ToString("0000") & "0101"
                    ' Reshapes the yyyyMMdd text into yyyy/MM/dd and parses it. Because strNENDO
                    ' is a String and Option Strict is Off, the parsed Date is converted back to
                    ' text in the current culture's date format. The range test that follows
                    ' compares that text with the caller's start and end years as strings, so it
                    ' is a lexical comparison, not a numeric one.
                    Dim strNENDO As String = Date.Parse(work_Year.Substring(0, 4) & "/" & work_Year.Substring(4, 2) & "/" & work_Year.Substring(6, 2))

                    '様式・レコード・年度範囲が一致すれば、Ｙ－コード委託集出力管理ＴＢＬへUPDATE
                    If JISYFDW2(7, IX1) = "Y07043F" And JISYFDW2(3, IX1) = "05" _
                        And _
                       strNENDO >= g開始年度 And strNENDO <= g終了年度 Then

                        ' The caller's prefecture code is used as given, without trimming or
                        ' padding, inside CHKKEY. The TCD column itself receives Val of the same
                        ' code.
                        Dim strTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The loop counter is converted implicitly to text "19" to "36". Every
                        ' later branch converts it back with CDbl to choose which block of fields
                        ' to use.
                        Dim strDIV As String = IXDIV
                        ' Builds the upsert key from five parts in order: the four-digit year, six
                        ' zeros, the raw prefecture code, the HCD padded to three digits, and the
                        ' division padded to two. For example, year YYYY, prefecture "13", HCD "7"
                        ' and division 19 give "YYYY0000001300719". Since the prefecture code is
                        ' not padded, the key length follows the caller's string.
                        Dim strCHKKEY As String = Date.Parse(strNENDO).ToString("yyyy") & "000000" & strTCD & Val(JISYFDW2(2, IX1)).ToString("000") & Integer.Parse(strDIV).ToString("00")

                        '保険者マスタを参照
                        If ワーク有(JISYFDW2(2, IX1), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Collects data columns 8 through 87 of the current REC 05 row, so
                            ' index k here is column k+8. Divisions 19 to 25 read seven
                            ' consecutive nine-field blocks starting at indexes 0, 9, 18, 27, 36,
                            ' 45 and 54, which covers indexes 0 to 62.
                            Dim arResult() As String = {JISYFDW2(8, IX1), JISYFDW2(9, IX1), JISYFDW2(10, IX1), JISYFDW2(11, IX1), JISYFDW2(12, IX1),
                                                        JISYFDW2(13, IX1), JISYFDW2(14, IX1), JISYFDW2(15, IX1), JISYFDW2(16, IX1), JISYFDW2(17, IX1),
                                                        JISYFDW2(18, IX1), JISYFDW2(19, IX1), JISYFDW2(20, IX1), JISYFDW2(21, IX1), JISYFDW2(22, IX1),
                                                        JISYFDW2(23, IX1), JISYFDW2(24, IX1), JISYFDW2(25, IX1), JISYFDW2(26, IX1), JISYFDW2(27, IX1),
                                                        JISYFDW2(28, IX1), JISYFDW2(29, IX1), JISYFDW2(30, IX1), JISYFDW2(31, IX1), JISYFDW2(32, IX1),
                                                        JISYFDW2(33, IX1), JISYFDW2(34, IX1), JISYFDW2(35, IX1), JISYFDW2(36, IX1), JISYFDW2(37, IX1),
                                                        JISYFDW2(38, IX1), JISYFDW2(39, IX1), JISYFDW2(40, IX1), JISYFDW2(41, IX1), JISYFDW2(42, IX1),
                                                        JISYFDW2(43, IX1), JISYFDW2(44, IX1), JISYFDW2(45, IX1), JISYFDW2(46, IX1), JISYFDW2(47, IX1),
                                                        JISYFDW2(48, IX1), JISYFDW2(49, IX1), JISYFDW2(50, IX1), JISYFDW2(51, IX1), JISYFDW2(52, IX1),
                                                        JISYFDW2(53, IX1), JISYFDW2(54, IX1), JISYFDW2(55, IX1), JISYFDW2(56, IX1), JISYFDW2(57, IX1),
                                                        JISYFDW2(58, IX1), JISYFDW2(59, IX1), JISYFDW2(60, IX1), JISYFDW2(61, IX1), JISYFDW2(62, IX1),
                                                        JISYFDW2(63, IX1), JISYFDW2(64, IX1), JISYFDW2(65, IX1), JISYFDW2(66, IX1), JISYFDW2(67, IX1),
                                                        JISYFDW2(68, IX1), JISYFDW2(69, IX1), JISYFDW2(70, IX1), JISYFDW2(71, IX1), JISYFDW2(72, IX1),
                                                        JISYFDW2(73, IX1), JISYFDW2(74, IX1), JISYFDW2(75, IX1), JISYFDW2(76, IX1), JISYFDW2(77, IX1),
                                                        JISYFDW2(78, IX1), JISYFDW2(79, IX1), JISYFDW2(80, IX1), JISYFDW2(81, IX1), JISYFDW2(82, IX1),
                                                        JISYFDW2(83, IX1), JISYFDW2(84, IX1), JISYFDW2(85, IX1), JISYFDW2(86, IX1), JISYFDW2(87, IX1)}

                            ' Fetches the DATA fields of the REC 06 row sharing this row's year,
                            ' prefecture and HCD, passing the next row index as the last argument.
                            ' Divisions 26 and 27 read its blocks at offsets 0 and 9, so up to
                            ' index 17 is used.
                            Dim ARRY_1 As String() = ワーク参照1("JISYFDW2", "DATA[]", _
                                                                            "様式=Y07043F AND " &
                                                                            "REC=06 AND " &
                                                                            "NENDO=" & JISYFDW2(0, IX1) & " AND " &
                                                                            "TCD=" & JISYFDW2(1, IX1) & " AND " &
                                                                            "HCD=" & JISYFDW2(2, IX1), IX1 + 1)

                            ' Same lookup for REC 07. Divisions 28 to 34 read its seven nine-field
                            ' blocks at offsets 0 to 54, so up to index 62 is used.
                            Dim ARRY_2 As String() = ワーク参照1("JISYFDW2", "DATA[]", _
                                                                            "様式=Y07043F AND " &
                                                                            "REC=07 AND " &
                                                                            "NENDO=" & JISYFDW2(0, IX1) & " AND " &
                                                                            "TCD=" & JISYFDW2(1, IX1) & " AND " &
                                                                            "HCD=" & JISYFDW2(2, IX1), IX1 + 1)

                            ' Same lookup for REC 08. Divisions 35 and 36 read its blocks at
                            ' offsets 0 and 9.
                            Dim ARRY_3 As String() = ワーク参照1("JISYFDW2", "DATA[]", _
                                                                            "様式=Y07043F AND " &
                                                                            "REC=08 AND " &
                                                                            "NENDO=" & JISYFDW2(0, IX1) & " AND " &
                                                                            "TCD=" & JISYFDW2(1, IX1) & " AND " &
                                                                            "HCD=" & JISYFDW2(2, IX1), IX1 + 1)

                            ' Picks the untrimmed first field of the current division's block. It
                            ' is kept separately so it can be sliced into J0002 to J0004 and used
                            ' as the code for the J0010 name lookup. The final " " fallback is
                            ' never reached, because the loop yields only 19 to 36 and each of
                            ' those values has its own branch.
                            Dim WORK_J0002 As String =
                            If(CDbl(strDIV) = 19, arResult(0),
                            If(CDbl(strDIV) = 20, arResult(9),
                            If(CDbl(strDIV) = 21, arResult(18),
                            If(CDbl(strDIV) = 22, arResult(27),
                            If(CDbl(strDIV) = 23, arResult(36),
                            If(CDbl(strDIV) = 24, arResult(45),
                            If(CDbl(strDIV) = 25, arResult(54),
                            If(CDbl(strDIV) = 26, ARRY_1(0),
                            If(CDbl(strDIV) = 27, ARRY_1(9),
                            If(CDbl(strDIV) = 28, ARRY_2(0),
                            If(CDbl(strDIV) = 29, ARRY_2(9),
                            If(CDbl(strDIV) = 30, ARRY_2(18),
                            If(CDbl(strDIV) = 31, ARRY_2(27),
                            If(CDbl(strDIV) = 32, ARRY_2(36),
                            If(CDbl(strDIV) = 33, ARRY_2(45),
                            If(CDbl(strDIV) = 34, ARRY_2(54),
                            If(CDbl(strDIV) = 35, ARRY_3(0),
                            If(CDbl(strDIV) = 36, ARRY_3(9),
                            " "))))))))))))))))))

                            ' Clears the reused buffer so the UPDATE does not carry text left over
                            ' from the previous row or division.
                            WORK2 = ""

                            WORK2 = WORK2 & "UPDATE JISY08F41C"
                            WORK2 = WORK2 & "   SET "
                            ' The year is written as the culture-formatted date text derived from
                            ' the year column, the same text used in the range test.
                            WORK2 = WORK2 & "NENDO = '" & strNENDO & "'"
                            ' This report has no month, so TUKI is always set to null.
                            WORK2 = WORK2 & ",TUKI = null"
                            ' Val strips leading zeros and writes the prefecture as an unquoted
                            ' number; "01" becomes 1.
                            WORK2 = WORK2 & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD goes through Val and a three-digit format, so "7" and "007" both
                            ' end up as 007.
                            WORK2 = WORK2 & ",HCD = " & Val(JISYFDW2(2, IX1)).ToString("000")
                            ' The division code is written unquoted as its two-digit value.
                            WORK2 = WORK2 & ",DIV = " & strDIV
                            ' The key is written into the row as well as used in the WHERE clause,
                            ' so a later run can find this same row again.
                            WORK2 = WORK2 & ",CHKKEY = '" & SqlStr(strCHKKEY) & "'"
                            ' J0001 is the first field of the division's block, trimmed. The
                            ' mapping is: division 19+k for k 0 to 6 reads arResult(9k); 26 and 27
                            ' read ARRY_1(0) and ARRY_1(9); 28+k reads ARRY_2(9k); 35 and 36 read
                            ' ARRY_3(0) and ARRY_3(9). For example, division 30 reads ARRY_2(18).
                            WORK2 = WORK2 & ",J0001 = '" & SqlStr(If(CDbl(strDIV) = 19, arResult(0),
                                                             If(CDbl(strDIV) = 20, arResult(9),
                                                             If(CDbl(strDIV) = 21, arResult(18),
                                                             If(CDbl(strDIV) = 22, arResult(27),
                                                             If(CDbl(strDIV) = 23, arResult(36),
                                                             If(CDbl(strDIV) = 24, arResult(45),
                                                             If(CDbl(strDIV) = 25, arResult(54),
                                                             If(CDbl(strDIV) = 26, ARRY_1(0),
                                                             If(CDbl(strDIV) = 27, ARRY_1(9),
                                                             If(CDbl(strDIV) = 28, ARRY_2(0),
                                                             If(CDbl(strDIV) = 29, ARRY_2(9),
                                                             If(CDbl(strDIV) = 30, ARRY_2(18),
                                                             If(CDbl(strDIV) = 31, ARRY_2(27),
                                                             If(CDbl(strDIV) = 32, ARRY_2(36),
                                                             If(CDbl(strDIV) = 33, ARRY_2(45),
                                                             If(CDbl(strDIV) = 34, ARRY_2(54),
                                                             If(CDbl(strDIV) = 35, ARRY_3(0),
                                                             If(CDbl(strDIV) = 36, ARRY_3(9),
                                                             " ")))))))))))))))))).Trim()) & "'"
                            ' J0002, J0003 and J0004 are characters 1-2, 3-4 and 5-6 of the
                            ' untrimmed code, each trimmed. For example, "123456" gives "12", "34"
                            ' and "56". A four-character code gives an empty J0004 because Mid
                            ' past the end returns "". A leading space shifts every slice by one
                            ' place.
                            WORK2 = WORK2 & ",J0002 = '" & SqlStr(If(WORK_J0002.Trim() <> "", Mid(WORK_J0002, 1, 2).Trim(), "")) & "'"
                            ' Second two-character slice of the same code; empty when the code is
                            ' blank or shorter than three characters.
                            WORK2 = WORK2 & ",J0003 = '" & SqlStr(If(WORK_J0002.Trim() <> "", Mid(WORK_J0002, 3, 2).Trim(), "")) & "'"
                            ' Third two-character slice of the same code; empty when the code is
                            ' blank or shorter than five characters.
                            WORK2 = WORK2 & ",J0004 = '" & SqlStr(If(WORK_J0002.Trim() <> "", Mid(WORK_J0002, 5, 2).Trim(), "")) & "'"
                            ' The year string built earlier is always eight characters and never
                            ' blank. So in practice the code alone decides whether a name is
                            ' looked up.
                            If work_Year.Trim() <> "" And WORK_J0002.Trim() <> "" Then
                                ' J0010 is the 中名称 column of 附表事業名 for this year text, 区分 2 and
                                ' the trimmed code. SqlStr turns a Nothing result into an empty
                                ' string before it is quoted.
                                WORK2 = WORK2 & ",J0010 = '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlStr(WORK_J0002.Trim()) & "'")) & "'"
                            Else
                                ' A blank code stores an empty name instead of performing a
                                ' lookup.
                                WORK2 = WORK2 & ",J0010 = ''"
                            End If
                            ' J0011 takes the second field of the block, at base offset +1, as a
                            ' number. Val reads only the leading numeric part, so "" gives 0 and
                            ' "12abc" gives 12. For example, division 20 reads arResult(10).
                            WORK2 = WORK2 & ",J0011 = " & If(CDbl(strDIV) = 19, Val(arResult(1)),
                                                             If(CDbl(strDIV) = 20, Val(arResult(10)),
                                                             If(CDbl(strDIV) = 21, Val(arResult(19)),
                                                             If(CDbl(strDIV) = 22, Val(arResult(28)),
                                                             If(CDbl(strDIV) = 23, Val(arResult(37)),
                                                             If(CDbl(strDIV) = 24, Val(arResult(46)),
                                                             If(CDbl(strDIV) = 25, Val(arResult(55)),
                                                             If(CDbl(strDIV) = 26, Val(ARRY_1(1)),
                                                             If(CDbl(strDIV) = 27, Val(ARRY_1(10)),
                                                             If(CDbl(strDIV) = 28, Val(ARRY_2(1)),
                                                             If(CDbl(strDIV) = 29, Val(ARRY_2(10)),
                                                             If(CDbl(strDIV) = 30, Val(ARRY_2(19)),
                                                             If(CDbl(strDIV) = 31, Val(ARRY_2(28)),
                                                             If(CDbl(strDIV) = 32, Val(ARRY_2(37)),
                                                             If(CDbl(strDIV) = 33, Val(ARRY_2(46)),
                                                             If(CDbl(strDIV) = 34, Val(ARRY_2(55)),
                                                             If(CDbl(strDIV) = 35, Val(ARRY_3(1)),
                                                             If(CDbl(strDIV) = 36, Val(ARRY_3(10)),
                                                             0))))))))))))))))))
                            ' J0012 is block offset +2; for example, division 28 reads ARRY_2(2).
                            WORK2 = WORK2 & ",J0012 = " & If(CDbl(strDIV) = 19, Val(arResult(2)),
                                                             If(CDbl(strDIV) = 20, Val(arResult(11)),
                                                             If(CDbl(strDIV) = 21, Val(arResult(20)),
                                                             If(CDbl(strDIV) = 22, Val(arResult(29)),
                                                             If(CDbl(strDIV) = 23, Val(arResult(38)),
                                                             If(CDbl(strDIV) = 24, Val(arResult(47)),
                                                             If(CDbl(strDIV) = 25, Val(arResult(56)),
                                                             If(CDbl(strDIV) = 26, Val(ARRY_1(2)),
                                                             If(CDbl(strDIV) = 27, Val(ARRY_1(11)),
                                                             If(CDbl(strDIV) = 28, Val(ARRY_2(2)),
                                                             If(CDbl(strDIV) = 29, Val(ARRY_2(11)),
                                                             If(CDbl(strDIV) = 30, Val(ARRY_2(20)),
                                                             If(CDbl(strDIV) = 31, Val(ARRY_2(29)),
                                                             If(CDbl(strDIV) = 32, Val(ARRY_2(38)),
                                                             If(CDbl(strDIV) = 33, Val(ARRY_2(47)),
                                                             If(CDbl(strDIV) = 34, Val(ARRY_2(56)),
                                                             If(CDbl(strDIV) = 35, Val(ARRY_3(2)),
                                                             If(CDbl(strDIV) = 36, Val(ARRY_3(11)),
                                                             0))))))))))))))))))
                            ' J0013 is block offset +3; for example, division 25 reads
                            ' arResult(57).
                            WORK2 = WORK2 & ",J0013 = " & If(CDbl(strDIV) = 19, Val(arResult(3)),
                                                             If(CDbl(strDIV) = 20, Val(arResult(12)),
                                                             If(CDbl(strDIV) = 21, Val(arResult(21)),
                                                             If(CDbl(strDIV) = 22, Val(arResult(30)),
                                                             If(CDbl(strDIV) = 23, Val(arResult(39)),
                                                             If(CDbl(strDIV) = 24, Val(arResult(48)),
                                                             If(CDbl(strDIV) = 25, Val(arResult(57)),
                                                             If(CDbl(strDIV) = 26, Val(ARRY_1(3)),
                                                             If(CDbl(strDIV) = 27, Val(ARRY_1(12)),
                                                             If(CDbl(strDIV) = 28, Val(ARRY_2(3)),
                                                             If(CDbl(strDIV) = 29, Val(ARRY_2(12)),
                                                             If(CDbl(strDIV) = 30, Val(ARRY_2(21)),
                                                             If(CDbl(strDIV) = 31, Val(ARRY_2(30)),
                                                             If(CDbl(strDIV) = 32, Val(ARRY_2(39)),
                                                             If(CDbl(strDIV) = 33, Val(ARRY_2(48)),
                                                             If(CDbl(strDIV) = 34, Val(ARRY_2(57)),
                                                             If(CDbl(strDIV) = 35, Val(ARRY_3(3)),
                                                             If(CDbl(strDIV) = 36, Val(ARRY_3(12)),
                                                             0))))))))))))))))))
                            ' J0014 is block offset +4; for example, division 36 reads ARRY_3(13).
                            WORK2 = WORK2 & ",J0014 = " & If(CDbl(strDIV) = 19, Val(arResult(4)),
                                                             If(CDbl(strDIV) = 20, Val(arResult(13)),
                                                             If(CDbl(strDIV) = 21, Val(arResult(22)),
                                                             If(CDbl(strDIV) = 22, Val(arResult(31)),
                                                             If(CDbl(strDIV) = 23, Val(arResult(40)),
                                                             If(CDbl(strDIV) = 24, Val(arResult(49)),
                                                             If(CDbl(strDIV) = 25, Val(arResult(58)),
                                                             If(CDbl(strDIV) = 26, Val(ARRY_1(4)),
                                                             If(CDbl(strDIV) = 27, Val(ARRY_1(13)),
                                                             If(CDbl(strDIV) = 28, Val(ARRY_2(4)),
                                                             If(CDbl(strDIV) = 29, Val(ARRY_2(13)),
                                                             If(CDbl(strDIV) = 30, Val(ARRY_2(22)),
                                                             If(CDbl(strDIV) = 31, Val(ARRY_2(31)),
                                                             If(CDbl(strDIV) = 32, Val(ARRY_2(40)),
                                                             If(CDbl(strDIV) = 33, Val(ARRY_2(49)),
                                                             If(CDbl(strDIV) = 34, Val(ARRY_2(58)),
                                                             If(CDbl(strDIV) = 35, Val(ARRY_3(4)),
                                                             If(CDbl(strDIV) = 36, Val(ARRY_3(13)),
                                                             0))))))))))))))))))
                            ' J0015 is block offset +5; for example, division 33 reads ARRY_2(50).
                            WORK2 = WORK2 & ",J0015 = " & If(CDbl(strDIV) = 19, Val(arResult(5)),
                                                             If(CDbl(strDIV) = 20, Val(arResult(14)),
                                                             If(CDbl(strDIV) = 21, Val(arResult(23)),
                                                             If(CDbl(strDIV) = 22, Val(arResult(32)),
                                                             If(CDbl(strDIV) = 23, Val(arResult(41)),
                                                             If(CDbl(strDIV) = 24, Val(arResult(50)),
                                                             If(CDbl(strDIV) = 25, Val(arResult(59)),
                                                             If(CDbl(strDIV) = 26, Val(ARRY_1(5)),
                                                             If(CDbl(strDIV) = 27, Val(ARRY_1(14)),
                                                             If(CDbl(strDIV) = 28, Val(ARRY_2(5)),
                                                             If(CDbl(strDIV) = 29, Val(ARRY_2(14)),
                                                             If(CDbl(strDIV) = 30, Val(ARRY_2(23)),
                                                             If(CDbl(strDIV) = 31, Val(ARRY_2(32)),
                                                             If(CDbl(strDIV) = 32, Val(ARRY_2(41)),
                                                             If(CDbl(strDIV) = 33, Val(ARRY_2(50)),
                                                             If(CDbl(strDIV) = 34, Val(ARRY_2(59)),
                                                             If(CDbl(strDIV) = 35, Val(ARRY_3(5)),
                                                             If(CDbl(strDIV) = 36, Val(ARRY_3(14)),
                                                             0))))))))))))))))))
                            ' J0016 has no source field in the block and is always stored as zero.
                            WORK2 = WORK2 & ",J0016 = 0"
                            ' J0017 is block offset +6 divided by 100000, so a stored "250000"
                            ' becomes 2.5. For example, division 22 reads arResult(33). The
                            ' resulting Double is concatenated into the SQL text as it is
                            ' formatted by default.
                            WORK2 = WORK2 & ",J0017 = " & If(CDbl(strDIV) = 19, Val(arResult(6)) / 100000,
                                                             If(CDbl(strDIV) = 20, Val(arResult(15)) / 100000,
                                                             If(CDbl(strDIV) = 21, Val(arResult(24)) / 100000,
                                                             If(CDbl(strDIV) = 22, Val(arResult(33)) / 100000,
                                                             If(CDbl(strDIV) = 23, Val(arResult(42)) / 100000,
                                                             If(CDbl(strDIV) = 24, Val(arResult(51)) / 100000,
                                                             If(CDbl(strDIV) = 25, Val(arResult(60)) / 100000,
                                                             If(CDbl(strDIV) = 26, Val(ARRY_1(6)) / 100000,
                                                             If(CDbl(strDIV) = 27, Val(ARRY_1(15)) / 100000,
                                                             If(CDbl(strDIV) = 28, Val(ARRY_2(6)) / 100000,
                                                             If(CDbl(strDIV) = 29, Val(ARRY_2(15)) / 100000,
                                                             If(CDbl(strDIV) = 30, Val(ARRY_2(24)) / 100000,
                                                             If(CDbl(strDIV) = 31, Val(ARRY_2(33)) / 100000,
                                                             If(CDbl(strDIV) = 32, Val(ARRY_2(42)) / 100000,
                                                             If(CDbl(strDIV) = 33, Val(ARRY_2(51)) / 100000,
                                                             If(CDbl(strDIV) = 34, Val(ARRY_2(60)) / 100000,
                                                             If(CDbl(strDIV) = 35, Val(ARRY_3(6)) / 100000,
                                                             If(CDbl(strDIV) = 36, Val(ARRY_3(15)) / 100000,
                                                             0))))))))))))))))))
                            ' J0018 is block offset +7; for example, division 27 reads ARRY_1(16).
                            WORK2 = WORK2 & ",J0018 = " & If(CDbl(strDIV) = 19, Val(arResult(7)),
                                                             If(CDbl(strDIV) = 20, Val(arResult(16)),
                                                             If(CDbl(strDIV) = 21, Val(arResult(25)),
                                                             If(CDbl(strDIV) = 22, Val(arResult(34)),
                                                             If(CDbl(strDIV) = 23, Val(arResult(43)),
                                                             If(CDbl(strDIV) = 24, Val(arResult(52)),
                                                             If(CDbl(strDIV) = 25, Val(arResult(61)),
                                                             If(CDbl(strDIV) = 26, Val(ARRY_1(7)),
                                                             If(CDbl(strDIV) = 27, Val(ARRY_1(16)),
                                                             If(CDbl(strDIV) = 28, Val(ARRY_2(7)),
                                                             If(CDbl(strDIV) = 29, Val(ARRY_2(16)),
                                                             If(CDbl(strDIV) = 30, Val(ARRY_2(25)),
                                                             If(CDbl(strDIV) = 31, Val(ARRY_2(34)),
                                                             If(CDbl(strDIV) = 32, Val(ARRY_2(43)),
                                                             If(CDbl(strDIV) = 33, Val(ARRY_2(52)),
                                                             If(CDbl(strDIV) = 34, Val(ARRY_2(61)),
                                                             If(CDbl(strDIV) = 35, Val(ARRY_3(7)),
                                                             If(CDbl(strDIV) = 36, Val(ARRY_3(16)),
                                                             0))))))))))))))))))
                            ' J0019 is block offset +8, the last field of the block; the next
                            ' division's block starts at base +9. For example, division 34 reads
                            ' ARRY_2(62), the highest index read from any array.
                            WORK2 = WORK2 & ",J0019 = " & If(CDbl(strDIV) = 19, Val(arResult(8)),
                                                             If(CDbl(strDIV) = 20, Val(arResult(17)),
                                                             If(CDbl(strDIV) = 21, Val(arResult(26)),
                                                             If(CDbl(strDIV) = 22, Val(arResult(35)),
                                                             If(CDbl(strDIV) = 23, Val(arResult(44)),
                                                             If(CDbl(strDIV) = 24, Val(arResult(53)),
                                                             If(CDbl(strDIV) = 25, Val(arResult(62)),
                                                             If(CDbl(strDIV) = 26, Val(ARRY_1(8)),
                                                             If(CDbl(strDIV) = 27, Val(ARRY_1(17)),
                                                             If(CDbl(strDIV) = 28, Val(ARRY_2(8)),
                                                             If(CDbl(strDIV) = 29, Val(ARRY_2(17)),
                                                             If(CDbl(strDIV) = 30, Val(ARRY_2(26)),
                                                             If(CDbl(strDIV) = 31, Val(ARRY_2(35)),
                                                             If(CDbl(strDIV) = 32, Val(ARRY_2(44)),
                                                             If(CDbl(strDIV) = 33, Val(ARRY_2(53)),
                                                             If(CDbl(strDIV) = 34, Val(ARRY_2(62)),
                                                             If(CDbl(strDIV) = 35, Val(ARRY_3(8)),
                                                             If(CDbl(strDIV) = 36, Val(ARRY_3(17)),
                                                             0))))))))))))))))))
                            ' SEL is reset to 0 on every written row.
                            WORK2 = WORK2 & ",SEL = 0"
                            ' CDATE is today's date, converted to text in the current culture's
                            ' format and quoted.
                            WORK2 = WORK2 & ",CDATE = '" & Date.Today & "'"
                            WORK2 = WORK2 & " WHERE "
                            ' Row identity rests on CHKKEY alone. Two source rows with the same
                            ' year, prefecture, HCD and division therefore write to the same
                            ' record, and the later one wins.
                            WORK2 = WORK2 & "CHKKEY = '" & strCHKKEY & "'"

                            ' The returned count decides between update and insert. Any value of
                            ' zero or below falls through to the INSERT.
                            Dim UP_CNT As Integer = dbj.ExecuteSql5(WORK2)

                            '追加 Insert
                            If UP_CNT <= 0 Then

                                ' Clears the buffer again so the INSERT text does not start with
                                ' the UPDATE just executed.
                                WORK2 = ""

                                ' The 22 columns listed here must stay in step, one for one, with
                                ' the 22 values appended below. Adding or moving a column means
                                ' changing both lists in the same position.
                                WORK2 = WORK2 & "Insert Into JISY08F41C"
                                WORK2 = WORK2 & "  ("
                                WORK2 = WORK2 & "NENDO"
                                WORK2 = WORK2 & ",TUKI"
                                WORK2 = WORK2 & ",TCD"
                                WORK2 = WORK2 & ",HCD"
                                WORK2 = WORK2 & ",DIV"
                                WORK2 = WORK2 & ",CHKKEY"
                                WORK2 = WORK2 & ",J0001"
                                WORK2 = WORK2 & ",J0002"
                                WORK2 = WORK2 & ",J0003"
                                WORK2 = WORK2 & ",J0004"
                                WORK2 = WORK2 & ",J0010"
                                WORK2 = WORK2 & ",J0011"
                                WORK2 = WORK2 & ",J0012"
                                WORK2 = WORK2 & ",J0013"
                                WORK2 = WORK2 & ",J0014"
                                WORK2 = WORK2 & ",J0015"
                                WORK2 = WORK2 & ",J0016"
                                WORK2 = WORK2 & ",J0017"
                                WORK2 = WORK2 & ",J0018"
                                WORK2 = WORK2 & ",J0019"
                                WORK2 = WORK2 & ",SEL"
                                WORK2 = WORK2 & ",CDATE"
                                WORK2 = WORK2 & ") Values  ("
                                ' The values repeat the SET clause of the UPDATE in column order:
                                ' the year text, null month, numeric prefecture, padded HCD,
                                ' division and key.
                                WORK2 = WORK2 & " '" & strNENDO & "'"
                                WORK2 = WORK2 & ", " & "null"
                                WORK2 = WORK2 & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                WORK2 = WORK2 & "," & Val(JISYFDW2(2, IX1)).ToString("000")
                                WORK2 = WORK2 & "," & strDIV
                                WORK2 = WORK2 & ",'" & SqlStr(strCHKKEY) & "'"
                                ' J0001 value, chosen and trimmed with the same division-to-offset
                                ' mapping as the UPDATE.
                                WORK2 = WORK2 & ", '" & SqlStr(If(CDbl(strDIV) = 19, arResult(0),
                                                           If(CDbl(strDIV) = 20, arResult(9),
                                                           If(CDbl(strDIV) = 21, arResult(18),
                                                           If(CDbl(strDIV) = 22, arResult(27),
                                                           If(CDbl(strDIV) = 23, arResult(36),
                                                           If(CDbl(strDIV) = 24, arResult(45),
                                                           If(CDbl(strDIV) = 25, arResult(54),
                                                           If(CDbl(strDIV) = 26, ARRY_1(0),
                                                           If(CDbl(strDIV) = 27, ARRY_1(9),
                                                           If(CDbl(strDIV) = 28, ARRY_2(0),
                                                           If(CDbl(strDIV) = 29, ARRY_2(9),
                                                           If(CDbl(strDIV) = 30, ARRY_2(18),
                                                           If(CDbl(strDIV) = 31, ARRY_2(27),
                                                           If(CDbl(strDIV) = 32, ARRY_2(36),
                                                           If(CDbl(strDIV) = 33, ARRY_2(45),
                                                           If(CDbl(strDIV) = 34, ARRY_2(54),
                                                           If(CDbl(strDIV) = 35, ARRY_3(0),
                                                           If(CDbl(strDIV) = 36, ARRY_3(9),
                                                           " ")))))))))))))))))).Trim()) & "'"
                                ' J0002 to J0004 values, sliced from the code exactly as in the
                                ' UPDATE.
                                WORK2 = WORK2 & ",'" & SqlStr(If(WORK_J0002.Trim() <> "", Mid(WORK_J0002, 1, 2).Trim(), "")) & "'"
                                WORK2 = WORK2 & ",'" & SqlStr(If(WORK_J0002.Trim() <> "", Mid(WORK_J0002, 3, 2).Trim(), "")) & "'"
                                WORK2 = WORK2 & ",'" & SqlStr(If(WORK_J0002.Trim() <> "", Mid(WORK_J0002, 5, 2).Trim(), "")) & "'"
                                ' The name lookup and the blank-code fallback mirror the UPDATE,
                                ' so both paths store the same J0010.
                                If work_Year.Trim() <> "" And WORK_J0002.Trim() <> "" Then
                                    WORK2 = WORK2 & ", '" & SqlStr(Refer("附表事業名", "中名称", "NENDO='" & strNENDO & "' AND 区分=2 AND CD='" & SqlStr(WORK_J0002.Trim()) & "'")) & "'"
                                Else
                                    WORK2 = WORK2 & ",''"
                                End If
                                ' J0011 value, block offset +1, matching the UPDATE.
                                WORK2 = WORK2 & "," & If(CDbl(strDIV) = 19, Val(arResult(1)),
                                                         If(CDbl(strDIV) = 20, Val(arResult(10)),
                                                         If(CDbl(strDIV) = 21, Val(arResult(19)),
                                                         If(CDbl(strDIV) = 22, Val(arResult(28)),
                                                         If(CDbl(strDIV) = 23, Val(arResult(37)),
                                                         If(CDbl(strDIV) = 24, Val(arResult(46)),
                                                         If(CDbl(strDIV) = 25, Val(arResult(55)),
                                                         If(CDbl(strDIV) = 26, Val(ARRY_1(1)),
                                                         If(CDbl(strDIV) = 27, Val(ARRY_1(10)),
                                                         If(CDbl(strDIV) = 28, Val(ARRY_2(1)),
                                                         If(CDbl(strDIV) = 29, Val(ARRY_2(10)),
                                                         If(CDbl(strDIV) = 30, Val(ARRY_2(19)),
                                                         If(CDbl(strDIV) = 31, Val(ARRY_2(28)),
                                                         If(CDbl(strDIV) = 32, Val(ARRY_2(37)),
                                                         If(CDbl(strDIV) = 33, Val(ARRY_2(46)),
                                                         If(CDbl(strDIV) = 34, Val(ARRY_2(55)),
                                                         If(CDbl(strDIV) = 35, Val(ARRY_3(1)),
                                                         If(CDbl(strDIV) = 36, Val(ARRY_3(10)),
                                                         0))))))))))))))))))
                                ' J0012 value, block offset +2.
                                WORK2 = WORK2 & "," & If(CDbl(strDIV) = 19, Val(arResult(2)),
                                                         If(CDbl(strDIV) = 20, Val(arResult(11)),
                                                         If(CDbl(strDIV) = 21, Val(arResult(20)),
                                                         If(CDbl(strDIV) = 22, Val(arResult(29)),
                                                         If(CDbl(strDIV) = 23, Val(arResult(38)),
                                                         If(CDbl(strDIV) = 24, Val(arResult(47)),
                                                         If(CDbl(strDIV) = 25, Val(arResult(56)),
                                                         If(CDbl(strDIV) = 26, Val(ARRY_1(2)),
                                                         If(CDbl(strDIV) = 27, Val(ARRY_1(11)),
                                                         If(CDbl(strDIV) = 28, Val(ARRY_2(2)),
                                                         If(CDbl(strDIV) = 29, Val(ARRY_2(11)),
                                                         If(CDbl(strDIV) = 30, Val(ARRY_2(20)),
                                                         If(CDbl(strDIV) = 31, Val(ARRY_2(29)),
                                                         If(CDbl(strDIV) = 32, Val(ARRY_2(38)),
                                                         If(CDbl(strDIV) = 33, Val(ARRY_2(47)),
                                                         If(CDbl(strDIV) = 34, Val(ARRY_2(56)),
                                                         If(CDbl(strDIV) = 35, Val(ARRY_3(2)),
                                                         If(CDbl(strDIV) = 36, Val(ARRY_3(11)),
                                                         0))))))))))))))))))
                                ' J0013 value, block offset +3.
                                WORK2 = WORK2 & "," & If(CDbl(strDIV) = 19, Val(arResult(3)),
                                                         If(CDbl(strDIV) = 20, Val(arResult(12)),
                                                         If(CDbl(strDIV) = 21, Val(arResult(21)),
                                                         If(CDbl(strDIV) = 22, Val(arResult(30)),
                                                         If(CDbl(strDIV) = 23, Val(arResult(39)),
                                                         If(CDbl(strDIV) = 24, Val(arResult(48)),
                                                         If(CDbl(strDIV) = 25, Val(arResult(57)),
                                                         If(CDbl(strDIV) = 26, Val(ARRY_1(3)),
                                                         If(CDbl(strDIV) = 27, Val(ARRY_1(12)),
                                                         If(CDbl(strDIV) = 28, Val(ARRY_2(3)),
                                                         If(CDbl(strDIV) = 29, Val(ARRY_2(12)),
                                                         If(CDbl(strDIV) = 30, Val(ARRY_2(21)),
                                                         If(CDbl(strDIV) = 31, Val(ARRY_2(30)),
                                                         If(CDbl(strDIV) = 32, Val(ARRY_2(39)),
                                                         If(CDbl(strDIV) = 33, Val(ARRY_2(48)),
                                                         If(CDbl(strDIV) = 34, Val(ARRY_2(57)),
                                                         If(CDbl(strDIV) = 35, Val(ARRY_3(3)),
                                                         If(CDbl(strDIV) = 36, Val(ARRY_3(12)),
                                                         0))))))))))))))))))
                                ' J0014 value, block offset +4.
                                WORK2 = WORK2 & "," & If(CDbl(strDIV) = 19, Val(arResult(4)),
                                                         If(CDbl(strDIV) = 20, Val(arResult(13)),
                                                         If(CDbl(strDIV) = 21, Val(arResult(22)),
                                                         If(CDbl(strDIV) = 22, Val(arResult(31)),
                                                         If(CDbl(strDIV) = 23, Val(arResult(40)),
                                                         If(CDbl(strDIV) = 24, Val(arResult(49)),
                                                         If(CDbl(strDIV) = 25, Val(arResult(58)),
                                                         If(CDbl(strDIV) = 26, Val(ARRY_1(4)),
                                                         If(CDbl(strDIV) = 27, Val(ARRY_1(13)),
                                                         If(CDbl(strDIV) = 28, Val(ARRY_2(4)),
                                                         If(CDbl(strDIV) = 29, Val(ARRY_2(13)),
                                                         If(CDbl(strDIV) = 30, Val(ARRY_2(22)),
                                                         If(CDbl(strDIV) = 31, Val(ARRY_2(31)),
                                                         If(CDbl(strDIV) = 32, Val(ARRY_2(40)),
                                                         If(CDbl(strDIV) = 33, Val(ARRY_2(49)),
                                                         If(CDbl(strDIV) = 34, Val(ARRY_2(58)),
                                                         If(CDbl(strDIV) = 35, Val(ARRY_3(4)),
                                                         If(CDbl(strDIV) = 36, Val(ARRY_3(13)),
                                                         0))))))))))))))))))
                                ' J0015 value, block offset +5.
                                WORK2 = WORK2 & "," & If(CDbl(strDIV) = 19, Val(arResult(5)),
                                                         If(CDbl(strDIV) = 20, Val(arResult(14)),
                                                         If(CDbl(strDIV) = 21, Val(arResult(23)),
                                                         If(CDbl(strDIV) = 22, Val(arResult(32)),
                                                         If(CDbl(strDIV) = 23, Val(arResult(41)),
                                                         If(CDbl(strDIV) = 24, Val(arResult(50)),
                                                         If(CDbl(strDIV) = 25, Val(arResult(59)),
                                                         If(CDbl(strDIV) = 26, Val(ARRY_1(5)),
                                                         If(CDbl(strDIV) = 27, Val(ARRY_1(14)),
                                                         If(CDbl(strDIV) = 28, Val(ARRY_2(5)),
                                                         If(CDbl(strDIV) = 29, Val(ARRY_2(14)),
                                                         If(CDbl(strDIV) = 30, Val(ARRY_2(23)),
                                                         If(CDbl(strDIV) = 31, Val(ARRY_2(32)),
                                                         If(CDbl(strDIV) = 32, Val(ARRY_2(41)),
                                                         If(CDbl(strDIV) = 33, Val(ARRY_2(50)),
                                                         If(CDbl(strDIV) = 34, Val(ARRY_2(59)),
                                                         If(CDbl(strDIV) = 35, Val(ARRY_3(5)),
                                                         If(CDbl(strDIV) = 36, Val(ARRY_3(14)),
                                                         0))))))))))))))))))
                                ' J0016 is zero, matching the UPDATE.
                                WORK2 = WORK2 & ",0"
                                ' J0017 value, block offset +6 divided by 100000, matching the
                                ' UPDATE.
                                WORK2 = WORK2 & "," & If(CDbl(strDIV) = 19, Val(arResult(6)) / 100000,
                                                         If(CDbl(strDIV) = 20, Val(arResult(15)) / 100000,
                                                         If(CDbl(strDIV) = 21, Val(arResult(24)) / 100000,
                                                         If(CDbl(strDIV) = 22, Val(arResult(33)) / 100000,
                                                         If(CDbl(strDIV) = 23, Val(arResult(42)) / 100000,
                                                         If(CDbl(strDIV) = 24, Val(arResult(51)) / 100000,
                                                         If(CDbl(strDIV) = 25, Val(arResult(60)) / 100000,
                                                         If(CDbl(strDIV) = 26, Val(ARRY_1(6)) / 100000,
                                                         If(CDbl(strDIV) = 27, Val(ARRY_1(15)) / 100000,
                                                         If(CDbl(strDIV) = 28, Val(ARRY_2(6)) / 100000,
                                                         If(CDbl(strDIV) = 29, Val(ARRY_2(15)) / 100000,
                                                         If(CDbl(strDIV) = 30, Val(ARRY_2(24)) / 100000,
                                                         If(CDbl(strDIV) = 31, Val(ARRY_2(33)) / 100000,
                                                         If(CDbl(strDIV) = 32, Val(ARRY_2(42)) / 100000,
                                                         If(CDbl(strDIV) = 33, Val(ARRY_2(51)) / 100000,
                                                         If(CDbl(strDIV) = 34, Val(ARRY_2(60)) / 100000,
                                                         If(CDbl(strDIV) = 35, Val(ARRY_3(6)) / 100000,
                                                         If(CDbl(strDIV) = 36, Val(ARRY_3(15)) / 100000,
                                                         0))))))))))))))))))
                                ' J0018 value, block offset +7.
                                WORK2 = WORK2 & "," & If(CDbl(strDIV) = 19, Val(arResult(7)),
                                                         If(CDbl(strDIV) = 20, Val(arResult(16)),
                                                         If(CDbl(strDIV) = 21, Val(arResult(25)),
                                                         If(CDbl(strDIV) = 22, Val(arResult(34)),
                                                         If(CDbl(strDIV) = 23, Val(arResult(43)),
                                                         If(CDbl(strDIV) = 24, Val(arResult(52)),
                                                         If(CDbl(strDIV) = 25, Val(arResult(61)),
                                                         If(CDbl(strDIV) = 26, Val(ARRY_1(7)),
                                                         If(CDbl(strDIV) = 27, Val(ARRY_1(16)),
                                                         If(CDbl(strDIV) = 28, Val(ARRY_2(7)),
                                                         If(CDbl(strDIV) = 29, Val(ARRY_2(16)),
                                                         If(CDbl(strDIV) = 30, Val(ARRY_2(25)),
                                                         If(CDbl(strDIV) = 31, Val(ARRY_2(34)),
                                                         If(CDbl(strDIV) = 32, Val(ARRY_2(43)),
                                                         If(CDbl(strDIV) = 33, Val(ARRY_2(52)),
                                                         If(CDbl(strDIV) = 34, Val(ARRY_2(61)),
                                                         If(CDbl(strDIV) = 35, Val(ARRY_3(7)),
                                                         If(CDbl(strDIV) = 36, Val(ARRY_3(16)),
                                                         0))))))))))))))))))
                                ' J0019 value, block offset +8.
                                WORK2 = WORK2 & "," & If(CDbl(strDIV) = 19, Val(arResult(8)),
                                                         If(CDbl(strDIV) = 20, Val(arResult(17)),
                                                         If(CDbl(strDIV) = 21, Val(arResult(26)),
                                                         If(CDbl(strDIV) = 22, Val(arResult(35)),
                                                         If(CDbl(strDIV) = 23, Val(arResult(44)),
                                                         If(CDbl(strDIV) = 24, Val(arResult(53)),
                                                         If(CDbl(strDIV) = 25, Val(arResult(62)),
                                                         If(CDbl(strDIV) = 26, Val(ARRY_1(8)),
                                                         If(CDbl(strDIV) = 27, Val(ARRY_1(17)),
                                                         If(CDbl(strDIV) = 28, Val(ARRY_2(8)),
                                                         If(CDbl(strDIV) = 29, Val(ARRY_2(17)),
                                                         If(CDbl(strDIV) = 30, Val(ARRY_2(26)),
                                                         If(CDbl(strDIV) = 31, Val(ARRY_2(35)),
                                                         If(CDbl(strDIV) = 32, Val(ARRY_2(44)),
                                                         If(CDbl(strDIV) = 33, Val(ARRY_2(53)),
                                                         If(CDbl(strDIV) = 34, Val(ARRY_2(62)),
                                                         If(CDbl(strDIV) = 35, Val(ARRY_3(8)),
                                                         If(CDbl(strDIV) = 36, Val(ARRY_3(17)),
                                                         0))))))))))))))))))
                                ' SEL is zero, matching the UPDATE.
                                WORK2 = WORK2 & ",0"
                                ' CDATE is today's date as culture-formatted text, the same as in
                                ' the UPDATE.
                                WORK2 = WORK2 & ", '" & Date.Today & "'"
                                WORK2 = WORK2 & ")"

                                ' Runs the INSERT. Processing then moves on to the next row or
                                ' division.
                                UP_CNT = dbj.ExecuteSql5(WORK2)

                            End If


                        End If

                    End If
                Next

            Next

        Catch ex As Exception
            ' Rethrows with the method name prefixed and the original exception kept as the inner
            ' exception. The caller therefore sees a failure as an exception, never as False.
            ' Statements that dbj already executed before the failure are not undone here.
            Throw New Exception("DJIY07043F12 " & ex.Message, ex)
        End Try

        ' Reached only after every division and row has been processed without an exception.
        DJIY07043F12 = True

        Exit Function

    End Function

    ''' <summary>
    ''' Prepares a value for embedding between single quotes in the SQL text built above.
    ''' </summary>
    Private Shared Function SqlStr(ByVal value As String) As String
        ' Nothing becomes an empty string, so a missing lookup result or field is stored as ''.
        If value Is Nothing Then Return ""
        ' Each single quote is doubled, so "O'K" becomes "O''K" and stays inside its quoted
        ' literal.
        Return value.Replace("'", "''")
    End Function


End Class
