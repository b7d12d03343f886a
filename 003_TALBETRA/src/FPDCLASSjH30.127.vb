' Copies form Y07021F records from the two-dimensional work array JISYFDW2 into table JISY08F221,
' writing one row for each pair of a qualifying record column and a DIV value from 16 to 30.
' DJIY07021F12 keeps only the columns whose row 7 is "Y07021F", whose row 3 is "04" and whose
' derived year falls inside the given range. For each DIV it takes a ten-field group from one of
' three places: the column's own rows 8 to 87, or one of two arrays fetched through ワーク参照1. Each
' row is first sent as an UPDATE keyed on CHKKEY, and it is sent as an INSERT of the same values
' when the update's result is zero or less. EscapeSqlText prepares every text value that is placed
' between single quotes in both statements.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False without touching the database when JISYFDW2 is Nothing. Otherwise it returns
    ''' True once every column has been scanned for every DIV, even if no record qualified. Any
    ''' exception is rethrown with the method name in front, so True means the loops finished
    ''' without error. The year text is compared with g開始年度 and g終了年度 as strings. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    ''' goes into CHKKEY as it stands and into the SQL unquoted as TCD.
    ''' </summary>
    Function DJIY07021F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result starts as False, so the early exit below reports that nothing was done.
        DJIY07021F12 = False

        Try

            ' JISYFDW2 is indexed as (field row, record column), and every value copied below
            ' comes from it.
            If JISYFDW2 Is Nothing Then
                DJIY07021F12 = False
                Exit Function
            End If


            ' str holds the SQL text. It is cleared and rebuilt before the UPDATE and again before
            ' the INSERT.
            Dim str As String = ""
            Dim i As Integer
            Dim j As Integer
            ' CALCNEN is the year as eight-digit yyyyMMdd text, always set to the first of
            ' January.
            Dim CALCNEN As String
            Dim TCD As String
            Dim DIV As String
            ' CHKKEY identifies one target row for each combination of year, TCD, row-2 value and
            ' DIV.
            Dim CHKKEY As String
            ' 計算可能年度 is a String, so the Date parsed into it is kept as its text form in the
            ' current culture. That text is what gets compared with the range and written to
            ' NENDO.
            Dim 計算可能年度 As String
            ' JISY08FD0 receives rows 8 to 87 of the current column, which is 80 fields. JISY08FD1
            ' and JISY07FD2 receive the arrays fetched for REC=05 and REC=06. Each block of ten
            ' consecutive fields feeds one DIV.
            Dim JISY08FD0 As String() = Nothing
            Dim JISY08FD1 As String() = Nothing
            Dim JISY07FD2 As String() = Nothing
            ' J0001 keeps the chosen code untrimmed. It drives the J0002 to J0004 split and the
            ' J0010 name lookup. J0002 to J0004 are declared but never assigned.
            Dim J0001 As String
            Dim J0002 As String
            Dim J0003 As String
            Dim J0004 As String

            ' The outer loop runs over the fifteen DIV values and the inner loop over the record
            ' columns. As a result, each qualifying column is filtered, fetched and written
            ' fifteen times, once per DIV.
            For i = 16 To 30

                ' GetLength(1) gives the number of record columns. The first dimension must reach
                ' row 87, or building JISY08FD0 throws and the whole call fails through the Catch.
                For j = 0 To JISYFDW2.GetLength(1) - 1

                    ' A column whose row 0 is missing or empty ends the scan for the current DIV
                    ' only, because Exit For leaves just the inner loop. Columns after such a gap
                    ' are never processed for any DIV.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then
                        Exit For
                    End If

                    ' Row 0 is read as a number of years after 2000. For example, "24" gives 2024
                    ' and CALCNEN "20240101". Val turns non-numeric text into 0, which gives
                    ' "20000101". The string is then reshaped to "2024/01/01" and parsed into a
                    ' Date.
                    CALCNEN = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") + "0101"
                    計算可能年度 = Date.Parse(CALCNEN.Substring(0, 4) + "/" + CALCNEN.Substring(4, 2) + "/" + CALCNEN.Substring(6, 2))

                    ' A record is copied only when row 7 is "Y07021F", row 3 is "04" and the year
                    ' text lies between the two bounds inclusive. The comparison is ordinal on
                    ' strings, so the bounds must be in the same date text form as 計算可能年度 for the
                    ' range to order as dates.
                    If JISYFDW2(7, j) = "Y07021F" And JISYFDW2(3, j) = "04" And
                        計算可能年度 >= g開始年度 And
                        計算可能年度 <= g終了年度 Then

                        ' DIV holds i as text. Comparisons such as DIV = 16 convert it back to a
                        ' number, and Integer.Parse(DIV) formats it as two digits in CHKKEY.
                        TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        DIV = i
                        ' CHKKEY joins the four-digit year, six zeros, TCD, the raw row 2 value
                        ' and DIV as two digits. With year 2024, TCD "13", row 2 "001" and DIV 16,
                        ' it becomes "20240000001300116". Row 2 is used as it stands, so "1" and
                        ' "001" give different keys even though both are written as HCD 001.
                        CHKKEY = Date.Parse(計算可能年度).ToString("yyyy") + "000000" +
                                  TCD +
                                  JISYFDW2(2, j) +
                                  Integer.Parse(DIV).ToString("00")

                        ' The column is written for this DIV only when ワーク有 returns True for its
                        ' row 2 value with these arguments. Otherwise it is skipped and the scan
                        ' moves to the next column.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Element k of JISY08FD0 is row k + 8 of the column. The DIV 16 group
                            ' is therefore rows 8 to 17, and the DIV 22 group is rows 68 to 77.
                            ' Elements 70 to 79 (rows 78 to 87) are copied but not read below.
                            JISY08FD0 = New String() {JISYFDW2(8, j),
                                                      JISYFDW2(9, j),
                                                      JISYFDW2(10, j),
                                                      JISYFDW2(11, j),
                                                      JISYFDW2(12, j),
                                                      JISYFDW2(13, j),
                                                      JISYFDW2(14, j),
                                                      JISYFDW2(15, j),
                                                      JISYFDW2(16, j),
                                                      JISYFDW2(17, j),
                                                      JISYFDW2(18, j),
                                                      JISYFDW2(19, j),
                                                      JISYFDW2(20, j),
                                                      JISYFDW2(21, j),
                                                      JISYFDW2(22, j),
                                                      JISYFDW2(23, j),
                                                      JISYFDW2(24, j),
                                                      JISYFDW2(25, j),
                                                      JISYFDW2(26, j),
                                                      JISYFDW2(27, j),
                                                      JISYFDW2(28, j),
                                                      JISYFDW2(29, j),
                                                      JISYFDW2(30, j),
                                                      JISYFDW2(31, j),
                                                      JISYFDW2(32, j),
                                                      JISYFDW2(33, j),
                                                      JISYFDW2(34, j),
                                                      JISYFDW2(35, j),
                                                      JISYFDW2(36, j),
                                                      JISYFDW2(37, j),
                                                      JISYFDW2(38, j),
                                                      JISYFDW2(39, j),
                                                      JISYFDW2(40, j),
                                                      JISYFDW2(41, j),
                                                      JISYFDW2(42, j),
                                                      JISYFDW2(43, j),
                                                      JISYFDW2(44, j),
                                                      JISYFDW2(45, j),
                                                      JISYFDW2(46, j),
                                                      JISYFDW2(47, j),
                                                      JISYFDW2(48, j),
                                                      JISYFDW2(49, j),
                                                      JISYFDW2(50, j),
                                                      JISYFDW2(51, j),
                                                      JISYFDW2(52, j),
                                                      JISYFDW2(53, j),
                                                      JISYFDW2(54, j),
                                                      JISYFDW2(55, j),
                                                      JISYFDW2(56, j),
                                                      JISYFDW2(57, j),
                                                      JISYFDW2(58, j),
                                                      JISYFDW2(59, j),
                                                      JISYFDW2(60, j),
                                                      JISYFDW2(61, j),
                                                      JISYFDW2(62, j),
                                                      JISYFDW2(63, j),
                                                      JISYFDW2(64, j),
                                                      JISYFDW2(65, j),
                                                      JISYFDW2(66, j),
                                                      JISYFDW2(67, j),
                                                      JISYFDW2(68, j),
                                                      JISYFDW2(69, j),
                                                      JISYFDW2(70, j),
                                                      JISYFDW2(71, j),
                                                      JISYFDW2(72, j),
                                                      JISYFDW2(73, j),
                                                      JISYFDW2(74, j),
                                                      JISYFDW2(75, j),
                                                      JISYFDW2(76, j),
                                                      JISYFDW2(77, j),
                                                      JISYFDW2(78, j),
                                                      JISYFDW2(79, j),
                                                      JISYFDW2(80, j),
                                                      JISYFDW2(81, j),
                                                      JISYFDW2(82, j),
                                                      JISYFDW2(83, j),
                                                      JISYFDW2(84, j),
                                                      JISYFDW2(85, j),
                                                      JISYFDW2(86, j),
                                                      JISYFDW2(87, j)}

                            ' The REC=05 fetch uses the column's rows 0, 1 and 2 plus j + 1. Its
                            ' groups starting at elements 0, 10, 20 up to 60 feed DIV 23 to 29.
                            JISY08FD1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=05 AND NENDO=" + JISYFDW2(0, j) + " AND TCD=" + JISYFDW2(1, j) + " AND HCD=" + JISYFDW2(2, j), j + 1)
                            ' The REC=06 array feeds only DIV 30, through its first ten elements.
                            ' Both fetches run for every DIV, even when DIV is 16 to 22 and reads
                            ' neither array.
                            JISY07FD2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07021F AND REC=06 AND NENDO=" + JISYFDW2(0, j) + " AND TCD=" + JISYFDW2(1, j) + " AND HCD=" + JISYFDW2(2, j), j + 1)

                            ' The code is offset 0 of a ten-field group. DIV 16 to 22 read
                            ' JISY08FD0 at (DIV - 16) * 10, DIV 23 to 29 read JISY08FD1 at (DIV -
                            ' 23) * 10, and DIV 30 reads JISY07FD2(0). For DIV 25 that is
                            ' JISY08FD1(20). If evaluates only the branch it picks, so each
                            ' fetched array is dereferenced only for its own DIV values.
                            J0001 = If(DIV = 16, JISY08FD0(0),
                                    If(DIV = 17, JISY08FD0(10),
                                    If(DIV = 18, JISY08FD0(20),
                                    If(DIV = 19, JISY08FD0(30),
                                    If(DIV = 20, JISY08FD0(40),
                                    If(DIV = 21, JISY08FD0(50),
                                    If(DIV = 22, JISY08FD0(60),
                                    If(DIV = 23, JISY08FD1(0),
                                    If(DIV = 24, JISY08FD1(10),
                                    If(DIV = 25, JISY08FD1(20),
                                    If(DIV = 26, JISY08FD1(30),
                                    If(DIV = 27, JISY08FD1(40),
                                    If(DIV = 28, JISY08FD1(50),
                                    If(DIV = 29, JISY08FD1(60),
                                    If(DIV = 30, JISY07FD2(0), " ")))))))))))))))

                            str = ""
                            ' The UPDATE sets every column, the key columns included, so a
                            ' matching row is fully overwritten with the current values.
                            str = str + "UPDATE JISY08F221"
                            str = str + "   SET "
                            ' NENDO receives the culture-formatted date text, not the four-digit
                            ' year used in CHKKEY.
                            str = str + "NENDO = '" + 計算可能年度 + "'"
                            ' TUKI is always written as SQL null for this form.
                            str = str + ",TUKI = " + "null"
                            ' TCD is placed without quotes, so the parameter has to be valid
                            ' numeric SQL text.
                            str = str + ",TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is row 2 taken as a number and padded to three digits. Both "7"
                            ' and "007" give 007, and a non-numeric value gives 000.
                            str = str + ",HCD = " + Val(JISYFDW2(2, j)).ToString("000")
                            ' DIV is written from the loop counter i, which equals the DIV text
                            ' used in the key.
                            str = str + ",DIV = " & i
                            ' CHKKEY is rewritten with the same value the WHERE clause matches, so
                            ' the key never changes on update.
                            str = str + ",CHKKEY = '" + EscapeSqlText(CHKKEY) + "'"
                            ' J0001 is stored trimmed. The trailing " " branch would store an
                            ' empty string, but every i from 16 to 30 takes one of the named
                            ' branches.
                            str = str + ",J0001 = '" + EscapeSqlText(If(DIV = 16, JISY08FD0(0),
                                                          If(DIV = 17, JISY08FD0(10),
                                                          If(DIV = 18, JISY08FD0(20),
                                                          If(DIV = 19, JISY08FD0(30),
                                                          If(DIV = 20, JISY08FD0(40),
                                                          If(DIV = 21, JISY08FD0(50),
                                                          If(DIV = 22, JISY08FD0(60),
                                                          If(DIV = 23, JISY08FD1(0),
                                                          If(DIV = 24, JISY08FD1(10),
                                                          If(DIV = 25, JISY08FD1(20),
                                                          If(DIV = 26, JISY08FD1(30),
                                                          If(DIV = 27, JISY08FD1(40),
                                                          If(DIV = 28, JISY08FD1(50),
                                                          If(DIV = 29, JISY08FD1(60),
                                                          If(DIV = 30, JISY07FD2(0), " "))))))))))))))).Trim) + "'"
                            ' A non-blank code is split into three two-character parts, and each
                            ' part is trimmed. For example, "A0B1C2" gives "A0", "B1" and "C2". A
                            ' non-blank code shorter than six characters gives shorter or empty
                            ' parts. A blank code leaves all three parts
                            ' empty.
                            str = str + ",J0002 = '" + EscapeSqlText(If(J0001.Trim <> "", Mid(J0001, 1, 2).Trim, "")) + "'"
                            ' The split works on the untrimmed J0001, so leading spaces count
                            ' toward the positions. For example, " A0B1" gives "A", "0B" and "1".
                            str = str + ",J0003 = '" + EscapeSqlText(If(J0001.Trim <> "", Mid(J0001, 3, 2).Trim, "")) + "'"
                            ' J0004 takes the fifth and sixth characters. Anything after the sixth
                            ' character appears only in J0001 and not in the parts.
                            str = str + ",J0004 = '" + EscapeSqlText(If(J0001.Trim <> "", Mid(J0001, 5, 2).Trim, "")) + "'"
                            ' CALCNEN is always eight digits here, so in practice only a blank
                            ' code skips the lookup. The name is read by Refer from 附表事業名 for the
                            ' same year text, 区分=2 and the trimmed code, and the result is escaped
                            ' before it goes into the statement.
                            If CALCNEN.Trim <> "" And J0001.Trim <> "" Then
                                str = str + ",J0010 = '" + EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" + 計算可能年度 + "' AND 区分=2 AND CD='" + EscapeSqlText(J0001.Trim) + "'")) + "'"
                            Else
                                ' A blank code stores an empty name rather than calling Refer.
                                str = str + ",J0010 = ''"
                            End If
                            ' J0011 to J0016 read offsets 1 to 6 of the same group. Each is
                            ' converted with Val, so an empty or non-numeric field is written as
                            ' 0. For DIV 17, J0011 is JISY08FD0(11), which is row 19 of the
                            ' column.
                            str = str + ",J0011 = " & If(DIV = 16, Val(JISY08FD0(1)),
                                                      If(DIV = 17, Val(JISY08FD0(11)),
                                                      If(DIV = 18, Val(JISY08FD0(21)),
                                                      If(DIV = 19, Val(JISY08FD0(31)),
                                                      If(DIV = 20, Val(JISY08FD0(41)),
                                                      If(DIV = 21, Val(JISY08FD0(51)),
                                                      If(DIV = 22, Val(JISY08FD0(61)),
                                                      If(DIV = 23, Val(JISY08FD1(1)),
                                                      If(DIV = 24, Val(JISY08FD1(11)),
                                                      If(DIV = 25, Val(JISY08FD1(21)),
                                                      If(DIV = 26, Val(JISY08FD1(31)),
                                                      If(DIV = 27, Val(JISY08FD1(41)),
                                                      If(DIV = 28, Val(JISY08FD1(51)),
                                                      If(DIV = 29, Val(JISY08FD1(61)),
                                                      If(DIV = 30, Val(JISY07FD2(1)), 0)))))))))))))))
                            ' J0012 is offset 2. For DIV 24, that is JISY08FD1(12).
                            str = str + ",J0012 = " & If(DIV = 16, Val(JISY08FD0(2)),
                                                      If(DIV = 17, Val(JISY08FD0(12)),
                                                      If(DIV = 18, Val(JISY08FD0(22)),
                                                      If(DIV = 19, Val(JISY08FD0(32)),
                                                      If(DIV = 20, Val(JISY08FD0(42)),
                                                      If(DIV = 21, Val(JISY08FD0(52)),
                                                      If(DIV = 22, Val(JISY08FD0(62)),
                                                      If(DIV = 23, Val(JISY08FD1(2)),
                                                      If(DIV = 24, Val(JISY08FD1(12)),
                                                      If(DIV = 25, Val(JISY08FD1(22)),
                                                      If(DIV = 26, Val(JISY08FD1(32)),
                                                      If(DIV = 27, Val(JISY08FD1(42)),
                                                      If(DIV = 28, Val(JISY08FD1(52)),
                                                      If(DIV = 29, Val(JISY08FD1(62)),
                                                      If(DIV = 30, Val(JISY07FD2(2)), 0)))))))))))))))
                            ' J0013 is offset 3. For DIV 30, that is JISY07FD2(3).
                            str = str + ",J0013 = " & If(DIV = 16, Val(JISY08FD0(3)),
                                                      If(DIV = 17, Val(JISY08FD0(13)),
                                                      If(DIV = 18, Val(JISY08FD0(23)),
                                                      If(DIV = 19, Val(JISY08FD0(33)),
                                                      If(DIV = 20, Val(JISY08FD0(43)),
                                                      If(DIV = 21, Val(JISY08FD0(53)),
                                                      If(DIV = 22, Val(JISY08FD0(63)),
                                                      If(DIV = 23, Val(JISY08FD1(3)),
                                                      If(DIV = 24, Val(JISY08FD1(13)),
                                                      If(DIV = 25, Val(JISY08FD1(23)),
                                                      If(DIV = 26, Val(JISY08FD1(33)),
                                                      If(DIV = 27, Val(JISY08FD1(43)),
                                                      If(DIV = 28, Val(JISY08FD1(53)),
                                                      If(DIV = 29, Val(JISY08FD1(63)),
                                                      If(DIV = 30, Val(JISY07FD2(3)), 0)))))))))))))))
                            ' J0014 is offset 4 of the group selected by DIV.
                            str = str + ",J0014 = " & If(DIV = 16, Val(JISY08FD0(4)),
                                                      If(DIV = 17, Val(JISY08FD0(14)),
                                                      If(DIV = 18, Val(JISY08FD0(24)),
                                                      If(DIV = 19, Val(JISY08FD0(34)),
                                                      If(DIV = 20, Val(JISY08FD0(44)),
                                                      If(DIV = 21, Val(JISY08FD0(54)),
                                                      If(DIV = 22, Val(JISY08FD0(64)),
                                                      If(DIV = 23, Val(JISY08FD1(4)),
                                                      If(DIV = 24, Val(JISY08FD1(14)),
                                                      If(DIV = 25, Val(JISY08FD1(24)),
                                                      If(DIV = 26, Val(JISY08FD1(34)),
                                                      If(DIV = 27, Val(JISY08FD1(44)),
                                                      If(DIV = 28, Val(JISY08FD1(54)),
                                                      If(DIV = 29, Val(JISY08FD1(64)),
                                                      If(DIV = 30, Val(JISY07FD2(4)), 0)))))))))))))))
                            ' J0015 is offset 5. For DIV 16, that is JISY08FD0(5), row 13 of the
                            ' column.
                            str = str + ",J0015 = " & If(DIV = 16, Val(JISY08FD0(5)),
                                                      If(DIV = 17, Val(JISY08FD0(15)),
                                                      If(DIV = 18, Val(JISY08FD0(25)),
                                                      If(DIV = 19, Val(JISY08FD0(35)),
                                                      If(DIV = 20, Val(JISY08FD0(45)),
                                                      If(DIV = 21, Val(JISY08FD0(55)),
                                                      If(DIV = 22, Val(JISY08FD0(65)),
                                                      If(DIV = 23, Val(JISY08FD1(5)),
                                                      If(DIV = 24, Val(JISY08FD1(15)),
                                                      If(DIV = 25, Val(JISY08FD1(25)),
                                                      If(DIV = 26, Val(JISY08FD1(35)),
                                                      If(DIV = 27, Val(JISY08FD1(45)),
                                                      If(DIV = 28, Val(JISY08FD1(55)),
                                                      If(DIV = 29, Val(JISY08FD1(65)),
                                                      If(DIV = 30, Val(JISY07FD2(5)), 0)))))))))))))))
                            ' J0016 is offset 6, the last of the plain numeric fields before the
                            ' scaled one.
                            str = str + ",J0016 = " & If(DIV = 16, Val(JISY08FD0(6)),
                                                      If(DIV = 17, Val(JISY08FD0(16)),
                                                      If(DIV = 18, Val(JISY08FD0(26)),
                                                      If(DIV = 19, Val(JISY08FD0(36)),
                                                      If(DIV = 20, Val(JISY08FD0(46)),
                                                      If(DIV = 21, Val(JISY08FD0(56)),
                                                      If(DIV = 22, Val(JISY08FD0(66)),
                                                      If(DIV = 23, Val(JISY08FD1(6)),
                                                      If(DIV = 24, Val(JISY08FD1(16)),
                                                      If(DIV = 25, Val(JISY08FD1(26)),
                                                      If(DIV = 26, Val(JISY08FD1(36)),
                                                      If(DIV = 27, Val(JISY08FD1(46)),
                                                      If(DIV = 28, Val(JISY08FD1(56)),
                                                      If(DIV = 29, Val(JISY08FD1(66)),
                                                      If(DIV = 30, Val(JISY07FD2(6)), 0)))))))))))))))
                            ' J0017 is offset 7 divided by 100000, so "1234567" gives 12.34567 and
                            ' "50000" gives 0.5. The resulting Double becomes text through & in
                            ' the current culture, so its decimal separator follows that culture.
                            str = str + ",J0017 = " & If(DIV = 16, Val(JISY08FD0(7)) / 100000,
                                                      If(DIV = 17, Val(JISY08FD0(17)) / 100000,
                                                      If(DIV = 18, Val(JISY08FD0(27)) / 100000,
                                                      If(DIV = 19, Val(JISY08FD0(37)) / 100000,
                                                      If(DIV = 20, Val(JISY08FD0(47)) / 100000,
                                                      If(DIV = 21, Val(JISY08FD0(57)) / 100000,
                                                      If(DIV = 22, Val(JISY08FD0(67)) / 100000,
                                                      If(DIV = 23, Val(JISY08FD1(7)) / 100000,
                                                      If(DIV = 24, Val(JISY08FD1(17)) / 100000,
                                                      If(DIV = 25, Val(JISY08FD1(27)) / 100000,
                                                      If(DIV = 26, Val(JISY08FD1(37)) / 100000,
                                                      If(DIV = 27, Val(JISY08FD1(47)) / 100000,
                                                      If(DIV = 28, Val(JISY08FD1(57)) / 100000,
                                                      If(DIV = 29, Val(JISY08FD1(67)) / 100000,
                                                      If(DIV = 30, Val(JISY07FD2(7)) / 100000, 0)))))))))))))))
                            ' J0018 is offset 8. For DIV 22, that is JISY08FD0(68), row 76 of the
                            ' column.
                            str = str + ",J0018 = " & If(DIV = 16, Val(JISY08FD0(8)),
                                                      If(DIV = 17, Val(JISY08FD0(18)),
                                                      If(DIV = 18, Val(JISY08FD0(28)),
                                                      If(DIV = 19, Val(JISY08FD0(38)),
                                                      If(DIV = 20, Val(JISY08FD0(48)),
                                                      If(DIV = 21, Val(JISY08FD0(58)),
                                                      If(DIV = 22, Val(JISY08FD0(68)),
                                                      If(DIV = 23, Val(JISY08FD1(8)),
                                                      If(DIV = 24, Val(JISY08FD1(18)),
                                                      If(DIV = 25, Val(JISY08FD1(28)),
                                                      If(DIV = 26, Val(JISY08FD1(38)),
                                                      If(DIV = 27, Val(JISY08FD1(48)),
                                                      If(DIV = 28, Val(JISY08FD1(58)),
                                                      If(DIV = 29, Val(JISY08FD1(68)),
                                                      If(DIV = 30, Val(JISY07FD2(8)), 0)))))))))))))))
                            ' J0019 is offset 9, the last field of the ten-field group.
                            str = str + ",J0019 = " & If(DIV = 16, Val(JISY08FD0(9)),
                                                     If(DIV = 17, Val(JISY08FD0(19)),
                                                     If(DIV = 18, Val(JISY08FD0(29)),
                                                     If(DIV = 19, Val(JISY08FD0(39)),
                                                     If(DIV = 20, Val(JISY08FD0(49)),
                                                     If(DIV = 21, Val(JISY08FD0(59)),
                                                     If(DIV = 22, Val(JISY08FD0(69)),
                                                     If(DIV = 23, Val(JISY08FD1(9)),
                                                     If(DIV = 24, Val(JISY08FD1(19)),
                                                     If(DIV = 25, Val(JISY08FD1(29)),
                                                     If(DIV = 26, Val(JISY08FD1(39)),
                                                     If(DIV = 27, Val(JISY08FD1(49)),
                                                     If(DIV = 28, Val(JISY08FD1(59)),
                                                     If(DIV = 29, Val(JISY08FD1(69)),
                                                     If(DIV = 30, Val(JISY07FD2(9)), 0)))))))))))))))
                            ' SEL is reset to 0 on every write.
                            str = str + ",SEL = " + "0"
                            ' CDATE receives today's date as text in the current culture, inside
                            ' quotes.
                            str = str + ",CDATE = '" & Date.Today & "'"
                            str = str + " WHERE "
                            ' The WHERE matches on CHKKEY alone, so every row carrying this key
                            ' receives the values.
                            str = str + "CHKKEY = '" + EscapeSqlText(CHKKEY) + "'"
                            ' The update's result is converted with CInt. When it is zero or less,
                            ' the same values are sent as an INSERT. A positive result skips the
                            ' insert.
                            If CInt(dbj.ExecuteSql5(str)) <= 0 Then
                                str = ""
                                ' The column list and the value list must stay in the same order.
                                ' Each value below fills the column named at the same position.
                                str = str + "Insert Into JISY08F221"
                                str = str + "  ("
                                str = str + "NENDO"
                                str = str + ",TUKI"
                                str = str + ",TCD"
                                str = str + ",HCD"
                                str = str + ",DIV"
                                str = str + ",CHKKEY"
                                str = str + ",J0001"
                                str = str + ",J0002"
                                str = str + ",J0003"
                                str = str + ",J0004"
                                str = str + ",J0010"
                                str = str + ",J0011"
                                str = str + ",J0012"
                                str = str + ",J0013"
                                str = str + ",J0014"
                                str = str + ",J0015"
                                str = str + ",J0016"
                                str = str + ",J0017"
                                str = str + ",J0018"
                                str = str + ",J0019"
                                str = str + ",SEL"
                                str = str + ",CDATE"
                                str = str + ") Values  ("
                                ' NENDO, TUKI, TCD, HCD and DIV take the same values as in the
                                ' UPDATE, so an inserted row matches what an update would have
                                ' written.
                                str = str + " '" + 計算可能年度 + "'"
                                str = str + ", null"
                                str = str + "," + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                str = str + "," + Val(JISYFDW2(2, j)).ToString("000")
                                str = str + "," & i
                                ' The key is the same escaped CHKKEY the UPDATE searched for, so
                                ' the next run finds this row and updates it instead of inserting
                                ' again.
                                str = str + ",'" + EscapeSqlText(CHKKEY) + "'"
                                ' The code repeats the J0001 selection with Trim, exactly as the
                                ' UPDATE does.
                                str = str + ", '" + EscapeSqlText(If(DIV = 16, JISY08FD0(0),
                                                        If(DIV = 17, JISY08FD0(10),
                                                        If(DIV = 18, JISY08FD0(20),
                                                        If(DIV = 19, JISY08FD0(30),
                                                        If(DIV = 20, JISY08FD0(40),
                                                        If(DIV = 21, JISY08FD0(50),
                                                        If(DIV = 22, JISY08FD0(60),
                                                        If(DIV = 23, JISY08FD1(0),
                                                        If(DIV = 24, JISY08FD1(10),
                                                        If(DIV = 25, JISY08FD1(20),
                                                        If(DIV = 26, JISY08FD1(30),
                                                        If(DIV = 27, JISY08FD1(40),
                                                        If(DIV = 28, JISY08FD1(50),
                                                        If(DIV = 29, JISY08FD1(60),
                                                        If(DIV = 30, JISY07FD2(0), " "))))))))))))))).Trim) + "'"
                                ' The three parts use the same split of the untrimmed J0001 as the
                                ' UPDATE.
                                str = str + ",'" + EscapeSqlText(If(J0001.Trim <> "", Mid(J0001, 1, 2).Trim, "")) + "'"
                                str = str + ",'" + EscapeSqlText(If(J0001.Trim <> "", Mid(J0001, 3, 2).Trim, "")) + "'"
                                str = str + ",'" + EscapeSqlText(If(J0001.Trim <> "", Mid(J0001, 5, 2).Trim, "")) + "'"
                                ' The name lookup is the same as in the update, with the code
                                ' trimmed before it is matched.
                                If CALCNEN.Trim <> "" And J0001.Trim <> "" Then
                                    str = str + ", '" + EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" + 計算可能年度 + "' AND 区分=2 AND CD='" + EscapeSqlText(J0001.Trim) + "'")) + "'"
                                Else
                                    ' A blank code inserts an empty name, as in the update.
                                    str = str + ",''"
                                End If
                                ' J0011 to J0016 follow in order, taken from offsets 1 to 6 of the
                                ' chosen group.
                                str = str + "," & If(DIV = 16, Val(JISY08FD0(1)),
                                                        If(DIV = 17, Val(JISY08FD0(11)),
                                                        If(DIV = 18, Val(JISY08FD0(21)),
                                                        If(DIV = 19, Val(JISY08FD0(31)),
                                                        If(DIV = 20, Val(JISY08FD0(41)),
                                                        If(DIV = 21, Val(JISY08FD0(51)),
                                                        If(DIV = 22, Val(JISY08FD0(61)),
                                                        If(DIV = 23, Val(JISY08FD1(1)),
                                                        If(DIV = 24, Val(JISY08FD1(11)),
                                                        If(DIV = 25, Val(JISY08FD1(21)),
                                                        If(DIV = 26, Val(JISY08FD1(31)),
                                                        If(DIV = 27, Val(JISY08FD1(41)),
                                                        If(DIV = 28, Val(JISY08FD1(51)),
                                                        If(DIV = 29, Val(JISY08FD1(61)),
                                                        If(DIV = 30, Val(JISY07FD2(1)), 0)))))))))))))))
                                str = str + "," & If(DIV = 16, Val(JISY08FD0(2)),
                                                        If(DIV = 17, Val(JISY08FD0(12)),
                                                        If(DIV = 18, Val(JISY08FD0(22)),
                                                        If(DIV = 19, Val(JISY08FD0(32)),
                                                        If(DIV = 20, Val(JISY08FD0(42)),
                                                        If(DIV = 21, Val(JISY08FD0(52)),
                                                        If(DIV = 22, Val(JISY08FD0(62)),
                                                        If(DIV = 23, Val(JISY08FD1(2)),
                                                        If(DIV = 24, Val(JISY08FD1(12)),
                                                        If(DIV = 25, Val(JISY08FD1(22)),
                                                        If(DIV = 26, Val(JISY08FD1(32)),
                                                        If(DIV = 27, Val(JISY08FD1(42)),
                                                        If(DIV = 28, Val(JISY08FD1(52)),
                                                        If(DIV = 29, Val(JISY08FD1(62)),
                                                        If(DIV = 30, Val(JISY07FD2(2)), 0)))))))))))))))

                                str = str + "," & If(DIV = 16, Val(JISY08FD0(3)),
                                                        If(DIV = 17, Val(JISY08FD0(13)),
                                                        If(DIV = 18, Val(JISY08FD0(23)),
                                                        If(DIV = 19, Val(JISY08FD0(33)),
                                                        If(DIV = 20, Val(JISY08FD0(43)),
                                                        If(DIV = 21, Val(JISY08FD0(53)),
                                                        If(DIV = 22, Val(JISY08FD0(63)),
                                                        If(DIV = 23, Val(JISY08FD1(3)),
                                                        If(DIV = 24, Val(JISY08FD1(13)),
                                                        If(DIV = 25, Val(JISY08FD1(23)),
                                                        If(DIV = 26, Val(JISY08FD1(33)),
                                                        If(DIV = 27, Val(JISY08FD1(43)),
                                                        If(DIV = 28, Val(JISY08FD1(53)),
                                                        If(DIV = 29, Val(JISY08FD1(63)),
                                                        If(DIV = 30, Val(JISY07FD2(3)), 0)))))))))))))))

                                str = str + "," & If(DIV = 16, Val(JISY08FD0(4)),
                                                        If(DIV = 17, Val(JISY08FD0(14)),
                                                        If(DIV = 18, Val(JISY08FD0(24)),
                                                        If(DIV = 19, Val(JISY08FD0(34)),
                                                        If(DIV = 20, Val(JISY08FD0(44)),
                                                        If(DIV = 21, Val(JISY08FD0(54)),
                                                        If(DIV = 22, Val(JISY08FD0(64)),
                                                        If(DIV = 23, Val(JISY08FD1(4)),
                                                        If(DIV = 24, Val(JISY08FD1(14)),
                                                        If(DIV = 25, Val(JISY08FD1(24)),
                                                        If(DIV = 26, Val(JISY08FD1(34)),
                                                        If(DIV = 27, Val(JISY08FD1(44)),
                                                        If(DIV = 28, Val(JISY08FD1(54)),
                                                        If(DIV = 29, Val(JISY08FD1(64)),
                                                        If(DIV = 30, Val(JISY07FD2(4)), 0)))))))))))))))

                                str = str + "," & If(DIV = 16, Val(JISY08FD0(5)),
                                                        If(DIV = 17, Val(JISY08FD0(15)),
                                                        If(DIV = 18, Val(JISY08FD0(25)),
                                                        If(DIV = 19, Val(JISY08FD0(35)),
                                                        If(DIV = 20, Val(JISY08FD0(45)),
                                                        If(DIV = 21, Val(JISY08FD0(55)),
                                                        If(DIV = 22, Val(JISY08FD0(65)),
                                                        If(DIV = 23, Val(JISY08FD1(5)),
                                                        If(DIV = 24, Val(JISY08FD1(15)),
                                                        If(DIV = 25, Val(JISY08FD1(25)),
                                                        If(DIV = 26, Val(JISY08FD1(35)),
                                                        If(DIV = 27, Val(JISY08FD1(45)),
                                                        If(DIV = 28, Val(JISY08FD1(55)),
                                                        If(DIV = 29, Val(JISY08FD1(65)),
                                                        If(DIV = 30, Val(JISY07FD2(5)), 0)))))))))))))))

                                str = str + "," & If(DIV = 16, Val(JISY08FD0(6)),
                                                        If(DIV = 17, Val(JISY08FD0(16)),
                                                        If(DIV = 18, Val(JISY08FD0(26)),
                                                        If(DIV = 19, Val(JISY08FD0(36)),
                                                        If(DIV = 20, Val(JISY08FD0(46)),
                                                        If(DIV = 21, Val(JISY08FD0(56)),
                                                        If(DIV = 22, Val(JISY08FD0(66)),
                                                        If(DIV = 23, Val(JISY08FD1(6)),
                                                        If(DIV = 24, Val(JISY08FD1(16)),
                                                        If(DIV = 25, Val(JISY08FD1(26)),
                                                        If(DIV = 26, Val(JISY08FD1(36)),
                                                        If(DIV = 27, Val(JISY08FD1(46)),
                                                        If(DIV = 28, Val(JISY08FD1(56)),
                                                        If(DIV = 29, Val(JISY08FD1(66)),
                                                        If(DIV = 30, Val(JISY07FD2(6)), 0)))))))))))))))

                                ' J0017 is again divided by 100000, so inserted and updated rows
                                ' hold the same scale.
                                str = str + "," & If(DIV = 16, Val(JISY08FD0(7)) / 100000,
                                                        If(DIV = 17, Val(JISY08FD0(17)) / 100000,
                                                        If(DIV = 18, Val(JISY08FD0(27)) / 100000,
                                                        If(DIV = 19, Val(JISY08FD0(37)) / 100000,
                                                        If(DIV = 20, Val(JISY08FD0(47)) / 100000,
                                                        If(DIV = 21, Val(JISY08FD0(57)) / 100000,
                                                        If(DIV = 22, Val(JISY08FD0(67)) / 100000,
                                                        If(DIV = 23, Val(JISY08FD1(7)) / 100000,
                                                        If(DIV = 24, Val(JISY08FD1(17)) / 100000,
                                                        If(DIV = 25, Val(JISY08FD1(27)) / 100000,
                                                        If(DIV = 26, Val(JISY08FD1(37)) / 100000,
                                                        If(DIV = 27, Val(JISY08FD1(47)) / 100000,
                                                        If(DIV = 28, Val(JISY08FD1(57)) / 100000,
                                                        If(DIV = 29, Val(JISY08FD1(67)) / 100000,
                                                        If(DIV = 30, Val(JISY07FD2(7)) / 100000, 0)))))))))))))))

                                str = str + "," & If(DIV = 16, Val(JISY08FD0(8)),
                                                        If(DIV = 17, Val(JISY08FD0(18)),
                                                        If(DIV = 18, Val(JISY08FD0(28)),
                                                        If(DIV = 19, Val(JISY08FD0(38)),
                                                        If(DIV = 20, Val(JISY08FD0(48)),
                                                        If(DIV = 21, Val(JISY08FD0(58)),
                                                        If(DIV = 22, Val(JISY08FD0(68)),
                                                        If(DIV = 23, Val(JISY08FD1(8)),
                                                        If(DIV = 24, Val(JISY08FD1(18)),
                                                        If(DIV = 25, Val(JISY08FD1(28)),
                                                        If(DIV = 26, Val(JISY08FD1(38)),
                                                        If(DIV = 27, Val(JISY08FD1(48)),
                                                        If(DIV = 28, Val(JISY08FD1(58)),
                                                        If(DIV = 29, Val(JISY08FD1(68)),
                                                        If(DIV = 30, Val(JISY07FD2(8)), 0)))))))))))))))

                                ' J0019 comes last among the data values and matches the last name
                                ' in the column list.
                                str = str + "," & If(DIV = 16, Val(JISY08FD0(9)),
                                                        If(DIV = 17, Val(JISY08FD0(19)),
                                                        If(DIV = 18, Val(JISY08FD0(29)),
                                                        If(DIV = 19, Val(JISY08FD0(39)),
                                                        If(DIV = 20, Val(JISY08FD0(49)),
                                                        If(DIV = 21, Val(JISY08FD0(59)),
                                                        If(DIV = 22, Val(JISY08FD0(69)),
                                                        If(DIV = 23, Val(JISY08FD1(9)),
                                                        If(DIV = 24, Val(JISY08FD1(19)),
                                                        If(DIV = 25, Val(JISY08FD1(29)),
                                                        If(DIV = 26, Val(JISY08FD1(39)),
                                                        If(DIV = 27, Val(JISY08FD1(49)),
                                                        If(DIV = 28, Val(JISY08FD1(59)),
                                                        If(DIV = 29, Val(JISY08FD1(69)),
                                                        If(DIV = 30, Val(JISY07FD2(9)), 0)))))))))))))))
                                ' SEL starts at 0 on insert, the same as on update.
                                str = str + "," + "0"
                                ' CDATE uses today's date text, as in the UPDATE.
                                str = str + ", '" & Date.Today & "'"
                                str = str + ")"

                                If CInt(dbj.ExecuteSql5(str)) <= 0 Then
                                End If


                            End If

                        End If

                    End If
                Next
            Next

        Catch ex As Exception
            ' Any error ends the whole run at that point. Examples are an index past the array
            ' bounds, a null fetched array for DIV 23 to 30, or a failed statement. The caller
            ' sees the method name ahead of the original message, and the original exception is
            ' kept as the inner exception.
            Throw New Exception("DJIY07021F12 " + ex.Message, ex)
        End Try
        ' 終了処理
        DJIY07021F12 = True
Exit_exit:
    End Function

    ''' <summary>
    ''' Prepares text for use inside a single-quoted SQL literal. Nothing becomes an empty string
    ''' and each single quote is doubled, so "O'Neil" becomes "O''Neil". The caller adds the
    ''' surrounding quotes itself.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        ' Doubling is the only change made; all other characters pass through unchanged.
        Return value.Replace("'", "''")
    End Function

End Class
