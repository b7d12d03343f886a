' Copies records from the in-memory two-dimensional work array JISYFDW2 into table JISY08F121Z,
' using dbj.ExecuteSql5 for every write. The second index of JISYFDW2 selects a record and the
' first index selects a field of that record. For each DIVNO from 1 to 15 the code scans the
' records in order. It keeps Y07011FZ records of type 01 whose year lies in the requested range
' and whose HCD passes ワーク有, then fetches the matching REC=02 and REC=03 records through ワーク参照1.
' DIVNO picks which block of fields feeds the output columns, so one source record can produce up
' to 15 rows, each keyed by CHKKEY and written as an UPDATE with an INSERT fallback.
Option Explicit On
Option Strict Off

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes a start year, an end year and a prefecture number, and writes one JISY08F121Z row per
    ''' qualifying record and DIV. It returns False only when JISYFDW2 is Nothing, returns True once
    ''' every pass has finished, and rethrows any failure as a wrapped exception. JISYFDW2 must
    ''' already be filled before the call, because the function reads it without loading it.
    ''' </summary>
    Function DJIY07011FZ11(ByVal g開始年度 As String,
                        ByVal g終了年度 As String,
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result starts as False and is set to True only at the end, after both loops have
        ' completed. The early exit jumps past that assignment.
        Dim RtnCode As Boolean = False

        Try

            ' Without the array there is nothing to copy. The jump to EXIT_PROC returns False
            ' without touching the database.
            If JISYFDW2 Is Nothing Then
                RtnCode = False
                GoTo EXIT_PROC
            End If

            ' One buffer is reused for each UPDATE and for each INSERT. It is reset to an empty
            ' string before each new statement is built.
            Dim SQL As String = ""

            ' The outer loop runs over DIV, so the whole array is rescanned 15 times. All DIV 1
            ' rows for every record are written first, then all DIV 2 rows, and so on. Each pass
            ' calls ワーク有 and ワーク参照1 again for the same record.
            For DIVNO As Integer = 1 To 15
                For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    Dim YYMMDD As String
                    Dim 年度 As String
                    Dim 償却率データ() As String
                    Dim 種類() As String
                    ' The first record whose year field is Nothing or empty ends the scan for this
                    ' DIV. Any records stored after such a gap are never read.
                    If JISYFDW2(0, I) Is Nothing Then
                        Exit For
                    ElseIf JISYFDW2(0, I) = "" Then
                        Exit For
                    Else
                        '値の格納
                        '耐用年数データ()
                        Dim 耐用年数データ() As String = {JISYFDW2(8, I), JISYFDW2(9, I), JISYFDW2(10, I), JISYFDW2(11, I), JISYFDW2(12, I), JISYFDW2(13, I), JISYFDW2(14, I), JISYFDW2(15, I), JISYFDW2(16, I), JISYFDW2(17, I), JISYFDW2(18, I), JISYFDW2(19, I), JISYFDW2(20, I), JISYFDW2(21, I), JISYFDW2(22, I), JISYFDW2(23, I), JISYFDW2(24, I), JISYFDW2(25, I), JISYFDW2(26, I), JISYFDW2(27, I), JISYFDW2(28, I), JISYFDW2(29, I), JISYFDW2(30, I), JISYFDW2(31, I), JISYFDW2(32, I), JISYFDW2(33, I), JISYFDW2(34, I), JISYFDW2(35, I), JISYFDW2(36, I), JISYFDW2(37, I), JISYFDW2(38, I), JISYFDW2(39, I), JISYFDW2(40, I), JISYFDW2(41, I), JISYFDW2(42, I), JISYFDW2(43, I), JISYFDW2(44, I), JISYFDW2(45, I), JISYFDW2(46, I), JISYFDW2(47, I), JISYFDW2(48, I), JISYFDW2(49, I), JISYFDW2(50, I), JISYFDW2(51, I), JISYFDW2(52, I), JISYFDW2(53, I), JISYFDW2(54, I), JISYFDW2(55, I), JISYFDW2(56, I), JISYFDW2(57, I), JISYFDW2(58, I), JISYFDW2(59, I), JISYFDW2(60, I), JISYFDW2(61, I), JISYFDW2(62, I), JISYFDW2(63, I), JISYFDW2(64, I), JISYFDW2(65, I), JISYFDW2(66, I), JISYFDW2(67, I), JISYFDW2(68, I), JISYFDW2(69, I), JISYFDW2(70, I), JISYFDW2(71, I), JISYFDW2(72, I), JISYFDW2(73, I), JISYFDW2(74, I), JISYFDW2(75, I), JISYFDW2(76, I), JISYFDW2(77, I), JISYFDW2(78, I), JISYFDW2(79, I), JISYFDW2(80, I), JISYFDW2(81, I), JISYFDW2(82, I), JISYFDW2(83, I), JISYFDW2(84, I), JISYFDW2(85, I), JISYFDW2(86, I), JISYFDW2(87, I)}
                        ' The two-digit year field is turned into a January 1 date string. For
                        ' example, "25" gives 25 + 2000 = 2025 and then "20250101". Val returns 0
                        ' for text that is not numeric, so such a field yields "20000101".
                        YYMMDD = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") + "0101"
                        年度 = DateTime.Parse(YYMMDD.Substring(0, 4) + "/" + YYMMDD.Substring(4, 2) + "/" + YYMMDD.Substring(6, 2))
                        ' Only type-01 records of form Y07011FZ are processed; the REC 02 and 03
                        ' records are only read through ワーク参照1 below. 年度 and the two limits are
                        ' all strings here, so the range test compares text. The caller must
                        ' therefore pass the limits in the same text form as the converted date.
                        If JISYFDW2(7, I) = "Y07011FZ" And JISYFDW2(3, I) = "01" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                            Dim 都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            Dim DIV As String = CStr(DIVNO)
                            ' The key joins the year, six zeros, the prefecture number, the
                            ' three-digit HCD and the two-digit DIV. For example, year 2025,
                            ' prefecture "13", HCD "5" and DIV 1 give "2025" + "000000" + "13" +
                            ' "005" + "01" = "20250000001300501". The key therefore differs for
                            ' each DIV of the same record.
                            Dim CHKKEY As String = Date.Parse(年度).ToString("yyyy") + "000000" + 都道府県番号 + Val(JISYFDW2(2, I)).ToString("000") + Integer.Parse(DIV).ToString("00")
                            ' A record is written only when ワーク有 returns True for its HCD against
                            ' 保険者マスタ with SEL=1. Otherwise no row is written for it in this pass.
                            ' The two lookups below use the same year, TCD and HCD as the current
                            ' record and are passed I + 1, the index of the next record.
                            If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "SEL=1") = True Then
                                '種類データ()
                                種類 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011FZ AND REC=02 AND NENDO=" + JISYFDW2(0, I) + " AND TCD=" + JISYFDW2(1, I) + " AND HCD=" + JISYFDW2(2, I), I + 1)
                                '償却率データ()
                                償却率データ = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011FZ AND REC=03 AND NENDO=" + JISYFDW2(0, I) + " AND TCD=" + JISYFDW2(1, I) + " AND HCD=" + JISYFDW2(2, I), I + 1)
                                ' Each source array is read in blocks of ten fields. Field 0 of a
                                ' block is the code, fields 1 to 6 feed J0011 to J0016, field 7
                                ' feeds J0017, and fields 8 and 9 feed J0018 and J0019. DIV 1 to 7
                                ' use block DIV−1 of the 耐用年数データ array, DIV 8 to 14 use block
                                ' DIV−8 of 種類, and DIV 15 uses block 0 of 償却率データ. For example, DIV
                                ' 9 reads 種類(10). The If operator evaluates only the chosen
                                ' branch, so only that array is indexed.
                                Dim KNo As String = If(DIV = 1, 耐用年数データ(0),
                            If(DIV = 2, 耐用年数データ(10),
                            If(DIV = 3, 耐用年数データ(20),
                            If(DIV = 4, 耐用年数データ(30),
                            If(DIV = 5, 耐用年数データ(40),
                            If(DIV = 6, 耐用年数データ(50),
                            If(DIV = 7, 耐用年数データ(60),
                            If(DIV = 8, 種類(0),
                            If(DIV = 9, 種類(10),
                            If(DIV = 10, 種類(20),
                            If(DIV = 11, 種類(30),
                            If(DIV = 12, 種類(40),
                            If(DIV = 13, 種類(50),
                            If(DIV = 14, 種類(60),
                            If(DIV = 15, 償却率データ(0), " ")))))))))))))))
                                ' An UPDATE is tried first, matched on CHKKEY alone. Re-running
                                ' the function for the same years therefore overwrites existing
                                ' rows instead of adding new ones.
                                SQL = ""
                                SQL = SQL + "UPDATE JISY08F121Z"
                                SQL = SQL + "   SET "
                                ' 年度 holds the implicit Date-to-String conversion of the parsed
                                ' date, so its text follows the current culture. The same text is
                                ' also used in the 附表事業名 lookup.
                                SQL = SQL + "NENDO = '" + 年度 + "'"
                                SQL = SQL + ",TUKI = null"
                                ' TCD comes from the parameter and not from field 1 of the record.
                                ' It is placed into the SQL without quotes.
                                SQL = SQL + ",TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ' HCD is written as three digits. For example, "5" becomes "005",
                                ' and a value that is not numeric becomes "000".
                                SQL = SQL + ",HCD = " + Val(JISYFDW2(2, I)).ToString("000")
                                SQL = SQL + ",DIV = " & DIVNO
                                SQL = SQL + ",CHKKEY = '" + SqlStr(CHKKEY) + "'"
                                ' The trimmed code is stored whole and then split into
                                ' two-character pieces for J0002 to J0004. For example, "010203"
                                ' gives "01", "02" and "03". A blank code leaves all four columns
                                ' empty.
                                SQL = SQL + ",J0001 = '" + SqlStr(KNo.Trim) + "'"
                                SQL = SQL + ",J0002 = '" + SqlStr(If(KNo.Trim <> "", Mid(KNo, 1, 2).Trim, "")) + "'"
                                SQL = SQL + ",J0003 = '" + SqlStr(If(KNo.Trim <> "", Mid(KNo, 3, 2).Trim, "")) + "'"
                                SQL = SQL + ",J0004 = '" + SqlStr(If(KNo.Trim <> "", Mid(KNo, 5, 2).Trim, "")) + "'"
                                ' YYMMDD is always eight characters at this point, so only a blank
                                ' code selects the empty J0010. Otherwise the 中名称 value from 附表事業名
                                ' is looked up for this year, 区分=2 and the code.
                                If YYMMDD.Trim <> "" And KNo.Trim <> "" Then
                                    SQL = SQL + ",J0010 = '" + SqlStr(Refer("附表事業名", "中名称", "NENDO='" + 年度 + "' AND 区分=2 AND CD='" + SqlStr(KNo.Trim) + "'")) + "'"
                                Else
                                    SQL = SQL + ",J0010 = ''"
                                End If
                                ' J0011 to J0016 take fields 1 to 6 of the block chosen for this
                                ' DIV. Val turns empty or non-numeric text into 0, and a value
                                ' like "12abc" into 12. The trailing 0 is never reached, because
                                ' DIV is always between 1 and 15.
                                SQL = SQL + ",J0011 = " & If(DIV = 1, Val(耐用年数データ(1)),
                            If(DIV = 2, Val(耐用年数データ(11)),
                            If(DIV = 3, Val(耐用年数データ(21)),
                            If(DIV = 4, Val(耐用年数データ(31)),
                            If(DIV = 5, Val(耐用年数データ(41)),
                            If(DIV = 6, Val(耐用年数データ(51)),
                            If(DIV = 7, Val(耐用年数データ(61)),
                            If(DIV = 8, Val(種類(1)),
                            If(DIV = 9, Val(種類(11)),
                            If(DIV = 10, Val(種類(21)),
                            If(DIV = 11, Val(種類(31)),
                            If(DIV = 12, Val(種類(41)),
                            If(DIV = 13, Val(種類(51)),
                            If(DIV = 14, Val(種類(61)),
                            If(DIV = 15, Val(償却率データ(1)), 0)))))))))))))))
                                SQL = SQL + ",J0012 = " & If(DIV = 1, Val(耐用年数データ(2)),
                            If(DIV = 2, Val(耐用年数データ(12)),
                            If(DIV = 3, Val(耐用年数データ(22)),
                            If(DIV = 4, Val(耐用年数データ(32)),
                            If(DIV = 5, Val(耐用年数データ(42)),
                            If(DIV = 6, Val(耐用年数データ(52)),
                            If(DIV = 7, Val(耐用年数データ(62)),
                            If(DIV = 8, Val(種類(2)),
                            If(DIV = 9, Val(種類(12)),
                            If(DIV = 10, Val(種類(22)),
                            If(DIV = 11, Val(種類(32)),
                            If(DIV = 12, Val(種類(42)),
                            If(DIV = 13, Val(種類(52)),
                            If(DIV = 14, Val(種類(62)),
                            If(DIV = 15, Val(償却率データ(2)), 0)))))))))))))))
                                SQL = SQL + ",J0013 = " & If(DIV = 1, Val(耐用年数データ(3)),
                            If(DIV = 2, Val(耐用年数データ(13)),
                            If(DIV = 3, Val(耐用年数データ(23)),
                            If(DIV = 4, Val(耐用年数データ(33)),
                            If(DIV = 5, Val(耐用年数データ(43)),
                            If(DIV = 6, Val(耐用年数データ(53)),
                            If(DIV = 7, Val(耐用年数データ(63)),
                            If(DIV = 8, Val(種類(3)),
                            If(DIV = 9, Val(種類(13)),
                            If(DIV = 10, Val(種類(23)),
                            If(DIV = 11, Val(種類(33)),
                            If(DIV = 12, Val(種類(43)),
                            If(DIV = 13, Val(種類(53)),
                            If(DIV = 14, Val(種類(63)),
                            If(DIV = 15, Val(償却率データ(3)), 0)))))))))))))))
                                SQL = SQL + ",J0014 = " & If(DIV = 1, Val(耐用年数データ(4)),
                            If(DIV = 2, Val(耐用年数データ(14)),
                            If(DIV = 3, Val(耐用年数データ(24)),
                            If(DIV = 4, Val(耐用年数データ(34)),
                            If(DIV = 5, Val(耐用年数データ(44)),
                            If(DIV = 6, Val(耐用年数データ(54)),
                            If(DIV = 7, Val(耐用年数データ(64)),
                            If(DIV = 8, Val(種類(4)),
                            If(DIV = 9, Val(種類(14)),
                            If(DIV = 10, Val(種類(24)),
                            If(DIV = 11, Val(種類(34)),
                            If(DIV = 12, Val(種類(44)),
                            If(DIV = 13, Val(種類(54)),
                            If(DIV = 14, Val(種類(64)),
                            If(DIV = 15, Val(償却率データ(4)), 0)))))))))))))))
                                SQL = SQL + ",J0015 = " & If(DIV = 1, Val(耐用年数データ(5)),
                            If(DIV = 2, Val(耐用年数データ(15)),
                            If(DIV = 3, Val(耐用年数データ(25)),
                            If(DIV = 4, Val(耐用年数データ(35)),
                            If(DIV = 5, Val(耐用年数データ(45)),
                            If(DIV = 6, Val(耐用年数データ(55)),
                            If(DIV = 7, Val(耐用年数データ(65)),
                            If(DIV = 8, Val(種類(5)),
                            If(DIV = 9, Val(種類(15)),
                            If(DIV = 10, Val(種類(25)),
                            If(DIV = 11, Val(種類(35)),
                            If(DIV = 12, Val(種類(45)),
                            If(DIV = 13, Val(種類(55)),
                            If(DIV = 14, Val(種類(65)),
                            If(DIV = 15, Val(償却率データ(5)), 0)))))))))))))))
                                SQL = SQL + ",J0016 = " & If(DIV = 1, Val(耐用年数データ(6)),
                            If(DIV = 2, Val(耐用年数データ(16)),
                            If(DIV = 3, Val(耐用年数データ(26)),
                            If(DIV = 4, Val(耐用年数データ(36)),
                            If(DIV = 5, Val(耐用年数データ(46)),
                            If(DIV = 6, Val(耐用年数データ(56)),
                            If(DIV = 7, Val(耐用年数データ(66)),
                            If(DIV = 8, Val(種類(6)),
                            If(DIV = 9, Val(種類(16)),
                            If(DIV = 10, Val(種類(26)),
                            If(DIV = 11, Val(種類(36)),
                            If(DIV = 12, Val(種類(46)),
                            If(DIV = 13, Val(種類(56)),
                            If(DIV = 14, Val(種類(66)),
                            If(DIV = 15, Val(償却率データ(6)), 0)))))))))))))))
                                ' J0017 is stored scaled down by 100000. For example, "12345" is
                                ' written as 0.12345 and "100000" as 1.
                                SQL = SQL + ",J0017 = " & If(DIV = 1, Val(耐用年数データ(7)) / 100000,
                            If(DIV = 2, Val(耐用年数データ(17)) / 100000,
                            If(DIV = 3, Val(耐用年数データ(27)) / 100000,
                            If(DIV = 4, Val(耐用年数データ(37)) / 100000,
                            If(DIV = 5, Val(耐用年数データ(47)) / 100000,
                            If(DIV = 6, Val(耐用年数データ(57)) / 100000,
                            If(DIV = 7, Val(耐用年数データ(67)) / 100000,
                            If(DIV = 8, Val(種類(7)) / 100000,
                            If(DIV = 9, Val(種類(17)) / 100000,
                            If(DIV = 10, Val(種類(27)) / 100000,
                            If(DIV = 11, Val(種類(37)) / 100000,
                            If(DIV = 12, Val(種類(47)) / 100000,
                            If(DIV = 13, Val(種類(57)) / 100000,
                            If(DIV = 14, Val(種類(67)) / 100000,
                            If(DIV = 15, Val(償却率データ(7)) / 100000, 0)))))))))))))))
                                ' J0018 and J0019 take fields 8 and 9 of the same block, so every
                                ' block is read up to its tenth field.
                                SQL = SQL + ",J0018 = " & If(DIV = 1, Val(耐用年数データ(8)),
                            If(DIV = 2, Val(耐用年数データ(18)),
                            If(DIV = 3, Val(耐用年数データ(28)),
                            If(DIV = 4, Val(耐用年数データ(38)),
                            If(DIV = 5, Val(耐用年数データ(48)),
                            If(DIV = 6, Val(耐用年数データ(58)),
                            If(DIV = 7, Val(耐用年数データ(68)),
                            If(DIV = 8, Val(種類(8)),
                            If(DIV = 9, Val(種類(18)),
                            If(DIV = 10, Val(種類(28)),
                            If(DIV = 11, Val(種類(38)),
                            If(DIV = 12, Val(種類(48)),
                            If(DIV = 13, Val(種類(58)),
                            If(DIV = 14, Val(種類(68)),
                            If(DIV = 15, Val(償却率データ(8)), 0)))))))))))))))
                                SQL = SQL + ",J0019 = " & If(DIV = 1, Val(耐用年数データ(9)),
                            If(DIV = 2, Val(耐用年数データ(19)),
                            If(DIV = 3, Val(耐用年数データ(29)),
                            If(DIV = 4, Val(耐用年数データ(39)),
                            If(DIV = 5, Val(耐用年数データ(49)),
                            If(DIV = 6, Val(耐用年数データ(59)),
                            If(DIV = 7, Val(耐用年数データ(69)),
                            If(DIV = 8, Val(種類(9)),
                            If(DIV = 9, Val(種類(19)),
                            If(DIV = 10, Val(種類(29)),
                            If(DIV = 11, Val(種類(39)),
                            If(DIV = 12, Val(種類(49)),
                            If(DIV = 13, Val(種類(59)),
                            If(DIV = 14, Val(種類(69)),
                            If(DIV = 15, Val(償却率データ(9)), 0)))))))))))))))
                                ' J0161 is not taken from the block. It always comes from 償却率データ
                                ' at index 9 + DIV, so DIV 1 reads index 10 and DIV 15 reads index
                                ' 24. The REC=03 array must therefore hold at least 10 + DIV
                                ' values for each DIV that is written.
                                SQL = SQL + ",J0161 = " & If(DIV = 1, Val(償却率データ(10)),
                            If(DIV = 2, Val(償却率データ(11)),
                            If(DIV = 3, Val(償却率データ(12)),
                            If(DIV = 4, Val(償却率データ(13)),
                            If(DIV = 5, Val(償却率データ(14)),
                            If(DIV = 6, Val(償却率データ(15)),
                            If(DIV = 7, Val(償却率データ(16)),
                            If(DIV = 8, Val(償却率データ(17)),
                            If(DIV = 9, Val(償却率データ(18)),
                            If(DIV = 10, Val(償却率データ(19)),
                            If(DIV = 11, Val(償却率データ(20)),
                            If(DIV = 12, Val(償却率データ(21)),
                            If(DIV = 13, Val(償却率データ(22)),
                            If(DIV = 14, Val(償却率データ(23)),
                            If(DIV = 15, Val(償却率データ(24)), 0)))))))))))))))
                                ' Every written row is reset to SEL 0. CDATE gets today's date as
                                ' text in the current culture.
                                SQL = SQL + ",SEL = 0"
                                SQL = SQL + ",CDATE = '" & DateTime.Today & "'"
                                SQL = SQL + " WHERE "
                                SQL = SQL + "CHKKEY = '" + SqlStr(CHKKEY) + "'"
                                ' The return value of ExecuteSql5 is converted to Integer. A
                                ' result of zero or less is taken to mean no row had this CHKKEY,
                                ' and an INSERT is then built from the same values.
                                If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                                    SQL = ""
                                    ' The column list below and the value list after "Values" must
                                    ' stay in the same order and have the same count, because
                                    ' values are matched to columns by position.
                                    SQL = SQL + "Insert Into JISY08F121Z"
                                    SQL = SQL + "  ("
                                    SQL = SQL + "NENDO"
                                    SQL = SQL + ",TUKI"
                                    SQL = SQL + ",TCD"
                                    SQL = SQL + ",HCD"
                                    SQL = SQL + ",DIV"
                                    SQL = SQL + ",CHKKEY"
                                    SQL = SQL + ",J0001"
                                    SQL = SQL + ",J0002"
                                    SQL = SQL + ",J0003"
                                    SQL = SQL + ",J0004"
                                    SQL = SQL + ",J0010"
                                    SQL = SQL + ",J0011"
                                    SQL = SQL + ",J0012"
                                    SQL = SQL + ",J0013"
                                    SQL = SQL + ",J0014"
                                    SQL = SQL + ",J0015"
                                    SQL = SQL + ",J0016"
                                    SQL = SQL + ",J0017"
                                    SQL = SQL + ",J0018"
                                    SQL = SQL + ",J0019"
                                    SQL = SQL + ",J0161"
                                    SQL = SQL + ",SEL"
                                    SQL = SQL + ",CDATE"
                                    SQL = SQL + ") Values  ("
                                    ' The year text, the null month, TCD and HCD are built exactly
                                    ' as in the UPDATE. This keeps an inserted row identical to
                                    ' what the UPDATE would have written.
                                    SQL = SQL + " '" + 年度 + "'"
                                    SQL = SQL + ", null"
                                    SQL = SQL + "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                    SQL = SQL + "," & Val(JISYFDW2(2, I)).ToString("000")
                                    SQL = SQL + "," & DIVNO
                                    ' The same CHKKEY is stored, so the next run's UPDATE finds
                                    ' this row.
                                    SQL = SQL + ",'" + SqlStr(CHKKEY) + "'"
                                    ' The code and its three two-character pieces follow the same
                                    ' rules as J0001 to J0004 in the UPDATE.
                                    SQL = SQL + ", '" + SqlStr(KNo.Trim) + "'"
                                    SQL = SQL + ",'" + SqlStr(If(KNo.Trim <> "", Mid(KNo, 1, 2).Trim, "")) + "'"
                                    SQL = SQL + ",'" + SqlStr(If(KNo.Trim <> "", Mid(KNo, 3, 2).Trim, "")) + "'"
                                    SQL = SQL + ",'" + SqlStr(If(KNo.Trim <> "", Mid(KNo, 5, 2).Trim, "")) + "'"
                                    ' This is the same J0010 lookup as in the UPDATE, with an
                                    ' empty string when the code is blank.
                                    If YYMMDD.Trim <> "" And KNo.Trim <> "" Then
                                        SQL = SQL + ", '" + SqlStr(Refer("附表事業名", "中名称", "NENDO='" + 年度 + "' AND 区分=2 AND CD='" + SqlStr(KNo.Trim) + "'")) + "'"
                                    Else
                                        SQL = SQL + ",''"
                                    End If
                                    ' These values fill J0011 to J0016 in order, using the same
                                    ' block selection as the UPDATE.
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(1)),
                            If(DIV = 2, Val(耐用年数データ(11)),
                            If(DIV = 3, Val(耐用年数データ(21)),
                            If(DIV = 4, Val(耐用年数データ(31)),
                            If(DIV = 5, Val(耐用年数データ(41)),
                            If(DIV = 6, Val(耐用年数データ(51)),
                            If(DIV = 7, Val(耐用年数データ(61)),
                            If(DIV = 8, Val(種類(1)),
                            If(DIV = 9, Val(種類(11)),
                            If(DIV = 10, Val(種類(21)),
                            If(DIV = 11, Val(種類(31)),
                            If(DIV = 12, Val(種類(41)),
                            If(DIV = 13, Val(種類(51)),
                            If(DIV = 14, Val(種類(61)),
                            If(DIV = 15, Val(償却率データ(1)), 0)))))))))))))))
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(2)),
                            If(DIV = 2, Val(耐用年数データ(12)),
                            If(DIV = 3, Val(耐用年数データ(22)),
                            If(DIV = 4, Val(耐用年数データ(32)),
                            If(DIV = 5, Val(耐用年数データ(42)),
                            If(DIV = 6, Val(耐用年数データ(52)),
                            If(DIV = 7, Val(耐用年数データ(62)),
                            If(DIV = 8, Val(種類(2)),
                            If(DIV = 9, Val(種類(12)),
                            If(DIV = 10, Val(種類(22)),
                            If(DIV = 11, Val(種類(32)),
                            If(DIV = 12, Val(種類(42)),
                            If(DIV = 13, Val(種類(52)),
                            If(DIV = 14, Val(種類(62)),
                            If(DIV = 15, Val(償却率データ(2)), 0)))))))))))))))
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(3)),
                            If(DIV = 2, Val(耐用年数データ(13)),
                            If(DIV = 3, Val(耐用年数データ(23)),
                            If(DIV = 4, Val(耐用年数データ(33)),
                            If(DIV = 5, Val(耐用年数データ(43)),
                            If(DIV = 6, Val(耐用年数データ(53)),
                            If(DIV = 7, Val(耐用年数データ(63)),
                            If(DIV = 8, Val(種類(3)),
                            If(DIV = 9, Val(種類(13)),
                            If(DIV = 10, Val(種類(23)),
                            If(DIV = 11, Val(種類(33)),
                            If(DIV = 12, Val(種類(43)),
                            If(DIV = 13, Val(種類(53)),
                            If(DIV = 14, Val(種類(63)),
                            If(DIV = 15, Val(償却率データ(3)), 0)))))))))))))))
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(4)),
                            If(DIV = 2, Val(耐用年数データ(14)),
                            If(DIV = 3, Val(耐用年数データ(24)),
                            If(DIV = 4, Val(耐用年数データ(34)),
                            If(DIV = 5, Val(耐用年数データ(44)),
                            If(DIV = 6, Val(耐用年数データ(54)),
                            If(DIV = 7, Val(耐用年数データ(64)),
                            If(DIV = 8, Val(種類(4)),
                            If(DIV = 9, Val(種類(14)),
                            If(DIV = 10, Val(種類(24)),
                            If(DIV = 11, Val(種類(34)),
                            If(DIV = 12, Val(種類(44)),
                            If(DIV = 13, Val(種類(54)),
                            If(DIV = 14, Val(種類(64)),
                            If(DIV = 15, Val(償却率データ(4)), 0)))))))))))))))
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(5)),
                            If(DIV = 2, Val(耐用年数データ(15)),
                            If(DIV = 3, Val(耐用年数データ(25)),
                            If(DIV = 4, Val(耐用年数データ(35)),
                            If(DIV = 5, Val(耐用年数データ(45)),
                            If(DIV = 6, Val(耐用年数データ(55)),
                            If(DIV = 7, Val(耐用年数データ(65)),
                            If(DIV = 8, Val(種類(5)),
                            If(DIV = 9, Val(種類(15)),
                            If(DIV = 10, Val(種類(25)),
                            If(DIV = 11, Val(種類(35)),
                            If(DIV = 12, Val(種類(45)),
                            If(DIV = 13, Val(種類(55)),
                            If(DIV = 14, Val(種類(65)),
                            If(DIV = 15, Val(償却率データ(5)), 0)))))))))))))))
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(6)),
                            If(DIV = 2, Val(耐用年数データ(16)),
                            If(DIV = 3, Val(耐用年数データ(26)),
                            If(DIV = 4, Val(耐用年数データ(36)),
                            If(DIV = 5, Val(耐用年数データ(46)),
                            If(DIV = 6, Val(耐用年数データ(56)),
                            If(DIV = 7, Val(耐用年数データ(66)),
                            If(DIV = 8, Val(種類(6)),
                            If(DIV = 9, Val(種類(16)),
                            If(DIV = 10, Val(種類(26)),
                            If(DIV = 11, Val(種類(36)),
                            If(DIV = 12, Val(種類(46)),
                            If(DIV = 13, Val(種類(56)),
                            If(DIV = 14, Val(種類(66)),
                            If(DIV = 15, Val(償却率データ(6)), 0)))))))))))))))
                                    ' This is the J0017 value, with the same division by 100000 as
                                    ' in the UPDATE.
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(7)) / 100000,
                            If(DIV = 2, Val(耐用年数データ(17)) / 100000,
                            If(DIV = 3, Val(耐用年数データ(27)) / 100000,
                            If(DIV = 4, Val(耐用年数データ(37)) / 100000,
                            If(DIV = 5, Val(耐用年数データ(47)) / 100000,
                            If(DIV = 6, Val(耐用年数データ(57)) / 100000,
                            If(DIV = 7, Val(耐用年数データ(67)) / 100000,
                            If(DIV = 8, Val(種類(7)) / 100000,
                            If(DIV = 9, Val(種類(17)) / 100000,
                            If(DIV = 10, Val(種類(27)) / 100000,
                            If(DIV = 11, Val(種類(37)) / 100000,
                            If(DIV = 12, Val(種類(47)) / 100000,
                            If(DIV = 13, Val(種類(57)) / 100000,
                            If(DIV = 14, Val(種類(67)) / 100000,
                            If(DIV = 15, Val(償却率データ(7)) / 100000, 0)))))))))))))))
                                    ' These are the J0018 and J0019 values, taken from fields 8
                                    ' and 9 of the block.
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(8)),
                            If(DIV = 2, Val(耐用年数データ(18)),
                            If(DIV = 3, Val(耐用年数データ(28)),
                            If(DIV = 4, Val(耐用年数データ(38)),
                            If(DIV = 5, Val(耐用年数データ(48)),
                            If(DIV = 6, Val(耐用年数データ(58)),
                            If(DIV = 7, Val(耐用年数データ(68)),
                            If(DIV = 8, Val(種類(8)),
                            If(DIV = 9, Val(種類(18)),
                            If(DIV = 10, Val(種類(28)),
                            If(DIV = 11, Val(種類(38)),
                            If(DIV = 12, Val(種類(48)),
                            If(DIV = 13, Val(種類(58)),
                            If(DIV = 14, Val(種類(68)),
                            If(DIV = 15, Val(償却率データ(8)), 0)))))))))))))))
                                    SQL = SQL + "," & If(DIV = 1, Val(耐用年数データ(9)),
                            If(DIV = 2, Val(耐用年数データ(19)),
                            If(DIV = 3, Val(耐用年数データ(29)),
                            If(DIV = 4, Val(耐用年数データ(39)),
                            If(DIV = 5, Val(耐用年数データ(49)),
                            If(DIV = 6, Val(耐用年数データ(59)),
                            If(DIV = 7, Val(耐用年数データ(69)),
                            If(DIV = 8, Val(種類(9)),
                            If(DIV = 9, Val(種類(19)),
                            If(DIV = 10, Val(種類(29)),
                            If(DIV = 11, Val(種類(39)),
                            If(DIV = 12, Val(種類(49)),
                            If(DIV = 13, Val(種類(59)),
                            If(DIV = 14, Val(種類(69)),
                            If(DIV = 15, Val(償却率データ(9)), 0)))))))))))))))
                                    ' This is the J0161 value, taken from 償却率データ at index 9 + DIV,
                                    ' the same as in the UPDATE.
                                    SQL = SQL + "," & If(DIV = 1, Val(償却率データ(10)),
                            If(DIV = 2, Val(償却率データ(11)),
                            If(DIV = 3, Val(償却率データ(12)),
                            If(DIV = 4, Val(償却率データ(13)),
                            If(DIV = 5, Val(償却率データ(14)),
                            If(DIV = 6, Val(償却率データ(15)),
                            If(DIV = 7, Val(償却率データ(16)),
                            If(DIV = 8, Val(償却率データ(17)),
                            If(DIV = 9, Val(償却率データ(18)),
                            If(DIV = 10, Val(償却率データ(19)),
                            If(DIV = 11, Val(償却率データ(20)),
                            If(DIV = 12, Val(償却率データ(21)),
                            If(DIV = 13, Val(償却率データ(22)),
                            If(DIV = 14, Val(償却率データ(23)),
                            If(DIV = 15, Val(償却率データ(24)), 0)))))))))))))))
                                    ' The SEL and CDATE values match the UPDATE, so a new row
                                    ' starts with SEL 0 and today's date.
                                    SQL = SQL + "," & "0"
                                    SQL = SQL + ", '" & DateTime.Today & "'"
                                    SQL = SQL + ")"
                                    If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' The method name is added in front of the message and the original exception is kept
            ' as the inner exception. No partial False is returned, and rows already written by
            ' earlier statements stay in the table.
            Throw New Exception("DJIY07011FZ11 " + ex.Message, ex)
        End Try

        ' This line is reached only when both loops finish without an exception. Finding no
        ' qualifying records still counts as success.
        RtnCode = True
' The guard at the top jumps here with RtnCode still False.
EXIT_PROC:
        Return RtnCode

    End Function


End Class
