' Copies records from the two-dimensional string work array JISYFDW2 into table JISY08KF711. Each
' qualifying record produces one target row per block number DIV from 1 to 15, written by an
' UPDATE and, when that reports no row, an INSERT with the same values, keyed on KBN and CHKKEY.
' The function scans the array once per DIV and keeps records whose column 7 matches the requested
' 様式, whose column 3 is "01" and whose year text lies between the two bounds. For each kept record
' it fetches three companion records through ワーク参照1, and DIV picks a ten-field block from the
' record or its companions to fill the J columns. JISYFDW2 must be filled before the call; when it
' is Nothing the function returns False without running any SQL.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once all fifteen passes finish and False only when JISYFDW2 is Nothing; any
    ''' error raised inside, including an index beyond a companion array, surfaces as a wrapped
    ''' exception instead. The two year bounds are compared as text against a date string built per
    ''' record, so they must use the same current-culture date format to select the intended years.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is embedded unquoted in TCD and inside the key, and g区分 goes quoted into KBN
    ''' and the WHERE clause.
    ''' </summary>
    Public Function DJIY070112F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean

        ' Default result, replaced by True only after the outer loop completes without an
        ' exception.
        DJIY070112F11 = False

        ' Every failure from the scan, the lookups or the SQL calls ends in the Catch below and is
        ' rethrown with context.
        Try

            ' Guard: GetLength on a Nothing array would throw, so an unloaded work array ends the
            ' call early with False.
            If JISYFDW2 Is Nothing Then
                DJIY070112F11 = False
                Exit Function
            End If

            ' One buffer is reused for the UPDATE of each record and, when that finds no row, for
            ' its INSERT; it is cleared before each statement is built.
            Dim sql As String = ""

            ' Block number from 1 to 15. It is written to column DIV, selects the source block
            ' below, and is appended to CHKKEY as two digits so each block gets its own target
            ' row.
            Dim DIV As Integer = 1

            ' Outer pass per DIV. The whole array is rescanned fifteen times, so a qualifying
            ' record is written up to fifteen times, once per block, with DIV as the outer order.
            Do Until DIV > 15

                ''単数レコードがなくなるまで回す
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' Rows are read in index order and the first row whose column 0 is Nothing or
                    ' empty ends the pass, so filled rows after such a gap are never processed.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                    ' Fields 8 through 87 of the record as an 80-element array, with warik(0)
                    ' being field 8. For DIV n from 1 to 7 the block starts at warik(10*(n-1)),
                    ' i.e. field 8+10*(n-1); DIV 3 starts at warik(20), field 28.
                    Dim warik() As String = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i),
                                             JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i),
                                             JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i),
                                             JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                                             JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i),
                                             JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                                             JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i),
                                             JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                    ' Column 0 is treated as a year offset from 2000: Val("23") + 2000 = 2023,
                    ' formatted "2023" and followed by "0101", giving "20230101". Non-numeric text
                    ' gives Val 0 and so "20000101". DUMMY always has eight characters.
                    Dim DUMMY As String = ((Val(JISYFDW2(0, i)) + 2000).ToString("0000")) & "0101"
                    ' The slashed form "2023/01/01" is parsed to a Date and implicitly converted
                    ' back to String, so LDATE holds January 1 of that year in the current
                    ' culture's date format; this text is stored in NENDO, passed to the lookup,
                    ' and compared with the bounds.
                    Dim LDATE As String = DateTime.Parse(DUMMY.Substring(0, 4) & "/" & DUMMY.Substring(4, 2) & "/" & DUMMY.Substring(6, 2))

                    ' A record qualifies when column 7 equals the requested 様式, column 3 is "01"
                    ' and LDATE lies in the inclusive range. And evaluates all three tests. The
                    ' range test orders strings character by character, not dates, so the outcome
                    ' depends on the bounds sharing LDATE's text format.
                    If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01" And LDATE >= g開始年度 And LDATE <= g終了年度 Then

                        ' TCD and KBN feed the key and the WHERE clause; the SET values below read
                        ' the parameters directly, which hold the same text.
                        Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' DIV as text ("1" to "15"); every block choice below tests Val(DIVs),
                        ' which yields the same number again.
                        Dim DIVs As String = DIV
                        Dim KBN As String = g区分

                        ' CHKKEY layout: four-digit year, six zeros, the prefecture code as
                        ' passed, column 2 as three digits and DIV as two. Year 2023, TCD "13",
                        ' column 2 "5" and DIV 1 give "2023" & "000000" & "13" & "005" & "01" =
                        ' "20230000001300501". Its length varies with the length of TCD.
                        Dim KEY As String = DateTime.Parse(LDATE).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(DIVs).ToString("00")

                        ' Only records for which ワーク有 returns True, called with column 2 against
                        ' 保険者マスタ, HCD and the condition SEL=1, are written; other records are
                        ' skipped in this pass.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                            ' Companion records for the same 様式 and the same NENDO, TCD and HCD as
                            ' the current row: REC=02 supplies the blocks for DIV 8 to 14, REC=03
                            ' the block for DIV 15, REC=13 the 入力フラグ values for DIV 7 to 9.
                            Dim KYUFU As String()
                            Dim IKENSHO As String()
                            Dim NYUIN() As String

                            ' The filter text is built from 様式, the record type and the current
                            ' row's columns 0, 1 and 2, with i + 1 passed as the last argument.
                            ' KYUFU is indexed up to 69 below. All three lookups run on every
                            ' pass, even when the chosen block comes from warik.
                            KYUFU = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 &
                                                                     " AND REC=02" &
                                                                     " AND NENDO=" & JISYFDW2(0, i) &
                                                                     " AND TCD=" & JISYFDW2(1, i) &
                                                                     " AND HCD=" & JISYFDW2(2, i), (i + 1))

                            ' IKENSHO is read only at indexes 0 to 9, and only on the DIV 15 pass.
                            IKENSHO = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 &
                                                                     " AND REC=03" &
                                                                     " AND NENDO=" & JISYFDW2(0, i) &
                                                                     " AND TCD=" & JISYFDW2(1, i) &
                                                                     " AND HCD=" & JISYFDW2(2, i), (i + 1))

                            ' NYUIN is read only at indexes 0 to 2, on the DIV 7, 8 and 9 passes.
                            NYUIN = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 &
                                                                     " AND REC=13" &
                                                                     " AND NENDO=" & JISYFDW2(0, i) &
                                                                     " AND TCD=" & JISYFDW2(1, i) &
                                                                     " AND HCD=" & JISYFDW2(2, i), (i + 1))

                            ' Offset-0 cell of the block for this DIV: DIV n from 1 to 7 reads
                            ' warik(10*(n-1)), n from 8 to 14 reads KYUFU(10*(n-8)), and 15 reads
                            ' IKENSHO(0); DIV 9 reads KYUFU(10). The If operator evaluates only
                            ' the chosen branch, so a short or Nothing companion array fails only
                            ' on the pass that reads it. Every J column below follows the same map
                            ' with offset k added.
                            Dim J0004 As String = If(Val(DIVs) = 1, warik(0),
                                      If(Val(DIVs) = 2, warik(10),
                                      If(Val(DIVs) = 3, warik(20),
                                      If(Val(DIVs) = 4, warik(30),
                                      If(Val(DIVs) = 5, warik(40),
                                      If(Val(DIVs) = 6, warik(50),
                                      If(Val(DIVs) = 7, warik(60),
                                      If(Val(DIVs) = 8, KYUFU(0),
                                      If(Val(DIVs) = 9, KYUFU(10),
                                      If(Val(DIVs) = 10, KYUFU(20),
                                      If(Val(DIVs) = 11, KYUFU(30),
                                      If(Val(DIVs) = 12, KYUFU(40),
                                      If(Val(DIVs) = 13, KYUFU(50),
                                      If(Val(DIVs) = 14, KYUFU(60),
                                      If(Val(DIVs) = 15, IKENSHO(0), " ")))))))))))))))

                            ' The UPDATE rewrites every column of the row found by KBN and CHKKEY
                            ' from the current record, so a rerun replaces earlier values rather
                            ' than merging them.
                            sql = ""
                            sql &= "UPDATE JISY08KF711"
                            sql &= "   SET "
                            ' NENDO receives the LDATE text; TUKI is always set to null for these
                            ' rows.
                            sql &= "NENDO = '" & LDATE & "'"
                            sql &= ",TUKI = null"
                            ' TCD is the caller's value as given and HCD is column 2 padded to
                            ' three digits, both without quotes.
                            sql &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sql &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            sql &= ",DIV = " & DIV
                            sql &= ",KBN = '" & g区分 & "'"
                            ' The key is rewritten with the same value it is matched on, so a row
                            ' inserted below is found by the next run's UPDATE.
                            sql &= ",CHKKEY = '" & KEY & "'"
                            ' J0001 is the block's offset-0 cell (the same value as J0004 above),
                            ' trimmed, with single quotes doubled so the text stays inside the SQL
                            ' literal.
                            sql &= ",J0001 = '" & If(Val(DIVs) = 1, warik(0),
                                      If(Val(DIVs) = 2, warik(10),
                                      If(Val(DIVs) = 3, warik(20),
                                      If(Val(DIVs) = 4, warik(30),
                                      If(Val(DIVs) = 5, warik(40),
                                      If(Val(DIVs) = 6, warik(50),
                                      If(Val(DIVs) = 7, warik(60),
                                      If(Val(DIVs) = 8, KYUFU(0),
                                      If(Val(DIVs) = 9, KYUFU(10),
                                      If(Val(DIVs) = 10, KYUFU(20),
                                      If(Val(DIVs) = 11, KYUFU(30),
                                      If(Val(DIVs) = 12, KYUFU(40),
                                      If(Val(DIVs) = 13, KYUFU(50),
                                      If(Val(DIVs) = 14, KYUFU(60),
                                      If(Val(DIVs) = 15, IKENSHO(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' J0002 to J0004 split the offset-0 code into two-character pieces:
                            ' "010203" gives "01", "02" and "03". A blank code gives three empty
                            ' strings, and a shorter code gives empty trailing pieces because Mid
                            ' past the end returns "".
                            sql &= ",J0002 = '" & If(J0004.Trim <> "", Mid(J0004, 1, 2).Trim.Replace("'", "''"), "") & "'"
                            sql &= ",J0003 = '" & If(J0004.Trim <> "", Mid(J0004, 3, 2).Trim.Replace("'", "''"), "") & "'"
                            sql &= ",J0004 = '" & If(J0004.Trim <> "", Mid(J0004, 5, 2).Trim.Replace("'", "''"), "") & "'"

                            ' DUMMY always has eight characters, so this test depends only on
                            ' whether the offset-0 code is blank.
                            If DUMMY.Trim <> "" And J0004.Trim <> "" Then
                                ' J0010 is the 中名称 that Refer returns from 附表事業名 for this NENDO
                                ' text, 区分=2 and the trimmed code; the result has its quotes
                                ' doubled before it is embedded.
                                sql &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & LDATE & "' AND 区分=2 AND CD='" & J0004.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' With a blank code no lookup is made and J0010 becomes an empty
                                ' string.
                                sql &= ",J0010 = ''"
                            End If

                            ' J0011 to J0016 take offsets 1 to 6 of the chosen block through Val,
                            ' so blank or non-numeric text is written as 0. DIV 2 reads warik(11)
                            ' here, warik(12) for J0012, and so on to warik(16) for J0016.
                            sql &= ",J0011 = " & If(Val(DIVs) = 1, Val(warik(1)),
                                      If(Val(DIVs) = 2, Val(warik(11)),
                                      If(Val(DIVs) = 3, Val(warik(21)),
                                      If(Val(DIVs) = 4, Val(warik(31)),
                                      If(Val(DIVs) = 5, Val(warik(41)),
                                      If(Val(DIVs) = 6, Val(warik(51)),
                                      If(Val(DIVs) = 7, Val(warik(61)),
                                      If(Val(DIVs) = 8, Val(KYUFU(1)),
                                      If(Val(DIVs) = 9, Val(KYUFU(11)),
                                      If(Val(DIVs) = 10, Val(KYUFU(21)),
                                      If(Val(DIVs) = 11, Val(KYUFU(31)),
                                      If(Val(DIVs) = 12, Val(KYUFU(41)),
                                      If(Val(DIVs) = 13, Val(KYUFU(51)),
                                      If(Val(DIVs) = 14, Val(KYUFU(61)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(1)), 0)))))))))))))))
                            ' Offset 2 of the block; for DIV 8 that is KYUFU(2).
                            sql &= ",J0012 = " & If(Val(DIVs) = 1, Val(warik(2)),
                                      If(Val(DIVs) = 2, Val(warik(12)),
                                      If(Val(DIVs) = 3, Val(warik(22)),
                                      If(Val(DIVs) = 4, Val(warik(32)),
                                      If(Val(DIVs) = 5, Val(warik(42)),
                                      If(Val(DIVs) = 6, Val(warik(52)),
                                      If(Val(DIVs) = 7, Val(warik(62)),
                                      If(Val(DIVs) = 8, Val(KYUFU(2)),
                                      If(Val(DIVs) = 9, Val(KYUFU(12)),
                                      If(Val(DIVs) = 10, Val(KYUFU(22)),
                                      If(Val(DIVs) = 11, Val(KYUFU(32)),
                                      If(Val(DIVs) = 12, Val(KYUFU(42)),
                                      If(Val(DIVs) = 13, Val(KYUFU(52)),
                                      If(Val(DIVs) = 14, Val(KYUFU(62)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(2)), 0)))))))))))))))
                            sql &= ",J0013 = " & If(Val(DIVs) = 1, Val(warik(3)),
                                      If(Val(DIVs) = 2, Val(warik(13)),
                                      If(Val(DIVs) = 3, Val(warik(23)),
                                      If(Val(DIVs) = 4, Val(warik(33)),
                                      If(Val(DIVs) = 5, Val(warik(43)),
                                      If(Val(DIVs) = 6, Val(warik(53)),
                                      If(Val(DIVs) = 7, Val(warik(63)),
                                      If(Val(DIVs) = 8, Val(KYUFU(3)),
                                      If(Val(DIVs) = 9, Val(KYUFU(13)),
                                      If(Val(DIVs) = 10, Val(KYUFU(23)),
                                      If(Val(DIVs) = 11, Val(KYUFU(33)),
                                      If(Val(DIVs) = 12, Val(KYUFU(43)),
                                      If(Val(DIVs) = 13, Val(KYUFU(53)),
                                      If(Val(DIVs) = 14, Val(KYUFU(63)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(3)), 0)))))))))))))))
                            ' Offset 4 of the block; for DIV 15 that is IKENSHO(4).
                            sql &= ",J0014 = " & If(Val(DIVs) = 1, Val(warik(4)),
                                      If(Val(DIVs) = 2, Val(warik(14)),
                                      If(Val(DIVs) = 3, Val(warik(24)),
                                      If(Val(DIVs) = 4, Val(warik(34)),
                                      If(Val(DIVs) = 5, Val(warik(44)),
                                      If(Val(DIVs) = 6, Val(warik(54)),
                                      If(Val(DIVs) = 7, Val(warik(64)),
                                      If(Val(DIVs) = 8, Val(KYUFU(4)),
                                      If(Val(DIVs) = 9, Val(KYUFU(14)),
                                      If(Val(DIVs) = 10, Val(KYUFU(24)),
                                      If(Val(DIVs) = 11, Val(KYUFU(34)),
                                      If(Val(DIVs) = 12, Val(KYUFU(44)),
                                      If(Val(DIVs) = 13, Val(KYUFU(54)),
                                      If(Val(DIVs) = 14, Val(KYUFU(64)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(4)), 0)))))))))))))))
                            sql &= ",J0015 = " & If(Val(DIVs) = 1, Val(warik(5)),
                                      If(Val(DIVs) = 2, Val(warik(15)),
                                      If(Val(DIVs) = 3, Val(warik(25)),
                                      If(Val(DIVs) = 4, Val(warik(35)),
                                      If(Val(DIVs) = 5, Val(warik(45)),
                                      If(Val(DIVs) = 6, Val(warik(55)),
                                      If(Val(DIVs) = 7, Val(warik(65)),
                                      If(Val(DIVs) = 8, Val(KYUFU(5)),
                                      If(Val(DIVs) = 9, Val(KYUFU(15)),
                                      If(Val(DIVs) = 10, Val(KYUFU(25)),
                                      If(Val(DIVs) = 11, Val(KYUFU(35)),
                                      If(Val(DIVs) = 12, Val(KYUFU(45)),
                                      If(Val(DIVs) = 13, Val(KYUFU(55)),
                                      If(Val(DIVs) = 14, Val(KYUFU(65)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(5)), 0)))))))))))))))
                            sql &= ",J0016 = " & If(Val(DIVs) = 1, Val(warik(6)),
                                      If(Val(DIVs) = 2, Val(warik(16)),
                                      If(Val(DIVs) = 3, Val(warik(26)),
                                      If(Val(DIVs) = 4, Val(warik(36)),
                                      If(Val(DIVs) = 5, Val(warik(46)),
                                      If(Val(DIVs) = 6, Val(warik(56)),
                                      If(Val(DIVs) = 7, Val(warik(66)),
                                      If(Val(DIVs) = 8, Val(KYUFU(6)),
                                      If(Val(DIVs) = 9, Val(KYUFU(16)),
                                      If(Val(DIVs) = 10, Val(KYUFU(26)),
                                      If(Val(DIVs) = 11, Val(KYUFU(36)),
                                      If(Val(DIVs) = 12, Val(KYUFU(46)),
                                      If(Val(DIVs) = 13, Val(KYUFU(56)),
                                      If(Val(DIVs) = 14, Val(KYUFU(66)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(6)), 0)))))))))))))))
                            ' J0017 is offset 7 divided by 100000: "12345" gives 0.12345 and a
                            ' blank cell gives 0. The quotient is appended as unquoted text.
                            sql &= ",J0017 = " & If(Val(DIVs) = 1, Val(warik(7)) / 100000,
                                      If(Val(DIVs) = 2, Val(warik(17)) / 100000,
                                      If(Val(DIVs) = 3, Val(warik(27)) / 100000,
                                      If(Val(DIVs) = 4, Val(warik(37)) / 100000,
                                      If(Val(DIVs) = 5, Val(warik(47)) / 100000,
                                      If(Val(DIVs) = 6, Val(warik(57)) / 100000,
                                      If(Val(DIVs) = 7, Val(warik(67)) / 100000,
                                      If(Val(DIVs) = 8, Val(KYUFU(7)) / 100000,
                                      If(Val(DIVs) = 9, Val(KYUFU(17)) / 100000,
                                      If(Val(DIVs) = 10, Val(KYUFU(27)) / 100000,
                                      If(Val(DIVs) = 11, Val(KYUFU(37)) / 100000,
                                      If(Val(DIVs) = 12, Val(KYUFU(47)) / 100000,
                                      If(Val(DIVs) = 13, Val(KYUFU(57)) / 100000,
                                      If(Val(DIVs) = 14, Val(KYUFU(67)) / 100000,
                                      If(Val(DIVs) = 15, Val(IKENSHO(7)) / 100000, 0)))))))))))))))
                            ' J0018 and J0019 take offsets 8 and 9, the last two cells of the
                            ' ten-field block.
                            sql &= ",J0018 = " & If(Val(DIVs) = 1, Val(warik(8)),
                                      If(Val(DIVs) = 2, Val(warik(18)),
                                      If(Val(DIVs) = 3, Val(warik(28)),
                                      If(Val(DIVs) = 4, Val(warik(38)),
                                      If(Val(DIVs) = 5, Val(warik(48)),
                                      If(Val(DIVs) = 6, Val(warik(58)),
                                      If(Val(DIVs) = 7, Val(warik(68)),
                                      If(Val(DIVs) = 8, Val(KYUFU(8)),
                                      If(Val(DIVs) = 9, Val(KYUFU(18)),
                                      If(Val(DIVs) = 10, Val(KYUFU(28)),
                                      If(Val(DIVs) = 11, Val(KYUFU(38)),
                                      If(Val(DIVs) = 12, Val(KYUFU(48)),
                                      If(Val(DIVs) = 13, Val(KYUFU(58)),
                                      If(Val(DIVs) = 14, Val(KYUFU(68)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(8)), 0)))))))))))))))
                            sql &= ",J0019 = " & If(Val(DIVs) = 1, Val(warik(9)),
                                      If(Val(DIVs) = 2, Val(warik(19)),
                                      If(Val(DIVs) = 3, Val(warik(29)),
                                      If(Val(DIVs) = 4, Val(warik(39)),
                                      If(Val(DIVs) = 5, Val(warik(49)),
                                      If(Val(DIVs) = 6, Val(warik(59)),
                                      If(Val(DIVs) = 7, Val(warik(69)),
                                      If(Val(DIVs) = 8, Val(KYUFU(9)),
                                      If(Val(DIVs) = 9, Val(KYUFU(19)),
                                      If(Val(DIVs) = 10, Val(KYUFU(29)),
                                      If(Val(DIVs) = 11, Val(KYUFU(39)),
                                      If(Val(DIVs) = 12, Val(KYUFU(49)),
                                      If(Val(DIVs) = 13, Val(KYUFU(59)),
                                      If(Val(DIVs) = 14, Val(KYUFU(69)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(9)), 0)))))))))))))))
                            ' 入力フラグ comes from the REC=13 companion only on the DIV 7, 8 and 9
                            ' passes (NYUIN(0), NYUIN(1), NYUIN(2)); every other DIV writes 0.
                            sql &= ",入力フラグ = " & If(Val(DIVs) = 7, Val(NYUIN(0)),
                                                       If(Val(DIVs) = 8, Val(NYUIN(1)),
                                                       If(Val(DIVs) = 9, Val(NYUIN(2)), 0)))
                            ' SEL is reset to 0 on every write, whether the row already existed or
                            ' not.
                            sql &= ",SEL = 0"
                            ' CDATE is today's date converted to text by the current culture and
                            ' quoted.
                            sql &= ",CDATE = '" & Date.Today & "'"
                            ' Both KBN and CHKKEY must match. Because the key already carries
                            ' year, TCD, HCD and DIV, rerunning the same record and DIV under the
                            ' same 区分 targets the same row.
                            sql &= " WHERE "
                            sql &= "KBN = '" & KBN & "'"
                            sql &= " AND CHKKEY = '" & KEY & "'"

                            ' The result of ExecuteSql5 is converted with CInt; zero or less is
                            ' taken to mean no existing row matched, and the same values are then
                            ' inserted instead.
                            If CInt(dbj.ExecuteSql5(sql)) <= 0 Then

                                ' The column list below and the value list after it must stay in
                                ' the same order and count; adding a column means changing both,
                                ' and the UPDATE above as well.
                                sql = ""
                                sql &= "Insert Into JISY08KF711"
                                sql &= "  ("
                                sql &= "NENDO"
                                sql &= ",TUKI"
                                sql &= ",TCD"
                                sql &= ",HCD"
                                sql &= ",DIV"
                                sql &= ",KBN"
                                sql &= ",CHKKEY"
                                sql &= ",J0001"
                                sql &= ",J0002"
                                sql &= ",J0003"
                                sql &= ",J0004"
                                sql &= ",J0010"
                                sql &= ",J0011"
                                sql &= ",J0012"
                                sql &= ",J0013"
                                sql &= ",J0014"
                                sql &= ",J0015"
                                sql &= ",J0016"
                                sql &= ",J0017"
                                sql &= ",J0018"
                                sql &= ",J0019"
                                sql &= ",入力フラグ"
                                sql &= ",SEL"
                                sql &= ",CDATE"
                                ' Values follow in column order: NENDO, TUKI, TCD, HCD, DIV, KBN,
                                ' CHKKEY, J0001 to J0004, J0010, J0011 to J0019, 入力フラグ, SEL,
                                ' CDATE.
                                sql &= ") Values  ("
                                ' NENDO as quoted LDATE text, followed by a null TUKI.
                                sql &= " '" & LDATE & "'"
                                sql &= ", null"
                                ' TCD and HCD unquoted, as in the UPDATE.
                                sql &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sql &= "," & Val(JISYFDW2(2, i)).ToString("000")
                                sql &= "," & DIV
                                sql &= ", '" & g区分 & "'"
                                sql &= ",'" & KEY & "'"
                                ' The same offset-0 expression as J0001 in the UPDATE; every value
                                ' here mirrors the UPDATE so that both paths store identical rows.
                                sql &= ", '" & If(Val(DIVs) = 1, warik(0),
                                      If(Val(DIVs) = 2, warik(10),
                                      If(Val(DIVs) = 3, warik(20),
                                      If(Val(DIVs) = 4, warik(30),
                                      If(Val(DIVs) = 5, warik(40),
                                      If(Val(DIVs) = 6, warik(50),
                                      If(Val(DIVs) = 7, warik(60),
                                      If(Val(DIVs) = 8, KYUFU(0),
                                      If(Val(DIVs) = 9, KYUFU(10),
                                      If(Val(DIVs) = 10, KYUFU(20),
                                      If(Val(DIVs) = 11, KYUFU(30),
                                      If(Val(DIVs) = 12, KYUFU(40),
                                      If(Val(DIVs) = 13, KYUFU(50),
                                      If(Val(DIVs) = 14, KYUFU(60),
                                      If(Val(DIVs) = 15, IKENSHO(0), " "))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' The three two-character pieces of the offset-0 code, empty when
                                ' that code is blank.
                                sql &= ",'" & If(J0004.Trim <> "", Mid(J0004, 1, 2).Trim.Replace("'", "''"), "") & "'"
                                sql &= ",'" & If(J0004.Trim <> "", Mid(J0004, 3, 2).Trim.Replace("'", "''"), "") & "'"
                                sql &= ",'" & If(J0004.Trim <> "", Mid(J0004, 5, 2).Trim.Replace("'", "''"), "") & "'"

                                ' The same 附表事業名 lookup as in the UPDATE; an empty string when the
                                ' code is blank.
                                If DUMMY.Trim <> "" And J0004.Trim <> "" Then
                                    sql &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & LDATE & "' AND 区分=2 AND CD='" & J0004.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    sql &= ",''"
                                End If

                                ' J0011 to J0016 in column order, offsets 1 to 6 of the block,
                                ' with Val turning blank text into 0.
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(1)),
                                      If(Val(DIVs) = 2, Val(warik(11)),
                                      If(Val(DIVs) = 3, Val(warik(21)),
                                      If(Val(DIVs) = 4, Val(warik(31)),
                                      If(Val(DIVs) = 5, Val(warik(41)),
                                      If(Val(DIVs) = 6, Val(warik(51)),
                                      If(Val(DIVs) = 7, Val(warik(61)),
                                      If(Val(DIVs) = 8, Val(KYUFU(1)),
                                      If(Val(DIVs) = 9, Val(KYUFU(11)),
                                      If(Val(DIVs) = 10, Val(KYUFU(21)),
                                      If(Val(DIVs) = 11, Val(KYUFU(31)),
                                      If(Val(DIVs) = 12, Val(KYUFU(41)),
                                      If(Val(DIVs) = 13, Val(KYUFU(51)),
                                      If(Val(DIVs) = 14, Val(KYUFU(61)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(1)), 0)))))))))))))))
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(2)),
                                      If(Val(DIVs) = 2, Val(warik(12)),
                                      If(Val(DIVs) = 3, Val(warik(22)),
                                      If(Val(DIVs) = 4, Val(warik(32)),
                                      If(Val(DIVs) = 5, Val(warik(42)),
                                      If(Val(DIVs) = 6, Val(warik(52)),
                                      If(Val(DIVs) = 7, Val(warik(62)),
                                      If(Val(DIVs) = 8, Val(KYUFU(2)),
                                      If(Val(DIVs) = 9, Val(KYUFU(12)),
                                      If(Val(DIVs) = 10, Val(KYUFU(22)),
                                      If(Val(DIVs) = 11, Val(KYUFU(32)),
                                      If(Val(DIVs) = 12, Val(KYUFU(42)),
                                      If(Val(DIVs) = 13, Val(KYUFU(52)),
                                      If(Val(DIVs) = 14, Val(KYUFU(62)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(2)), 0)))))))))))))))
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(3)),
                                      If(Val(DIVs) = 2, Val(warik(13)),
                                      If(Val(DIVs) = 3, Val(warik(23)),
                                      If(Val(DIVs) = 4, Val(warik(33)),
                                      If(Val(DIVs) = 5, Val(warik(43)),
                                      If(Val(DIVs) = 6, Val(warik(53)),
                                      If(Val(DIVs) = 7, Val(warik(63)),
                                      If(Val(DIVs) = 8, Val(KYUFU(3)),
                                      If(Val(DIVs) = 9, Val(KYUFU(13)),
                                      If(Val(DIVs) = 10, Val(KYUFU(23)),
                                      If(Val(DIVs) = 11, Val(KYUFU(33)),
                                      If(Val(DIVs) = 12, Val(KYUFU(43)),
                                      If(Val(DIVs) = 13, Val(KYUFU(53)),
                                      If(Val(DIVs) = 14, Val(KYUFU(63)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(3)), 0)))))))))))))))
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(4)),
                                      If(Val(DIVs) = 2, Val(warik(14)),
                                      If(Val(DIVs) = 3, Val(warik(24)),
                                      If(Val(DIVs) = 4, Val(warik(34)),
                                      If(Val(DIVs) = 5, Val(warik(44)),
                                      If(Val(DIVs) = 6, Val(warik(54)),
                                      If(Val(DIVs) = 7, Val(warik(64)),
                                      If(Val(DIVs) = 8, Val(KYUFU(4)),
                                      If(Val(DIVs) = 9, Val(KYUFU(14)),
                                      If(Val(DIVs) = 10, Val(KYUFU(24)),
                                      If(Val(DIVs) = 11, Val(KYUFU(34)),
                                      If(Val(DIVs) = 12, Val(KYUFU(44)),
                                      If(Val(DIVs) = 13, Val(KYUFU(54)),
                                      If(Val(DIVs) = 14, Val(KYUFU(64)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(4)), 0)))))))))))))))
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(5)),
                                      If(Val(DIVs) = 2, Val(warik(15)),
                                      If(Val(DIVs) = 3, Val(warik(25)),
                                      If(Val(DIVs) = 4, Val(warik(35)),
                                      If(Val(DIVs) = 5, Val(warik(45)),
                                      If(Val(DIVs) = 6, Val(warik(55)),
                                      If(Val(DIVs) = 7, Val(warik(65)),
                                      If(Val(DIVs) = 8, Val(KYUFU(5)),
                                      If(Val(DIVs) = 9, Val(KYUFU(15)),
                                      If(Val(DIVs) = 10, Val(KYUFU(25)),
                                      If(Val(DIVs) = 11, Val(KYUFU(35)),
                                      If(Val(DIVs) = 12, Val(KYUFU(45)),
                                      If(Val(DIVs) = 13, Val(KYUFU(55)),
                                      If(Val(DIVs) = 14, Val(KYUFU(65)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(5)), 0)))))))))))))))
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(6)),
                                      If(Val(DIVs) = 2, Val(warik(16)),
                                      If(Val(DIVs) = 3, Val(warik(26)),
                                      If(Val(DIVs) = 4, Val(warik(36)),
                                      If(Val(DIVs) = 5, Val(warik(46)),
                                      If(Val(DIVs) = 6, Val(warik(56)),
                                      If(Val(DIVs) = 7, Val(warik(66)),
                                      If(Val(DIVs) = 8, Val(KYUFU(6)),
                                      If(Val(DIVs) = 9, Val(KYUFU(16)),
                                      If(Val(DIVs) = 10, Val(KYUFU(26)),
                                      If(Val(DIVs) = 11, Val(KYUFU(36)),
                                      If(Val(DIVs) = 12, Val(KYUFU(46)),
                                      If(Val(DIVs) = 13, Val(KYUFU(56)),
                                      If(Val(DIVs) = 14, Val(KYUFU(66)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(6)), 0)))))))))))))))
                                ' J0017, offset 7 divided by 100000, matching the UPDATE.
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(7)) / 100000,
                                      If(Val(DIVs) = 2, Val(warik(17)) / 100000,
                                      If(Val(DIVs) = 3, Val(warik(27)) / 100000,
                                      If(Val(DIVs) = 4, Val(warik(37)) / 100000,
                                      If(Val(DIVs) = 5, Val(warik(47)) / 100000,
                                      If(Val(DIVs) = 6, Val(warik(57)) / 100000,
                                      If(Val(DIVs) = 7, Val(warik(67)) / 100000,
                                      If(Val(DIVs) = 8, Val(KYUFU(7)) / 100000,
                                      If(Val(DIVs) = 9, Val(KYUFU(17)) / 100000,
                                      If(Val(DIVs) = 10, Val(KYUFU(27)) / 100000,
                                      If(Val(DIVs) = 11, Val(KYUFU(37)) / 100000,
                                      If(Val(DIVs) = 12, Val(KYUFU(47)) / 100000,
                                      If(Val(DIVs) = 13, Val(KYUFU(57)) / 100000,
                                      If(Val(DIVs) = 14, Val(KYUFU(67)) / 100000,
                                      If(Val(DIVs) = 15, Val(IKENSHO(7)) / 100000, 0)))))))))))))))
                                ' J0018 and J0019, offsets 8 and 9.
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(8)),
                                      If(Val(DIVs) = 2, Val(warik(18)),
                                      If(Val(DIVs) = 3, Val(warik(28)),
                                      If(Val(DIVs) = 4, Val(warik(38)),
                                      If(Val(DIVs) = 5, Val(warik(48)),
                                      If(Val(DIVs) = 6, Val(warik(58)),
                                      If(Val(DIVs) = 7, Val(warik(68)),
                                      If(Val(DIVs) = 8, Val(KYUFU(8)),
                                      If(Val(DIVs) = 9, Val(KYUFU(18)),
                                      If(Val(DIVs) = 10, Val(KYUFU(28)),
                                      If(Val(DIVs) = 11, Val(KYUFU(38)),
                                      If(Val(DIVs) = 12, Val(KYUFU(48)),
                                      If(Val(DIVs) = 13, Val(KYUFU(58)),
                                      If(Val(DIVs) = 14, Val(KYUFU(68)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(8)), 0)))))))))))))))
                                sql &= "," & If(Val(DIVs) = 1, Val(warik(9)),
                                      If(Val(DIVs) = 2, Val(warik(19)),
                                      If(Val(DIVs) = 3, Val(warik(29)),
                                      If(Val(DIVs) = 4, Val(warik(39)),
                                      If(Val(DIVs) = 5, Val(warik(49)),
                                      If(Val(DIVs) = 6, Val(warik(59)),
                                      If(Val(DIVs) = 7, Val(warik(69)),
                                      If(Val(DIVs) = 8, Val(KYUFU(9)),
                                      If(Val(DIVs) = 9, Val(KYUFU(19)),
                                      If(Val(DIVs) = 10, Val(KYUFU(29)),
                                      If(Val(DIVs) = 11, Val(KYUFU(39)),
                                      If(Val(DIVs) = 12, Val(KYUFU(49)),
                                      If(Val(DIVs) = 13, Val(KYUFU(59)),
                                      If(Val(DIVs) = 14, Val(KYUFU(69)),
                                      If(Val(DIVs) = 15, Val(IKENSHO(9)), 0)))))))))))))))
                                ' 入力フラグ from NYUIN only for DIV 7 to 9, 0 otherwise.
                                sql &= "," & If(Val(DIVs) = 7, Val(NYUIN(0)),
                                                     If(Val(DIVs) = 8, Val(NYUIN(1)),
                                                     If(Val(DIVs) = 9, Val(NYUIN(2)), 0)))
                                ' SEL starts at 0 for inserted rows, as the UPDATE sets it.
                                sql &= "," & "0"
                                sql &= ", '" & Date.Today & "'"
                                sql &= ")"

                                ' The INSERT's result is not acted on; the scan continues with the
                                ' next row either way.
                                If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                                End If

                            End If
                        End If
                    End If
                Next

                ' Next block; once DIV reaches 16 the Do Until condition ends the outer loop.
                DIV = DIV + 1

            Loop

        Catch ex As Exception
            ' Rethrows with the method name and g区分 in front of the original message and keeps the
            ' original exception as the inner one; rows written on earlier passes are not reversed
            ' by this method.
            Throw New Exception("DJIY070112F11(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached only when all fifteen passes finished without an exception.
        DJIY070112F11 = True
    End Function


End Class
