' Copies per-事業 figures from the in-memory table JISYFDW2 into the database table JISY08KF721,
' writing one row for each qualifying record and each 事業 number from 1 to 18. DJIY070221F11 scans
' the records of JISYFDW2 once for each 事業. It keeps records whose 様式, field 3 and year match its
' parameters and whose field 2 passes ワーク有. For each kept record it takes a block of ten fields
' for that 事業, either from the record itself or from follow-on records returned by ワーク参照1. Each
' row is written as an UPDATE keyed by KBN and CHKKEY, and an INSERT with the same values follows
' when ExecuteSql5 returns zero or less. JISYFDW2, dbj, ワーク有, ワーク参照1 and Refer are shared members
' of FPDCLASSjH30, and JISYFDW2 has to be filled before this method runs.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    '〔JIY07022〕
    Public Function DJIY070221F11(ByVal g開始年度 As String,
                                  ByVal g終了年度 As String,
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                  ByVal g様式 As String,
                                  ByVal g区分 As String) As Boolean

        ' Holds one SQL statement at a time: an UPDATE, then possibly an INSERT. It is rebuilt
        ' from an empty string before each statement, so no text carries over between records or
        ' 事業 numbers.
        Dim sql As String
        ' Counter of the outer loop, from 1 to 18. The same value is written as DIV, picks the
        ' ten-field block, and forms the last two digits of CHKKEY.
        Dim 事業 As Integer

        ' The function name doubles as the return variable. False stays in it only if the method
        ' leaves before reaching the final assignment to True.
        DJIY070221F11 = False
        ' Every failure inside the loops, including lookup and SQL errors, goes to the Catch
        ' below. The Catch rethrows rather than returning False.
        Try
            ' When JISYFDW2 has not been filled, nothing is read or written. This is the only path
            ' that returns False.
            If JISYFDW2 Is Nothing Then
                ' Repeats the default already set above, so callers see False without any database
                ' call having been made.
                DJIY070221F11 = False
                Exit Function
            End If
            ' Cleared before the loops start. Each qualifying row clears it again before building
            ' its UPDATE.
            sql = ""
            ' Because 事業 is the outer loop, the whole record list is scanned 18 times. A record
            ' that qualifies yields up to 18 rows, which differ in DIV, in the chosen field block
            ' and in the last two CHKKEY digits.
            For 事業 = 1 To 18
                ' Dimension 1 of JISYFDW2 indexes records and dimension 0 indexes fields within a
                ' record. The upper bound is taken from the array itself.
                For k = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first record whose field 0 is Nothing or empty marks the end of the
                    ' data. Records after it are never read, even if filled.
                    If JISYFDW2(0, k) Is Nothing OrElse JISYFDW2(0, k) = "" Then
                        ' Leaves only the k loop, so the next 事業 starts scanning again from record
                        ' 0.
                        Exit For
                    End If

                    ' A new 80-slot array (indexes 0 to 79) is created for each record, so values
                    ' from an earlier record cannot leak into this one.
                    Dim J(79) As String

                    ' J(i) receives field i + 8 of record k, covering fields 8 to 87. For 事業 n
                    ' from 1 to 7, the block used starts at J(10 * (n - 1)): J(0) for 事業 1 and
                    ' J(60) for 事業 7. Offset 0 of a block is the name and offsets 1 to 9 are
                    ' numeric values.
                    J(0) = JISYFDW2(8, k)
                    J(1) = JISYFDW2(9, k)
                    J(2) = JISYFDW2(10, k)
                    J(3) = JISYFDW2(11, k)
                    J(4) = JISYFDW2(12, k)
                    J(5) = JISYFDW2(13, k)
                    J(6) = JISYFDW2(14, k)
                    J(7) = JISYFDW2(15, k)
                    J(8) = JISYFDW2(16, k)
                    J(9) = JISYFDW2(17, k)
                    J(10) = JISYFDW2(18, k)
                    J(11) = JISYFDW2(19, k)
                    J(12) = JISYFDW2(20, k)
                    J(13) = JISYFDW2(21, k)
                    J(14) = JISYFDW2(22, k)
                    J(15) = JISYFDW2(23, k)
                    J(16) = JISYFDW2(24, k)
                    J(17) = JISYFDW2(25, k)
                    J(18) = JISYFDW2(26, k)
                    J(19) = JISYFDW2(27, k)
                    J(20) = JISYFDW2(28, k)
                    J(21) = JISYFDW2(29, k)
                    J(22) = JISYFDW2(30, k)
                    J(23) = JISYFDW2(31, k)
                    J(24) = JISYFDW2(32, k)
                    J(25) = JISYFDW2(33, k)
                    J(26) = JISYFDW2(34, k)
                    J(27) = JISYFDW2(35, k)
                    J(28) = JISYFDW2(36, k)
                    J(29) = JISYFDW2(37, k)
                    J(30) = JISYFDW2(38, k)
                    J(31) = JISYFDW2(39, k)
                    J(32) = JISYFDW2(40, k)
                    J(33) = JISYFDW2(41, k)
                    J(34) = JISYFDW2(42, k)
                    J(35) = JISYFDW2(43, k)
                    J(36) = JISYFDW2(44, k)
                    J(37) = JISYFDW2(45, k)
                    J(38) = JISYFDW2(46, k)
                    J(39) = JISYFDW2(47, k)
                    J(40) = JISYFDW2(48, k)
                    J(41) = JISYFDW2(49, k)
                    J(42) = JISYFDW2(50, k)
                    J(43) = JISYFDW2(51, k)
                    J(44) = JISYFDW2(52, k)
                    J(45) = JISYFDW2(53, k)
                    J(46) = JISYFDW2(54, k)
                    J(47) = JISYFDW2(55, k)
                    J(48) = JISYFDW2(56, k)
                    J(49) = JISYFDW2(57, k)
                    J(50) = JISYFDW2(58, k)
                    J(51) = JISYFDW2(59, k)
                    J(52) = JISYFDW2(60, k)
                    J(53) = JISYFDW2(61, k)
                    J(54) = JISYFDW2(62, k)
                    J(55) = JISYFDW2(63, k)
                    J(56) = JISYFDW2(64, k)
                    J(57) = JISYFDW2(65, k)
                    J(58) = JISYFDW2(66, k)
                    J(59) = JISYFDW2(67, k)
                    J(60) = JISYFDW2(68, k)
                    J(61) = JISYFDW2(69, k)
                    J(62) = JISYFDW2(70, k)
                    J(63) = JISYFDW2(71, k)
                    J(64) = JISYFDW2(72, k)
                    J(65) = JISYFDW2(73, k)
                    J(66) = JISYFDW2(74, k)
                    J(67) = JISYFDW2(75, k)
                    J(68) = JISYFDW2(76, k)
                    J(69) = JISYFDW2(77, k)
                    J(70) = JISYFDW2(78, k)
                    J(71) = JISYFDW2(79, k)
                    J(72) = JISYFDW2(80, k)
                    J(73) = JISYFDW2(81, k)
                    J(74) = JISYFDW2(82, k)
                    J(75) = JISYFDW2(83, k)
                    J(76) = JISYFDW2(84, k)
                    J(77) = JISYFDW2(85, k)
                    J(78) = JISYFDW2(86, k)
                    ' The last copy is field 87. In the selections below, the J blocks are only
                    ' read for 事業 1 to 7, so those read at most J(69).
                    J(79) = JISYFDW2(87, k)

                    ' Field 0 is read as a two-digit year offset from 2000. For example, "21"
                    ' gives Val 21, plus 2000 is 2021, which becomes "20210101". Text that Val
                    ' cannot read as a number gives 0 and so "20000101".
                    Dim 年度 = (Val(JISYFDW2(0, k)) + 2000).ToString("0000") + "0101"
                    ' The date string "2021/01/01" is parsed and assigned to a String. Under
                    ' Option Strict Off this converts the Date back to text in the current
                    ' culture's date format. That text, not the eight-digit 年度, is what gets
                    ' compared, written to NENDO and passed to Refer.
                    Dim 年度8 As String = Date.Parse(年度.Substring(0, 4) & "/" & 年度.Substring(4, 2) & "/" & 年度.Substring(6, 2))

                    ' A record starts a row only if field 7 equals g様式, field 3 is "01", and 年度8
                    ' lies between g開始年度 and g終了年度. These range tests compare strings, so the
                    ' bounds must be in the same text format as 年度8 for them to act as a date
                    ' range. And evaluates every operand, not only the first false one.
                    If JISYFDW2(7, k) = g様式 And JISYFDW2(3, k) = "01" And 年度8 >= g開始年度 And 年度8 <= g終了年度 Then
                        ' Both tcd and the parameter are used below: tcd feeds the key and the
                        ' parameter feeds TCD.
                        Dim tcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The Integer 事業 is converted to text implicitly. CDbl(div) turns it back
                        ' into a number for each of the eighteen-way selections, and Integer.Parse
                        ' does the same for the key.
                        Dim div As String = 事業
                        ' kbn is used in the WHERE clause and g区分 in the SET and VALUES lists, so
                        ' KBN always matches the row it selects.
                        Dim kbn = g区分
                        ' The key is the four-digit year, six zeros, tcd as given, field 2 padded
                        ' to three digits, and 事業 padded to two digits. With year 2021, tcd "13",
                        ' field 2 "7" and 事業 12 this gives "20210000001300712". tcd is not padded,
                        ' so the key length follows the parameter's length.
                        Dim wkey = Date.Parse(年度8).ToString("yyyy") & "000000" & tcd & Val(JISYFDW2(2, k)).ToString("000") & Integer.Parse(div).ToString("00")

                        ' The record is skipped for this 事業, with nothing written, unless ワーク有
                        ' returns True for field 2 checked against 保険者マスタ on HCD with the
                        ' condition SEL=1.
                        If ワーク有(JISYFDW2(2, k), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Asks ワーク参照1 for the DATA values of the JISYFDW2 entry with REC=02
                            ' and the same 様式, NENDO, TCD and HCD as record k, passing k + 1 as
                            ' the position to start from. The filter values are inserted as they
                            ' are, without quotes. wDATA1 supplies the blocks for 事業 8 and 9.
                            Dim wDATA1 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 &
                                                                                       " AND REC=02" &
                                                                                       " AND NENDO=" & JISYFDW2(0, k) &
                                                                                       " AND TCD=" & JISYFDW2(1, k) &
                                                                                       " AND HCD=" & JISYFDW2(2, k), k + 1)
                            ' Same lookup for REC=03. wDATA2 supplies the blocks for 事業 10 to 16.
                            Dim wDATA2 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 &
                                                                                       " AND REC=03" &
                                                                                       " AND NENDO=" & JISYFDW2(0, k) &
                                                                                       " AND TCD=" & JISYFDW2(1, k) &
                                                                                       " AND HCD=" & JISYFDW2(2, k), k + 1)
                            ' Same lookup for REC=04. wDATA3 supplies the blocks for 事業 17 and 18.
                            ' All three lookups run for every 事業, including those whose block
                            ' comes from J.
                            Dim wDATA3 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 &
                                                                                       " AND REC=04" &
                                                                                       " AND NENDO=" & JISYFDW2(0, k) &
                                                                                       " AND TCD=" & JISYFDW2(1, k) &
                                                                                       " AND HCD=" & JISYFDW2(2, k), k + 1)
                            ' Block start by 事業 n: 1 to 7 use J(10 * (n - 1)), 8 and 9 use
                            ' wDATA1(10 * (n - 8)), 10 to 16 use wDATA2(10 * (n - 10)), and 17 and
                            ' 18 use wDATA3(10 * (n - 17)). For example, 事業 12 reads wDATA2(20).
                            ' The same rule, with offsets 1 to 9 added, picks J0011 to J0019
                            ' below. The final " " applies only outside 1 to 18, which this loop
                            ' never produces.
                            Dim wj事業名 As String = If(CDbl(div) = 1, J(0),
                                                      If(CDbl(div) = 2, J(10),
                                                      If(CDbl(div) = 3, J(20),
                                                      If(CDbl(div) = 4, J(30),
                                                      If(CDbl(div) = 5, J(40),
                                                      If(CDbl(div) = 6, J(50),
                                                      If(CDbl(div) = 7, J(60),
                                                      If(CDbl(div) = 8, wDATA1(0),
                                                      If(CDbl(div) = 9, wDATA1(10),
                                                      If(CDbl(div) = 10, wDATA2(0),
                                                      If(CDbl(div) = 11, wDATA2(10),
                                                      If(CDbl(div) = 12, wDATA2(20),
                                                      If(CDbl(div) = 13, wDATA2(30),
                                                      If(CDbl(div) = 14, wDATA2(40),
                                                      If(CDbl(div) = 15, wDATA2(50),
                                                      If(CDbl(div) = 16, wDATA2(60),
                                                      If(CDbl(div) = 17, wDATA3(0),
                                                      If(CDbl(div) = 18, wDATA3(10), " "))))))))))))))))))

                            ' Starts this row's statement from empty so nothing is left over from
                            ' the previous 事業 or record.
                            sql = ""
                            ' An UPDATE is tried first, so running the method again over the same
                            ' input overwrites matching rows instead of adding duplicates.
                            sql = sql & "UPDATE JISY08KF721"
                            sql = sql & "   SET "
                            ' Written inside quotes as the culture-formatted date text from 年度8.
                            sql = sql & "NENDO = '" & 年度8 & "'"
                            sql = sql & ",TUKI = null"                                               '--年次
                            ' The prefecture code is inserted without quotes, so it has to be text
                            ' the database accepts as a numeric literal.
                            sql = sql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' Val drops anything that is not numeric, then the value is padded to
                            ' three digits. For example, "7" becomes "007", the same form used
                            ' inside CHKKEY.
                            sql = sql & ",HCD = " & Val(JISYFDW2(2, k)).ToString("000")
                            ' 事業 goes in as a bare integer from 1 to 18.
                            sql = sql & ",DIV = " & 事業
                            ' Rewrites KBN with the same value used in the WHERE clause, so the
                            ' key columns of the row stay the same.
                            sql = sql & ",KBN = '" & g区分 & "'"
                            ' Likewise, CHKKEY is set to the same wkey it is matched on.
                            sql = sql & ",CHKKEY = '" & wkey & "'"
                            ' Repeats the selection that built wj事業名, then trims it and doubles
                            ' any single quote so the name cannot end the SQL string literal
                            ' early.
                            sql = sql & ",J0001 = '" & (If(CDbl(div) = 1, J(0),
                                                      If(CDbl(div) = 2, J(10),
                                                      If(CDbl(div) = 3, J(20),
                                                      If(CDbl(div) = 4, J(30),
                                                      If(CDbl(div) = 5, J(40),
                                                      If(CDbl(div) = 6, J(50),
                                                      If(CDbl(div) = 7, J(60),
                                                      If(CDbl(div) = 8, wDATA1(0),
                                                      If(CDbl(div) = 9, wDATA1(10),
                                                      If(CDbl(div) = 10, wDATA2(0),
                                                      If(CDbl(div) = 11, wDATA2(10),
                                                      If(CDbl(div) = 12, wDATA2(20),
                                                      If(CDbl(div) = 13, wDATA2(30),
                                                      If(CDbl(div) = 14, wDATA2(40),
                                                      If(CDbl(div) = 15, wDATA2(50),
                                                      If(CDbl(div) = 16, wDATA2(60),
                                                      If(CDbl(div) = 17, wDATA3(0),
                                                      If(CDbl(div) = 18, wDATA3(10), " "))))))))))))))))))).Trim.Replace("'", "''") & "'"   '--事業名
                            ' Takes characters 0 and 1 of the untrimmed wj事業名 and trims them. For
                            ' example, " 1 2 3" gives "1" here, "2" in J0003 and "3" in J0004. A
                            ' non-blank name shorter than six characters makes Substring throw,
                            ' and the Catch reports that. A blank name gives an empty string.
                            sql = sql & ",J0002 = '" & (If(wj事業名.Trim <> "", wj事業名.Substring(0, 2).Trim, "")).Replace("'", "''") & "'" '介護給付費等対象事業
                            ' Characters 2 and 3 of the same untrimmed name. A blank name gives an
                            ' empty string.
                            sql = sql & ",J0003 = '" & (If(wj事業名.Trim <> "", wj事業名.Substring(2, 2).Trim, "")).Replace("'", "''") & "'" '介護予防給付費等対象事業
                            ' Characters 4 and 5 of the same untrimmed name. A blank name gives an
                            ' empty string.
                            sql = sql & ",J0004 = '" & (If(wj事業名.Trim <> "", wj事業名.Substring(4, 2).Trim, "")).Replace("'", "''") & "'" '地域支援事業
                            ' 年度 always holds eight characters at this point, so the branch
                            ' depends only on whether the chosen name is blank.
                            If 年度.Trim <> "" And wj事業名.Trim <> "" Then
                                ' Refer looks up 中名称 in 附表事業名 for the same 年度8 text, 区分=2, and the
                                ' trimmed name as CD. The quotes in the result are doubled before
                                ' it is written.
                                sql = sql & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度8 & "' AND 区分=2 AND CD='" & wj事業名.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' A blank name skips the lookup and stores an empty J0010.
                                sql = sql & ",J0010 = ''"
                            End If
                            '①加算変更数
                            sql = sql & ",J0011 = " & (If(CDbl(div) = 1, Val(J(1)),
                                                      If(CDbl(div) = 2, Val(J(11)),
                                                      If(CDbl(div) = 3, Val(J(21)),
                                                      If(CDbl(div) = 4, Val(J(31)),
                                                      If(CDbl(div) = 5, Val(J(41)),
                                                      If(CDbl(div) = 6, Val(J(51)),
                                                      If(CDbl(div) = 7, Val(J(61)),
                                                      If(CDbl(div) = 8, Val(wDATA1(1)),
                                                      If(CDbl(div) = 9, Val(wDATA1(11)),
                                                      If(CDbl(div) = 10, Val(wDATA2(1)),
                                                      If(CDbl(div) = 11, Val(wDATA2(11)),
                                                      If(CDbl(div) = 12, Val(wDATA2(21)),
                                                      If(CDbl(div) = 13, Val(wDATA2(31)),
                                                      If(CDbl(div) = 14, Val(wDATA2(41)),
                                                      If(CDbl(div) = 15, Val(wDATA2(51)),
                                                      If(CDbl(div) = 16, Val(wDATA2(61)),
                                                      If(CDbl(div) = 17, Val(wDATA3(1)),
                                                      If(CDbl(div) = 18, Val(wDATA3(11)), 0)))))))))))))))))))
                            '②加算者数
                            sql = sql & ",J0012 = " & (If(CDbl(div) = 1, Val(J(2)),
                                                      If(CDbl(div) = 2, Val(J(12)),
                                                      If(CDbl(div) = 3, Val(J(22)),
                                                      If(CDbl(div) = 4, Val(J(32)),
                                                      If(CDbl(div) = 5, Val(J(42)),
                                                      If(CDbl(div) = 6, Val(J(52)),
                                                      If(CDbl(div) = 7, Val(J(62)),
                                                      If(CDbl(div) = 8, Val(wDATA1(2)),
                                                      If(CDbl(div) = 9, Val(wDATA1(12)),
                                                      If(CDbl(div) = 10, Val(wDATA2(2)),
                                                      If(CDbl(div) = 11, Val(wDATA2(12)),
                                                      If(CDbl(div) = 12, Val(wDATA2(22)),
                                                      If(CDbl(div) = 13, Val(wDATA2(32)),
                                                      If(CDbl(div) = 14, Val(wDATA2(42)),
                                                      If(CDbl(div) = 15, Val(wDATA2(52)),
                                                      If(CDbl(div) = 16, Val(wDATA2(62)),
                                                      If(CDbl(div) = 17, Val(wDATA3(2)),
                                                      If(CDbl(div) = 18, Val(wDATA3(12)), 0)))))))))))))))))))
                            '③退所変更数
                            sql = sql & ",J0013 = " & (If(CDbl(div) = 1, Val(J(3)),
                                                      If(CDbl(div) = 2, Val(J(13)),
                                                      If(CDbl(div) = 3, Val(J(23)),
                                                      If(CDbl(div) = 4, Val(J(33)),
                                                      If(CDbl(div) = 5, Val(J(43)),
                                                      If(CDbl(div) = 6, Val(J(53)),
                                                      If(CDbl(div) = 7, Val(J(63)),
                                                      If(CDbl(div) = 8, Val(wDATA1(3)),
                                                      If(CDbl(div) = 9, Val(wDATA1(13)),
                                                      If(CDbl(div) = 10, Val(wDATA2(3)),
                                                      If(CDbl(div) = 11, Val(wDATA2(13)),
                                                      If(CDbl(div) = 12, Val(wDATA2(23)),
                                                      If(CDbl(div) = 13, Val(wDATA2(33)),
                                                      If(CDbl(div) = 14, Val(wDATA2(43)),
                                                      If(CDbl(div) = 15, Val(wDATA2(53)),
                                                      If(CDbl(div) = 16, Val(wDATA2(63)),
                                                      If(CDbl(div) = 17, Val(wDATA3(3)),
                                                      If(CDbl(div) = 18, Val(wDATA3(13)), 0)))))))))))))))))))
                            '④退所者数
                            sql = sql & ",J0014 = " & (If(CDbl(div) = 1, Val(J(4)),
                                                      If(CDbl(div) = 2, Val(J(14)),
                                                      If(CDbl(div) = 3, Val(J(24)),
                                                      If(CDbl(div) = 4, Val(J(34)),
                                                      If(CDbl(div) = 5, Val(J(44)),
                                                      If(CDbl(div) = 6, Val(J(54)),
                                                      If(CDbl(div) = 7, Val(J(64)),
                                                      If(CDbl(div) = 8, Val(wDATA1(4)),
                                                      If(CDbl(div) = 9, Val(wDATA1(14)),
                                                      If(CDbl(div) = 10, Val(wDATA2(4)),
                                                      If(CDbl(div) = 11, Val(wDATA2(14)),
                                                      If(CDbl(div) = 12, Val(wDATA2(24)),
                                                      If(CDbl(div) = 13, Val(wDATA2(34)),
                                                      If(CDbl(div) = 14, Val(wDATA2(44)),
                                                      If(CDbl(div) = 15, Val(wDATA2(54)),
                                                      If(CDbl(div) = 16, Val(wDATA2(64)),
                                                      If(CDbl(div) = 17, Val(wDATA3(4)),
                                                      If(CDbl(div) = 18, Val(wDATA3(14)), 0)))))))))))))))))))
                            '⑤その他変更数
                            sql = sql & ",J0015 = " & (If(CDbl(div) = 1, Val(J(5)),
                                                      If(CDbl(div) = 2, Val(J(15)),
                                                      If(CDbl(div) = 3, Val(J(25)),
                                                      If(CDbl(div) = 4, Val(J(35)),
                                                      If(CDbl(div) = 5, Val(J(45)),
                                                      If(CDbl(div) = 6, Val(J(55)),
                                                      If(CDbl(div) = 7, Val(J(65)),
                                                      If(CDbl(div) = 8, Val(wDATA1(5)),
                                                      If(CDbl(div) = 9, Val(wDATA1(15)),
                                                      If(CDbl(div) = 10, Val(wDATA2(5)),
                                                      If(CDbl(div) = 11, Val(wDATA2(15)),
                                                      If(CDbl(div) = 12, Val(wDATA2(25)),
                                                      If(CDbl(div) = 13, Val(wDATA2(35)),
                                                      If(CDbl(div) = 14, Val(wDATA2(45)),
                                                      If(CDbl(div) = 15, Val(wDATA2(55)),
                                                      If(CDbl(div) = 16, Val(wDATA2(65)),
                                                      If(CDbl(div) = 17, Val(wDATA3(5)),
                                                      If(CDbl(div) = 18, Val(wDATA3(15)), 0)))))))))))))))))))
                            '⑥その他者数
                            sql = sql & ",J0016 = " & (If(CDbl(div) = 1, Val(J(6)),
                                                      If(CDbl(div) = 2, Val(J(16)),
                                                      If(CDbl(div) = 3, Val(J(26)),
                                                      If(CDbl(div) = 4, Val(J(36)),
                                                      If(CDbl(div) = 5, Val(J(46)),
                                                      If(CDbl(div) = 6, Val(J(56)),
                                                      If(CDbl(div) = 7, Val(J(66)),
                                                      If(CDbl(div) = 8, Val(wDATA1(6)),
                                                      If(CDbl(div) = 9, Val(wDATA1(16)),
                                                      If(CDbl(div) = 10, Val(wDATA2(6)),
                                                      If(CDbl(div) = 11, Val(wDATA2(16)),
                                                      If(CDbl(div) = 12, Val(wDATA2(26)),
                                                      If(CDbl(div) = 13, Val(wDATA2(36)),
                                                      If(CDbl(div) = 14, Val(wDATA2(46)),
                                                      If(CDbl(div) = 15, Val(wDATA2(56)),
                                                      If(CDbl(div) = 16, Val(wDATA2(66)),
                                                      If(CDbl(div) = 17, Val(wDATA3(6)),
                                                      If(CDbl(div) = 18, Val(wDATA3(16)), 0)))))))))))))))))))
                            '補助額
                            sql = sql & ",J0017 = " & (If(CDbl(div) = 1, Val(J(7)) / 100000,
                                                      If(CDbl(div) = 2, Val(J(17)) / 100000,
                                                      If(CDbl(div) = 3, Val(J(27)) / 100000,
                                                      If(CDbl(div) = 4, Val(J(37)) / 100000,
                                                      If(CDbl(div) = 5, Val(J(47)) / 100000,
                                                      If(CDbl(div) = 6, Val(J(57)) / 100000,
                                                      If(CDbl(div) = 7, Val(J(67)) / 100000,
                                                      If(CDbl(div) = 8, Val(wDATA1(7)) / 100000,
                                                      If(CDbl(div) = 9, Val(wDATA1(17)) / 100000,
                                                      If(CDbl(div) = 10, Val(wDATA2(7)) / 100000,
                                                      If(CDbl(div) = 11, Val(wDATA2(17)) / 100000,
                                                      If(CDbl(div) = 12, Val(wDATA2(27)) / 100000,
                                                      If(CDbl(div) = 13, Val(wDATA2(37)) / 100000,
                                                      If(CDbl(div) = 14, Val(wDATA2(47)) / 100000,
                                                      If(CDbl(div) = 15, Val(wDATA2(57)) / 100000,
                                                      If(CDbl(div) = 16, Val(wDATA2(67)) / 100000,
                                                      If(CDbl(div) = 17, Val(wDATA3(7)) / 100000,
                                                      If(CDbl(div) = 18, Val(wDATA3(17)) / 100000, 0)))))))))))))))))))
                            ' Offset 8 of the chosen block. As with J0011 to J0016, Val returns 0
                            ' for empty or non-numeric text. Only J0017 is scaled, by dividing by
                            ' 100000: "1250000" becomes 12.5.
                            sql = sql & ",J0018 = " & (If(CDbl(div) = 1, Val(J(8)),
                                                      If(CDbl(div) = 2, Val(J(18)),
                                                      If(CDbl(div) = 3, Val(J(28)),
                                                      If(CDbl(div) = 4, Val(J(38)),
                                                      If(CDbl(div) = 5, Val(J(48)),
                                                      If(CDbl(div) = 6, Val(J(58)),
                                                      If(CDbl(div) = 7, Val(J(68)),
                                                      If(CDbl(div) = 8, Val(wDATA1(8)),
                                                      If(CDbl(div) = 9, Val(wDATA1(18)),
                                                      If(CDbl(div) = 10, Val(wDATA2(8)),
                                                      If(CDbl(div) = 11, Val(wDATA2(18)),
                                                      If(CDbl(div) = 12, Val(wDATA2(28)),
                                                      If(CDbl(div) = 13, Val(wDATA2(38)),
                                                      If(CDbl(div) = 14, Val(wDATA2(48)),
                                                      If(CDbl(div) = 15, Val(wDATA2(58)),
                                                      If(CDbl(div) = 16, Val(wDATA2(68)),
                                                      If(CDbl(div) = 17, Val(wDATA3(8)),
                                                      If(CDbl(div) = 18, Val(wDATA3(18)), 0)))))))))))))))))))
                            ' Offset 9, the last value of the block. For 事業 18, for example, this
                            ' reads wDATA3(19).
                            sql = sql & ",J0019 = " & (If(CDbl(div) = 1, Val(J(9)),
                                                      If(CDbl(div) = 2, Val(J(19)),
                                                      If(CDbl(div) = 3, Val(J(29)),
                                                      If(CDbl(div) = 4, Val(J(39)),
                                                      If(CDbl(div) = 5, Val(J(49)),
                                                      If(CDbl(div) = 6, Val(J(59)),
                                                      If(CDbl(div) = 7, Val(J(69)),
                                                      If(CDbl(div) = 8, Val(wDATA1(9)),
                                                      If(CDbl(div) = 9, Val(wDATA1(19)),
                                                      If(CDbl(div) = 10, Val(wDATA2(9)),
                                                      If(CDbl(div) = 11, Val(wDATA2(19)),
                                                      If(CDbl(div) = 12, Val(wDATA2(29)),
                                                      If(CDbl(div) = 13, Val(wDATA2(39)),
                                                      If(CDbl(div) = 14, Val(wDATA2(49)),
                                                      If(CDbl(div) = 15, Val(wDATA2(59)),
                                                      If(CDbl(div) = 16, Val(wDATA2(69)),
                                                      If(CDbl(div) = 17, Val(wDATA3(9)),
                                                      If(CDbl(div) = 18, Val(wDATA3(19)), 0)))))))))))))))))))
                            ' Every write resets SEL to 0, whether the row is updated or inserted.
                            sql = sql & ",SEL = 0"
                            ' Today's date becomes text in the current culture's format and is
                            ' stored inside quotes.
                            sql = sql & ",CDATE = '" & System.DateTime.Today & "'"
                            ' The match uses only KBN and CHKKEY. NENDO, TCD, HCD and DIV are all
                            ' encoded in CHKKEY or fixed by it, so they need no conditions of
                            ' their own.
                            sql = sql & " WHERE "
                            sql = sql & "KBN = '" & kbn & "'"
                            sql = sql & " AND CHKKEY = '" & wkey & "'"
                            ' A result of zero or less is taken to mean no row had this KBN and
                            ' CHKKEY, so the same values are inserted as a new row.
                            If dbj.ExecuteSql5(sql) <= 0 Then
                                ' Throws away the UPDATE text so the INSERT is built from an empty
                                ' string.
                                sql = ""
                                ' The column list below must stay in step, one for one, with the
                                ' VALUES list further down.
                                sql = sql & "Insert Into JISY08KF721"
                                sql = sql & "  ("
                                ' The same columns the UPDATE sets, in the same order, ending with
                                ' SEL and CDATE.
                                sql = sql & "NENDO"
                                sql = sql & ",TUKI"
                                sql = sql & ",TCD"
                                sql = sql & ",HCD"
                                sql = sql & ",DIV"
                                sql = sql & ",KBN"
                                sql = sql & ",CHKKEY"
                                sql = sql & ",J0001"
                                sql = sql & ",J0002"
                                sql = sql & ",J0003"
                                sql = sql & ",J0004"
                                ' J0005 to J0009 are not in this list and are not set by the
                                ' UPDATE either.
                                sql = sql & ",J0010"
                                sql = sql & ",J0011"
                                sql = sql & ",J0012"
                                sql = sql & ",J0013"
                                sql = sql & ",J0014"
                                sql = sql & ",J0015"
                                sql = sql & ",J0016"
                                sql = sql & ",J0017"
                                sql = sql & ",J0018"
                                sql = sql & ",J0019"
                                sql = sql & ",SEL"
                                sql = sql & ",CDATE"
                                sql = sql & ") Values  ("
                                ' Each value repeats the expression used for the same column in
                                ' the UPDATE. A change to one must be made in both, or rows
                                ' written by the two paths will differ.
                                sql = sql & " '" & 年度8 & "'"                                      '--年度
                                sql = sql & ", null"                                                '--年次
                                ' Inserted without quotes, exactly as in the UPDATE, so the same
                                ' numeric-literal requirement applies.
                                sql = sql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                                 '--都道府県コード
                                ' Padded the same way as in the key, so HCD and CHKKEY agree.
                                sql = sql & "," & Val(JISYFDW2(2, k)).ToString("000")               '--保険者コード
                                sql = sql & "," & 事業                                              '--事業区分
                                sql = sql & ", '" & g区分 & "'"                                     '--入力区分
                                ' The key the UPDATE matched on, so running again with the same
                                ' input finds this row and updates it.
                                sql = sql & ",'" & wkey & "'"                                       '--ｷｰ
                                ' Same selection, trim and quote doubling as J0001 in the UPDATE.
                                sql = sql & ", '" & (If(CDbl(div) = 1, J(0),
                                                      If(CDbl(div) = 2, J(10),
                                                      If(CDbl(div) = 3, J(20),
                                                      If(CDbl(div) = 4, J(30),
                                                      If(CDbl(div) = 5, J(40),
                                                      If(CDbl(div) = 6, J(50),
                                                      If(CDbl(div) = 7, J(60),
                                                      If(CDbl(div) = 8, wDATA1(0),
                                                      If(CDbl(div) = 9, wDATA1(10),
                                                      If(CDbl(div) = 10, wDATA2(0),
                                                      If(CDbl(div) = 11, wDATA2(10),
                                                      If(CDbl(div) = 12, wDATA2(20),
                                                      If(CDbl(div) = 13, wDATA2(30),
                                                      If(CDbl(div) = 14, wDATA2(40),
                                                      If(CDbl(div) = 15, wDATA2(50),
                                                      If(CDbl(div) = 16, wDATA2(60),
                                                      If(CDbl(div) = 17, wDATA3(0),
                                                      If(CDbl(div) = 18, wDATA3(10), " "))))))))))))))))))).Trim.Replace("'", "''") & "'" '事業名
                                ' Same two-character split as J0002 in the UPDATE, with the same
                                ' six-character requirement on a non-blank name.
                                sql = sql & ",'" & (If(wj事業名.Trim <> "", wj事業名.Substring(0, 2).Trim, "")).Replace("'", "''") & "'" '介護給付費等対象事業
                                ' Characters 2 and 3, matching J0003 in the UPDATE.
                                sql = sql & ",'" & (If(wj事業名.Trim <> "", wj事業名.Substring(2, 2).Trim, "")).Replace("'", "''") & "'" '介護予防給付費等対象事業
                                ' Characters 4 and 5, matching J0004 in the UPDATE.
                                sql = sql & ",'" & (If(wj事業名.Trim <> "", wj事業名.Substring(4, 2).Trim, "")).Replace("'", "''") & "'" '地域支援事業
                                ' Same condition as in the UPDATE. In practice it turns on whether
                                ' the name is blank.
                                If 年度.Trim <> "" And wj事業名.Trim <> "" Then
                                    ' Same Refer lookup as the UPDATE, with the quotes in the
                                    ' result doubled.
                                    sql = sql & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & 年度8 & "' AND 区分=2 AND CD='" & wj事業名.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' A blank name stores an empty string for J0010.
                                    sql = sql & ",''"
                                End If
                                '①加算変更数
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(1)),
                                                          If(CDbl(div) = 2, Val(J(11)),
                                                          If(CDbl(div) = 3, Val(J(21)),
                                                          If(CDbl(div) = 4, Val(J(31)),
                                                          If(CDbl(div) = 5, Val(J(41)),
                                                          If(CDbl(div) = 6, Val(J(51)),
                                                          If(CDbl(div) = 7, Val(J(61)),
                                                          If(CDbl(div) = 8, Val(wDATA1(1)),
                                                          If(CDbl(div) = 9, Val(wDATA1(11)),
                                                          If(CDbl(div) = 10, Val(wDATA2(1)),
                                                          If(CDbl(div) = 11, Val(wDATA2(11)),
                                                          If(CDbl(div) = 12, Val(wDATA2(21)),
                                                          If(CDbl(div) = 13, Val(wDATA2(31)),
                                                          If(CDbl(div) = 14, Val(wDATA2(41)),
                                                          If(CDbl(div) = 15, Val(wDATA2(51)),
                                                          If(CDbl(div) = 16, Val(wDATA2(61)),
                                                          If(CDbl(div) = 17, Val(wDATA3(1)),
                                                          If(CDbl(div) = 18, Val(wDATA3(11)), 0)))))))))))))))))))
                                '②加算者数
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(2)),
                                                      If(CDbl(div) = 2, Val(J(12)),
                                                      If(CDbl(div) = 3, Val(J(22)),
                                                      If(CDbl(div) = 4, Val(J(32)),
                                                      If(CDbl(div) = 5, Val(J(42)),
                                                      If(CDbl(div) = 6, Val(J(52)),
                                                      If(CDbl(div) = 7, Val(J(62)),
                                                      If(CDbl(div) = 8, Val(wDATA1(2)),
                                                      If(CDbl(div) = 9, Val(wDATA1(12)),
                                                      If(CDbl(div) = 10, Val(wDATA2(2)),
                                                      If(CDbl(div) = 11, Val(wDATA2(12)),
                                                      If(CDbl(div) = 12, Val(wDATA2(22)),
                                                      If(CDbl(div) = 13, Val(wDATA2(32)),
                                                      If(CDbl(div) = 14, Val(wDATA2(42)),
                                                      If(CDbl(div) = 15, Val(wDATA2(52)),
                                                      If(CDbl(div) = 16, Val(wDATA2(62)),
                                                      If(CDbl(div) = 17, Val(wDATA3(2)),
                                                      If(CDbl(div) = 18, Val(wDATA3(12)), 0)))))))))))))))))))
                                '③退所変更数
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(3)),
                                                      If(CDbl(div) = 2, Val(J(13)),
                                                      If(CDbl(div) = 3, Val(J(23)),
                                                      If(CDbl(div) = 4, Val(J(33)),
                                                      If(CDbl(div) = 5, Val(J(43)),
                                                      If(CDbl(div) = 6, Val(J(53)),
                                                      If(CDbl(div) = 7, Val(J(63)),
                                                      If(CDbl(div) = 8, Val(wDATA1(3)),
                                                      If(CDbl(div) = 9, Val(wDATA1(13)),
                                                      If(CDbl(div) = 10, Val(wDATA2(3)),
                                                      If(CDbl(div) = 11, Val(wDATA2(13)),
                                                      If(CDbl(div) = 12, Val(wDATA2(23)),
                                                      If(CDbl(div) = 13, Val(wDATA2(33)),
                                                      If(CDbl(div) = 14, Val(wDATA2(43)),
                                                      If(CDbl(div) = 15, Val(wDATA2(53)),
                                                      If(CDbl(div) = 16, Val(wDATA2(63)),
                                                      If(CDbl(div) = 17, Val(wDATA3(3)),
                                                      If(CDbl(div) = 18, Val(wDATA3(13)), 0)))))))))))))))))))
                                '④退所者数
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(4)),
                                                      If(CDbl(div) = 2, Val(J(14)),
                                                      If(CDbl(div) = 3, Val(J(24)),
                                                      If(CDbl(div) = 4, Val(J(34)),
                                                      If(CDbl(div) = 5, Val(J(44)),
                                                      If(CDbl(div) = 6, Val(J(54)),
                                                      If(CDbl(div) = 7, Val(J(64)),
                                                      If(CDbl(div) = 8, Val(wDATA1(4)),
                                                      If(CDbl(div) = 9, Val(wDATA1(14)),
                                                      If(CDbl(div) = 10, Val(wDATA2(4)),
                                                      If(CDbl(div) = 11, Val(wDATA2(14)),
                                                      If(CDbl(div) = 12, Val(wDATA2(24)),
                                                      If(CDbl(div) = 13, Val(wDATA2(34)),
                                                      If(CDbl(div) = 14, Val(wDATA2(44)),
                                                      If(CDbl(div) = 15, Val(wDATA2(54)),
                                                      If(CDbl(div) = 16, Val(wDATA2(64)),
                                                      If(CDbl(div) = 17, Val(wDATA3(4)),
                                                      If(CDbl(div) = 18, Val(wDATA3(14)), 0)))))))))))))))))))
                                '⑤その他変更数
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(5)),
                                                      If(CDbl(div) = 2, Val(J(15)),
                                                      If(CDbl(div) = 3, Val(J(25)),
                                                      If(CDbl(div) = 4, Val(J(35)),
                                                      If(CDbl(div) = 5, Val(J(45)),
                                                      If(CDbl(div) = 6, Val(J(55)),
                                                      If(CDbl(div) = 7, Val(J(65)),
                                                      If(CDbl(div) = 8, Val(wDATA1(5)),
                                                      If(CDbl(div) = 9, Val(wDATA1(15)),
                                                      If(CDbl(div) = 10, Val(wDATA2(5)),
                                                      If(CDbl(div) = 11, Val(wDATA2(15)),
                                                      If(CDbl(div) = 12, Val(wDATA2(25)),
                                                      If(CDbl(div) = 13, Val(wDATA2(35)),
                                                      If(CDbl(div) = 14, Val(wDATA2(45)),
                                                      If(CDbl(div) = 15, Val(wDATA2(55)),
                                                      If(CDbl(div) = 16, Val(wDATA2(65)),
                                                      If(CDbl(div) = 17, Val(wDATA3(5)),
                                                      If(CDbl(div) = 18, Val(wDATA3(15)), 0)))))))))))))))))))
                                '⑥その他者数
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(6)),
                                                      If(CDbl(div) = 2, Val(J(16)),
                                                      If(CDbl(div) = 3, Val(J(26)),
                                                      If(CDbl(div) = 4, Val(J(36)),
                                                      If(CDbl(div) = 5, Val(J(46)),
                                                      If(CDbl(div) = 6, Val(J(56)),
                                                      If(CDbl(div) = 7, Val(J(66)),
                                                      If(CDbl(div) = 8, Val(wDATA1(6)),
                                                      If(CDbl(div) = 9, Val(wDATA1(16)),
                                                      If(CDbl(div) = 10, Val(wDATA2(6)),
                                                      If(CDbl(div) = 11, Val(wDATA2(16)),
                                                      If(CDbl(div) = 12, Val(wDATA2(26)),
                                                      If(CDbl(div) = 13, Val(wDATA2(36)),
                                                      If(CDbl(div) = 14, Val(wDATA2(46)),
                                                      If(CDbl(div) = 15, Val(wDATA2(56)),
                                                      If(CDbl(div) = 16, Val(wDATA2(66)),
                                                      If(CDbl(div) = 17, Val(wDATA3(6)),
                                                      If(CDbl(div) = 18, Val(wDATA3(16)), 0)))))))))))))))))))
                                '補助額
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(7)) / 100000,
                                                      If(CDbl(div) = 2, Val(J(17)) / 100000,
                                                      If(CDbl(div) = 3, Val(J(27)) / 100000,
                                                      If(CDbl(div) = 4, Val(J(37)) / 100000,
                                                      If(CDbl(div) = 5, Val(J(47)) / 100000,
                                                      If(CDbl(div) = 6, Val(J(57)) / 100000,
                                                      If(CDbl(div) = 7, Val(J(67)) / 100000,
                                                      If(CDbl(div) = 8, Val(wDATA1(7)) / 100000,
                                                      If(CDbl(div) = 9, Val(wDATA1(17)) / 100000,
                                                      If(CDbl(div) = 10, Val(wDATA2(7)) / 100000,
                                                      If(CDbl(div) = 11, Val(wDATA2(17)) / 100000,
                                                      If(CDbl(div) = 12, Val(wDATA2(27)) / 100000,
                                                      If(CDbl(div) = 13, Val(wDATA2(37)) / 100000,
                                                      If(CDbl(div) = 14, Val(wDATA2(47)) / 100000,
                                                      If(CDbl(div) = 15, Val(wDATA2(57)) / 100000,
                                                      If(CDbl(div) = 16, Val(wDATA2(67)) / 100000,
                                                      If(CDbl(div) = 17, Val(wDATA3(7)) / 100000,
                                                      If(CDbl(div) = 18, Val(wDATA3(17)) / 100000, 0)))))))))))))))))))
                                ' Offset 8 of the block, which goes to J0018. It is not scaled.
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(8)),
                                                      If(CDbl(div) = 2, Val(J(18)),
                                                      If(CDbl(div) = 3, Val(J(28)),
                                                      If(CDbl(div) = 4, Val(J(38)),
                                                      If(CDbl(div) = 5, Val(J(48)),
                                                      If(CDbl(div) = 6, Val(J(58)),
                                                      If(CDbl(div) = 7, Val(J(68)),
                                                      If(CDbl(div) = 8, Val(wDATA1(8)),
                                                      If(CDbl(div) = 9, Val(wDATA1(18)),
                                                      If(CDbl(div) = 10, Val(wDATA2(8)),
                                                      If(CDbl(div) = 11, Val(wDATA2(18)),
                                                      If(CDbl(div) = 12, Val(wDATA2(28)),
                                                      If(CDbl(div) = 13, Val(wDATA2(38)),
                                                      If(CDbl(div) = 14, Val(wDATA2(48)),
                                                      If(CDbl(div) = 15, Val(wDATA2(58)),
                                                      If(CDbl(div) = 16, Val(wDATA2(68)),
                                                      If(CDbl(div) = 17, Val(wDATA3(8)),
                                                      If(CDbl(div) = 18, Val(wDATA3(18)), 0)))))))))))))))))))
                                ' Offset 9 of the block, which goes to J0019.
                                sql = sql & "," & (If(CDbl(div) = 1, Val(J(9)),
                                                      If(CDbl(div) = 2, Val(J(19)),
                                                      If(CDbl(div) = 3, Val(J(29)),
                                                      If(CDbl(div) = 4, Val(J(39)),
                                                      If(CDbl(div) = 5, Val(J(49)),
                                                      If(CDbl(div) = 6, Val(J(59)),
                                                      If(CDbl(div) = 7, Val(J(69)),
                                                      If(CDbl(div) = 8, Val(wDATA1(9)),
                                                      If(CDbl(div) = 9, Val(wDATA1(19)),
                                                      If(CDbl(div) = 10, Val(wDATA2(9)),
                                                      If(CDbl(div) = 11, Val(wDATA2(19)),
                                                      If(CDbl(div) = 12, Val(wDATA2(29)),
                                                      If(CDbl(div) = 13, Val(wDATA2(39)),
                                                      If(CDbl(div) = 14, Val(wDATA2(49)),
                                                      If(CDbl(div) = 15, Val(wDATA2(59)),
                                                      If(CDbl(div) = 16, Val(wDATA2(69)),
                                                      If(CDbl(div) = 17, Val(wDATA3(9)),
                                                      If(CDbl(div) = 18, Val(wDATA3(19)), 0)))))))))))))))))))
                                ' SEL starts at 0, the same as after an update.
                                sql = sql & "," & "0"
                                ' Same culture-formatted date text as CDATE in the UPDATE.
                                sql = sql & ", '" & System.DateTime.Today & "'"
                                ' Closes the VALUES list. Its count must match the 23 columns
                                ' named above.
                                sql = sql & ")"
                                ' The INSERT's return value is not checked, so only an exception
                                ' from ExecuteSql5 stops the method here.
                                dbj.ExecuteSql5(sql)
                            End If

                        End If
                    End If
                Next k
            Next 事業
        Catch ex As Exception
            ' Adds the method name and g区分 to the message and keeps the original exception as the
            ' inner exception. Statements already executed before the failure are not undone by
            ' this method.
            Throw New Exception("DJIY070221F11(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached only after every 事業 and record has been processed. It is returned even when no
        ' record qualified and nothing was written.
        DJIY070221F11 = True
    End Function

End Class
