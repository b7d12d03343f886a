' Copies columns of the two-dimensional array JISYFDW2 into table JISY08KF711, writing one record
' per qualifying column for each division number k from 1 to 15. In each pass of k the method
' scans the columns of JISYFDW2 from the first one until the first blank row-0 cell. It keeps a
' column only when its row-7 form equals g様式, its row-3 value is 01, its January-1 date text lies
' within the given range, and ワーク有 accepts its row-2 code. For division k, each kept column takes
' a ten-value block from its own rows 8 to 87, or from the REC 02 record fetched by ワーク参照1. It
' also takes one value from the REC 03 record and, for k 7 to 9, a flag from the REC 13 record.
' The record is written by an UPDATE keyed on KBN and CHKKEY, and an INSERT follows when the
' update's result is zero or less.
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year parameters bound each column's date text, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is written bare
    ''' into TCD and into the check key, so it must be valid as an unquoted SQL value. g様式 selects
    ''' columns and REC records, and g区分 fills KBN and the WHERE clause. Returns False only when
    ''' JISYFDW2 is Nothing. Otherwise it returns True after all 15 passes, and any failure is
    ''' rethrown with the method name and g区分 in front.
    ''' </summary>
    Public Function DJIY070111F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean

        ' Holds the SQL text for one statement. It is rebuilt from empty for each UPDATE, and
        ' reused for the INSERT that may follow it.
        Dim RSSQL As String = ""

        ' Column index into the second dimension of JISYFDW2. Each column is one source entry, and
        ' its first dimension holds the fields.
        Dim i As Integer
        ' Set from JISYFDW2 rows 8 through 87 of column i, 80 values in all, so データ(n) is
        ' JISYFDW2(n + 8, i). Only indexes 0 to 69 are read, as seven ten-value blocks for k 1 to
        ' 7.
        Dim データ() As String
        ' Array that ワーク参照1 returns for the REC=02 record with this column's form, year,
        ' prefecture and HCD values. Its blocks at offsets (k - 8) * 10 feed divisions 8 to 14.
        Dim データ11() As String
        ' Array for the REC=03 record. Indexes 0 to 9 are the block for k 15, and index k + 9
        ' feeds J0161 for every k, so this array is read in every pass.
        Dim データ12() As String
        ' Array for the REC=13 record. Only indexes 0 to 2 are read, as 入力フラグ for k 7, 8 and 9.
        Dim データ16() As String
        Dim REC1 As String
        Dim REC2 As String
        ' Copy of g区分 used in the WHERE clause. It holds the same value written to KBN, so the
        ' lookup key and the stored key match.
        Dim NO As String
        ' Eight-character year-start text: the row-0 value plus 2000, padded to four digits,
        ' followed by 0101. For example, 23 gives 2023 and then 20230101. Because it is built from
        ' a formatted number, it is never blank.
        Dim チェックキー年度 As String
        ' Record key built from the four-digit year of yukou, six zeros, the prefecture parameter,
        ' the three-digit HCD and the two-digit k. For example, year 2023, prefecture 13, HCD 5
        ' and k 3 give 20230000001300503.
        Dim チェックキー As String
        ' Receives a Date through implicit conversion, so its text follows the current culture's
        ' date format. That same text goes to NENDO, into the Refer filter, and into the range
        ' test.
        Dim yukou As String
        ' Code taken from the first value of division k's block. It is cut into three
        ' two-character parts for J0002 to J0004, and looked up whole for J0010.
        Dim 事業名 As String

        ' Stays False and is returned only by the early exit below. The normal path ends by
        ' returning the literal True instead.
        Dim result As Boolean = False

        Try

            ' Without a loaded JISYFDW2 there is nothing to scan, so the method leaves before
            ' touching the database.
            If JISYFDW2 Is Nothing Then
                Return result
            End If

            RSSQL = ""

            ' Division number from 1 to 15. It picks which block of a column is written, and
            ' becomes both DIV and the last two digits of CHKKEY.
            Dim k As Integer
            k = 1                   'SVコード変わり単位

            ' One pass per k. The full column scan repeats 15 times, so a qualifying column can
            ' yield up to 15 records, and its three ワーク参照1 lookups are repeated in every pass.
            Do

                '★事業所毎のループ
                For i = 0 To JISYFDW2.GetLength(1) - 1

                    '*** i行目処理(ここから) ***
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        ' A Nothing or empty row-0 cell ends the scan for this pass only. Columns
                        ' after the first blank are never read, and the next k starts again from
                        ' column 0.
                        Exit For
                    End If
                    データ = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                    チェックキー年度 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' Parsing the yyyy/MM/dd text cut from チェックキー年度 gives January 1 of the
                    ' column's year. For example, 20230101 becomes 2023/01/01 before it is stored
                    ' as text in yukou.
                    yukou = DateTime.Parse(チェックキー年度.Substring(0, 4) & "/" & チェックキー年度.Substring(4, 2) & "/" & チェックキー年度.Substring(6, 2))

                    ' All operands are strings, so the inclusive range test compares text. The two
                    ' parameters must use the same text form as yukou for the test to mean a date
                    ' range. And evaluates all three parts even when the first one fails.
                    If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01" And yukou >= g開始年度 And yukou <= g終了年度 Then     'データ提出年度

                        REC1 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Text form of k. The If chains below compare it with Integer literals,
                        ' which converts it back to a number, so each chain selects by k's value.
                        REC2 = CStr(k)
                        NO = g区分
                        チェックキー = DateTime.Parse(yukou).ToString("yyyy") & "000000" & REC1 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(REC2).ToString("00")

                        ' When ワーク有 returns anything but True, the column writes nothing for this
                        ' k. Inside, the three lookups search from column i + 1 using this
                        ' column's form, year, prefecture and HCD values. 事業名 then takes
                        ' データ(10*(k-1)) for k 1 to 7, データ11(10*(k-8)) for k 8 to 14, and データ12(0)
                        ' for k 15. If() evaluates only its chosen branch, so each k indexes only
                        ' its own array.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                            '提出レコード取得
                            データ11 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & Val(JISYFDW2(0, i)).ToString() & " AND TCD=" & Val(JISYFDW2(1, i)).ToString() & " AND HCD=" & Val(JISYFDW2(2, i)).ToString(), i + 1)
                            データ12 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & Val(JISYFDW2(0, i)).ToString() & " AND TCD=" & Val(JISYFDW2(1, i)).ToString() & " AND HCD=" & Val(JISYFDW2(2, i)).ToString(), i + 1)
                            データ16 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=13 AND NENDO=" & Val(JISYFDW2(0, i)).ToString() & " AND TCD=" & Val(JISYFDW2(1, i)).ToString() & " AND HCD=" & Val(JISYFDW2(2, i)).ToString(), i + 1)

                            '事業名取得
                            事業名 = If(REC2 = 1, データ(0),
                                        If(REC2 = 2, データ(10),
                                        If(REC2 = 3, データ(20),
                                        If(REC2 = 4, データ(30),
                                        If(REC2 = 5, データ(40),
                                        If(REC2 = 6, データ(50),
                                        If(REC2 = 7, データ(60),
                                        If(REC2 = 8, データ11(0),
                                        If(REC2 = 9, データ11(10),
                                        If(REC2 = 10, データ11(20),
                                        If(REC2 = 11, データ11(30),
                                        If(REC2 = 12, データ11(40),
                                        If(REC2 = 13, データ11(50),
                                        If(REC2 = 14, データ11(60),
                                        If(REC2 = 15, データ12(0), " ")))))))))))))))

                            ' The SET list overwrites every stored field of the record found by
                            ' KBN and CHKKEY. The INSERT below carries the same values in the same
                            ' order, so the two statements must be changed together.
                            RSSQL = ""
                            RSSQL = RSSQL & "UPDATE JISY08KF711"
                            RSSQL = RSSQL & "   SET "
                            ' NENDO receives the year-start date text in quotes, not the two-digit
                            ' row-0 value.
                            RSSQL = RSSQL & "NENDO = '" & yukou & "'"
                            ' The month column is always cleared, since these records are yearly.
                            RSSQL = RSSQL & ",TUKI = null"
                            ' Written without quotes, so the parameter text lands in the SQL as
                            ' is.
                            RSSQL = RSSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' Row-2 value formatted to three digits, for example 5 becomes 005.
                            ' These are the same digits embedded in CHKKEY, and they are written
                            ' without quotes.
                            RSSQL = RSSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV records which of the 15 blocks this record came from.
                            RSSQL = RSSQL & ",DIV = " & k
                            RSSQL = RSSQL & ",KBN = '" & SqlText(g区分) & "'"
                            RSSQL = RSSQL & ",CHKKEY = '" & SqlText(チェックキー) & "'"
                            ' Repeats the block selection made for 事業名 and writes it trimmed, so
                            ' J0001 and the J0002 to J0004 parts all come from the same source
                            ' value.
                            RSSQL = RSSQL & ",J0001 = '" & SqlText(If(REC2 = 1, データ(0),
                                                             If(REC2 = 2, データ(10),
                                                             If(REC2 = 3, データ(20),
                                                             If(REC2 = 4, データ(30),
                                                             If(REC2 = 5, データ(40),
                                                             If(REC2 = 6, データ(50),
                                                             If(REC2 = 7, データ(60),
                                                             If(REC2 = 8, データ11(0),
                                                             If(REC2 = 9, データ11(10),
                                                             If(REC2 = 10, データ11(20),
                                                             If(REC2 = 11, データ11(30),
                                                             If(REC2 = 12, データ11(40),
                                                             If(REC2 = 13, データ11(50),
                                                             If(REC2 = 14, データ11(60),
                                                             If(REC2 = 15, データ12(0), " "))))))))))))))).Trim) & "'"
                            ' Mid is 1-based, so positions 1, 3 and 5 cut the code into
                            ' two-character parts; for example, 010203 gives 01, 02 and 03. A
                            ' blank code gives three empty strings, and a code shorter than six
                            ' characters leaves the later parts empty.
                            RSSQL = RSSQL & ",J0002 = '" & SqlText(If(事業名.Trim <> "", Mid(事業名, 1, 2).Trim, "")) & "'"
                            RSSQL = RSSQL & ",J0003 = '" & SqlText(If(事業名.Trim <> "", Mid(事業名, 3, 2).Trim, "")) & "'"
                            RSSQL = RSSQL & ",J0004 = '" & SqlText(If(事業名.Trim <> "", Mid(事業名, 5, 2).Trim, "")) & "'"
                            ' チェックキー年度 is never blank, so in practice the lookup runs whenever 事業名
                            ' is non-blank.
                            If チェックキー年度.Trim <> "" And 事業名.Trim <> "" Then
                                ' Refer is given the 附表事業名 table, the 中名称 column, and a filter on
                                ' this year text, 区分 2 and the trimmed code. Its result passes
                                ' through SqlText before being quoted.
                                RSSQL = RSSQL & ",J0010 = '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & yukou & "' AND 区分=2 AND CD='" & SqlText(事業名.Trim) & "'")) & "'"
                            Else
                                ' A blank code stores an empty string rather than null.
                                RSSQL = RSSQL & ",J0010 = ''"
                            End If
                            ' J0011 to J0019 take offsets 1 to 9 of the same block as J0001. For
                            ' example, k 3 reads データ(21) to データ(29), which are JISYFDW2 rows 29 to
                            ' 37. Val turns blank or non-numeric text into 0, and the numbers are
                            ' written without quotes.
                            RSSQL = RSSQL & ",J0011 = " & If(REC2 = 1, Val(データ(1)),
                                                             If(REC2 = 2, Val(データ(11)),
                                                             If(REC2 = 3, Val(データ(21)),
                                                             If(REC2 = 4, Val(データ(31)),
                                                             If(REC2 = 5, Val(データ(41)),
                                                             If(REC2 = 6, Val(データ(51)),
                                                             If(REC2 = 7, Val(データ(61)),
                                                             If(REC2 = 8, Val(データ11(1)),
                                                             If(REC2 = 9, Val(データ11(11)),
                                                             If(REC2 = 10, Val(データ11(21)),
                                                             If(REC2 = 11, Val(データ11(31)),
                                                             If(REC2 = 12, Val(データ11(41)),
                                                             If(REC2 = 13, Val(データ11(51)),
                                                             If(REC2 = 14, Val(データ11(61)),
                                                             If(REC2 = 15, Val(データ12(1)), 0)))))))))))))))
                            ' Offset 2 of the block, for example データ(12) when k is 2.
                            RSSQL = RSSQL & ",J0012 = " & If(REC2 = 1, Val(データ(2)),
                                                             If(REC2 = 2, Val(データ(12)),
                                                             If(REC2 = 3, Val(データ(22)),
                                                             If(REC2 = 4, Val(データ(32)),
                                                             If(REC2 = 5, Val(データ(42)),
                                                             If(REC2 = 6, Val(データ(52)),
                                                             If(REC2 = 7, Val(データ(62)),
                                                             If(REC2 = 8, Val(データ11(2)),
                                                             If(REC2 = 9, Val(データ11(12)),
                                                             If(REC2 = 10, Val(データ11(22)),
                                                             If(REC2 = 11, Val(データ11(32)),
                                                             If(REC2 = 12, Val(データ11(42)),
                                                             If(REC2 = 13, Val(データ11(52)),
                                                             If(REC2 = 14, Val(データ11(62)),
                                                             If(REC2 = 15, Val(データ12(2)), 0)))))))))))))))
                            ' Offset 3 of the block, for example データ11(13) when k is 9.
                            RSSQL = RSSQL & ",J0013 = " & If(REC2 = 1, Val(データ(3)),
                                                             If(REC2 = 2, Val(データ(13)),
                                                             If(REC2 = 3, Val(データ(23)),
                                                             If(REC2 = 4, Val(データ(33)),
                                                             If(REC2 = 5, Val(データ(43)),
                                                             If(REC2 = 6, Val(データ(53)),
                                                             If(REC2 = 7, Val(データ(63)),
                                                             If(REC2 = 8, Val(データ11(3)),
                                                             If(REC2 = 9, Val(データ11(13)),
                                                             If(REC2 = 10, Val(データ11(23)),
                                                             If(REC2 = 11, Val(データ11(33)),
                                                             If(REC2 = 12, Val(データ11(43)),
                                                             If(REC2 = 13, Val(データ11(53)),
                                                             If(REC2 = 14, Val(データ11(63)),
                                                             If(REC2 = 15, Val(データ12(3)), 0)))))))))))))))
                            ' Offset 4 of the block, for example データ12(4) when k is 15.
                            RSSQL = RSSQL & ",J0014 = " & If(REC2 = 1, Val(データ(4)),
                                                             If(REC2 = 2, Val(データ(14)),
                                                             If(REC2 = 3, Val(データ(24)),
                                                             If(REC2 = 4, Val(データ(34)),
                                                             If(REC2 = 5, Val(データ(44)),
                                                             If(REC2 = 6, Val(データ(54)),
                                                             If(REC2 = 7, Val(データ(64)),
                                                             If(REC2 = 8, Val(データ11(4)),
                                                             If(REC2 = 9, Val(データ11(14)),
                                                             If(REC2 = 10, Val(データ11(24)),
                                                             If(REC2 = 11, Val(データ11(34)),
                                                             If(REC2 = 12, Val(データ11(44)),
                                                             If(REC2 = 13, Val(データ11(54)),
                                                             If(REC2 = 14, Val(データ11(64)),
                                                             If(REC2 = 15, Val(データ12(4)), 0)))))))))))))))
                            ' Offset 5 of the block. The selection rule is the same as for J0011,
                            ' one index further.
                            RSSQL = RSSQL & ",J0015 = " & If(REC2 = 1, Val(データ(5)),
                                                             If(REC2 = 2, Val(データ(15)),
                                                             If(REC2 = 3, Val(データ(25)),
                                                             If(REC2 = 4, Val(データ(35)),
                                                             If(REC2 = 5, Val(データ(45)),
                                                             If(REC2 = 6, Val(データ(55)),
                                                             If(REC2 = 7, Val(データ(65)),
                                                             If(REC2 = 8, Val(データ11(5)),
                                                             If(REC2 = 9, Val(データ11(15)),
                                                             If(REC2 = 10, Val(データ11(25)),
                                                             If(REC2 = 11, Val(データ11(35)),
                                                             If(REC2 = 12, Val(データ11(45)),
                                                             If(REC2 = 13, Val(データ11(55)),
                                                             If(REC2 = 14, Val(データ11(65)),
                                                             If(REC2 = 15, Val(データ12(5)), 0)))))))))))))))
                            ' Offset 6 of the block. As elsewhere, k outside 1 to 15 would give 0,
                            ' but the loop never produces such a k.
                            RSSQL = RSSQL & ",J0016 = " & If(REC2 = 1, Val(データ(6)),
                                                             If(REC2 = 2, Val(データ(16)),
                                                             If(REC2 = 3, Val(データ(26)),
                                                             If(REC2 = 4, Val(データ(36)),
                                                             If(REC2 = 5, Val(データ(46)),
                                                             If(REC2 = 6, Val(データ(56)),
                                                             If(REC2 = 7, Val(データ(66)),
                                                             If(REC2 = 8, Val(データ11(6)),
                                                             If(REC2 = 9, Val(データ11(16)),
                                                             If(REC2 = 10, Val(データ11(26)),
                                                             If(REC2 = 11, Val(データ11(36)),
                                                             If(REC2 = 12, Val(データ11(46)),
                                                             If(REC2 = 13, Val(データ11(56)),
                                                             If(REC2 = 14, Val(データ11(66)),
                                                             If(REC2 = 15, Val(データ12(6)), 0)))))))))))))))
                            ' J0017 is the only value divided by 100000; for example, 1234567
                            ' becomes 12.34567. The resulting Double is concatenated as text, so
                            ' its decimal separator follows the current culture.
                            RSSQL = RSSQL & ",J0017 = " & If(REC2 = 1, Val(データ(7)) / 100000,
                                                             If(REC2 = 2, Val(データ(17)) / 100000,
                                                             If(REC2 = 3, Val(データ(27)) / 100000,
                                                             If(REC2 = 4, Val(データ(37)) / 100000,
                                                             If(REC2 = 5, Val(データ(47)) / 100000,
                                                             If(REC2 = 6, Val(データ(57)) / 100000,
                                                             If(REC2 = 7, Val(データ(67)) / 100000,
                                                             If(REC2 = 8, Val(データ11(7)) / 100000,
                                                             If(REC2 = 9, Val(データ11(17)) / 100000,
                                                             If(REC2 = 10, Val(データ11(27)) / 100000,
                                                             If(REC2 = 11, Val(データ11(37)) / 100000,
                                                             If(REC2 = 12, Val(データ11(47)) / 100000,
                                                             If(REC2 = 13, Val(データ11(57)) / 100000,
                                                             If(REC2 = 14, Val(データ11(67)) / 100000,
                                                             If(REC2 = 15, Val(データ12(7)) / 100000, 0)))))))))))))))
                            ' Offset 8 of the block, for example データ(68) when k is 7.
                            RSSQL = RSSQL & ",J0018 = " & If(REC2 = 1, Val(データ(8)),
                                                             If(REC2 = 2, Val(データ(18)),
                                                             If(REC2 = 3, Val(データ(28)),
                                                             If(REC2 = 4, Val(データ(38)),
                                                             If(REC2 = 5, Val(データ(48)),
                                                             If(REC2 = 6, Val(データ(58)),
                                                             If(REC2 = 7, Val(データ(68)),
                                                             If(REC2 = 8, Val(データ11(8)),
                                                             If(REC2 = 9, Val(データ11(18)),
                                                             If(REC2 = 10, Val(データ11(28)),
                                                             If(REC2 = 11, Val(データ11(38)),
                                                             If(REC2 = 12, Val(データ11(48)),
                                                             If(REC2 = 13, Val(データ11(58)),
                                                             If(REC2 = 14, Val(データ11(68)),
                                                             If(REC2 = 15, Val(データ12(8)), 0)))))))))))))))
                            ' Offset 9, the last value of the block, for example データ11(19) when k
                            ' is 9.
                            RSSQL = RSSQL & ",J0019 = " & If(REC2 = 1, Val(データ(9)),
                                                             If(REC2 = 2, Val(データ(19)),
                                                             If(REC2 = 3, Val(データ(29)),
                                                             If(REC2 = 4, Val(データ(39)),
                                                             If(REC2 = 5, Val(データ(49)),
                                                             If(REC2 = 6, Val(データ(59)),
                                                             If(REC2 = 7, Val(データ(69)),
                                                             If(REC2 = 8, Val(データ11(9)),
                                                             If(REC2 = 9, Val(データ11(19)),
                                                             If(REC2 = 10, Val(データ11(29)),
                                                             If(REC2 = 11, Val(データ11(39)),
                                                             If(REC2 = 12, Val(データ11(49)),
                                                             If(REC2 = 13, Val(データ11(59)),
                                                             If(REC2 = 14, Val(データ11(69)),
                                                             If(REC2 = 15, Val(データ12(9)), 0)))))))))))))))
                            ' Unlike the block fields, J0161 reads データ12 at index k + 9 for every
                            ' k. For example, k 1 reads index 10 and k 15 reads index 24.
                            RSSQL = RSSQL & ",J0161 = " & If(REC2 = 1, Val(データ12(10)),
                                                             If(REC2 = 2, Val(データ12(11)),
                                                             If(REC2 = 3, Val(データ12(12)),
                                                             If(REC2 = 4, Val(データ12(13)),
                                                             If(REC2 = 5, Val(データ12(14)),
                                                             If(REC2 = 6, Val(データ12(15)),
                                                             If(REC2 = 7, Val(データ12(16)),
                                                             If(REC2 = 8, Val(データ12(17)),
                                                             If(REC2 = 9, Val(データ12(18)),
                                                             If(REC2 = 10, Val(データ12(19)),
                                                             If(REC2 = 11, Val(データ12(20)),
                                                             If(REC2 = 12, Val(データ12(21)),
                                                             If(REC2 = 13, Val(データ12(22)),
                                                             If(REC2 = 14, Val(データ12(23)),
                                                             If(REC2 = 15, Val(データ12(24)), 0)))))))))))))))
                            ' Only k 7, 8 and 9 carry a flag, taken from データ16 at index k - 7.
                            ' Every other division stores 0.
                            RSSQL = RSSQL & ",入力フラグ = " & If(REC2 = 7, Val(データ16(0)),
                                                               If(REC2 = 8, Val(データ16(1)),
                                                               If(REC2 = 9, Val(データ16(2)), 0)))
                            ' Every record written here gets SEL reset to 0, whatever value it
                            ' held before.
                            RSSQL = RSSQL & ",SEL = 0"
                            ' Today's date as text in quotes, so its format follows the current
                            ' culture.
                            RSSQL = RSSQL & ",CDATE = '" & Date.Today & "'"
                            ' KBN and CHKKEY alone identify the record, because CHKKEY already
                            ' contains the year, prefecture, HCD and k.
                            RSSQL = RSSQL & " WHERE "
                            RSSQL = RSSQL & "KBN = '" & SqlText(NO) & "'"
                            RSSQL = RSSQL & " AND CHKKEY = '" & SqlText(チェックキー) & "'"
                            ' A result that converts to zero or less is taken as no record
                            ' updated, so the same values are inserted. Any larger result ends
                            ' this column's work for this k. CInt throws when the result cannot be
                            ' converted, and the Catch reports that failure.
                            If CInt(dbj.ExecuteSql5(RSSQL)) <= 0 Then
                                ' Rebuilds the SQL text from empty for the INSERT, discarding the
                                ' UPDATE that has just run.
                                RSSQL = ""
                                RSSQL = RSSQL & "Insert Into JISY08KF711"
                                RSSQL = RSSQL & "  ("
                                RSSQL = RSSQL & "NENDO"
                                RSSQL = RSSQL & ",TUKI"
                                RSSQL = RSSQL & ",TCD"
                                RSSQL = RSSQL & ",HCD"
                                RSSQL = RSSQL & ",DIV"
                                RSSQL = RSSQL & ",KBN"
                                RSSQL = RSSQL & ",CHKKEY"
                                RSSQL = RSSQL & ",J0001"
                                RSSQL = RSSQL & ",J0002"
                                RSSQL = RSSQL & ",J0003"
                                RSSQL = RSSQL & ",J0004"
                                RSSQL = RSSQL & ",J0010"
                                RSSQL = RSSQL & ",J0011"
                                RSSQL = RSSQL & ",J0012"
                                RSSQL = RSSQL & ",J0013"
                                RSSQL = RSSQL & ",J0014"
                                RSSQL = RSSQL & ",J0015"
                                RSSQL = RSSQL & ",J0016"
                                RSSQL = RSSQL & ",J0017"
                                RSSQL = RSSQL & ",J0018"
                                RSSQL = RSSQL & ",J0019"
                                RSSQL = RSSQL & ",J0161"
                                RSSQL = RSSQL & ",入力フラグ"
                                RSSQL = RSSQL & ",SEL"
                                RSSQL = RSSQL & ",CDATE"
                                ' The values below follow the column list one for one: NENDO,
                                ' TUKI, TCD, HCD, DIV, KBN, CHKKEY, J0001 to J0004, J0010, J0011
                                ' to J0019, J0161, 入力フラグ, SEL and CDATE.
                                RSSQL = RSSQL & ") Values  ("
                                ' Same year text used in the UPDATE's SET list.
                                RSSQL = RSSQL & " '" & yukou & "'"
                                ' TUKI starts out null, matching the UPDATE.
                                RSSQL = RSSQL & ", null"
                                ' Prefecture parameter written without quotes, as in the SET list.
                                RSSQL = RSSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                RSSQL = RSSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                                ' Division k as a bare number.
                                RSSQL = RSSQL & "," & k
                                RSSQL = RSSQL & ", '" & SqlText(g区分) & "'"
                                ' The key that a later run's UPDATE will match against.
                                RSSQL = RSSQL & ",'" & SqlText(チェックキー) & "'"
                                ' Same block-first value as the UPDATE's J0001, trimmed.
                                RSSQL = RSSQL & ", '" & SqlText(If(REC2 = 1, データ(0),
                                                       If(REC2 = 2, データ(10),
                                                       If(REC2 = 3, データ(20),
                                                       If(REC2 = 4, データ(30),
                                                       If(REC2 = 5, データ(40),
                                                       If(REC2 = 6, データ(50),
                                                       If(REC2 = 7, データ(60),
                                                       If(REC2 = 8, データ11(0),
                                                       If(REC2 = 9, データ11(10),
                                                       If(REC2 = 10, データ11(20),
                                                       If(REC2 = 11, データ11(30),
                                                       If(REC2 = 12, データ11(40),
                                                       If(REC2 = 13, データ11(50),
                                                       If(REC2 = 14, データ11(60),
                                                       If(REC2 = 15, データ12(0), " "))))))))))))))).Trim) & "'"
                                ' Same two-character cuts as in the SET list, giving empty strings
                                ' when the code is blank.
                                RSSQL = RSSQL & ",'" & SqlText(If(事業名.Trim <> "", Mid(事業名, 1, 2).Trim, "")) & "'"
                                RSSQL = RSSQL & ",'" & SqlText(If(事業名.Trim <> "", Mid(事業名, 3, 2).Trim, "")) & "'"
                                RSSQL = RSSQL & ",'" & SqlText(If(事業名.Trim <> "", Mid(事業名, 5, 2).Trim, "")) & "'"
                                ' Same rule as the UPDATE: the lookup runs only for a non-blank
                                ' code.
                                If チェックキー年度.Trim <> "" And 事業名.Trim <> "" Then
                                    ' Same Refer call and filter as the UPDATE, so both statements
                                    ' store the same name.
                                    RSSQL = RSSQL & ", '" & SqlText(Refer("附表事業名", "中名称", "NENDO='" & yukou & "' AND 区分=2 AND CD='" & SqlText(事業名.Trim) & "'")) & "'"
                                Else
                                    ' Empty-string literal for J0010 when the code is blank.
                                    RSSQL = RSSQL & ",''"
                                End If
                                ' Values for J0011 to J0019 follow the same k-to-offset selection
                                ' as the SET list.
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(1)),
                                                     If(REC2 = 2, Val(データ(11)),
                                                     If(REC2 = 3, Val(データ(21)),
                                                     If(REC2 = 4, Val(データ(31)),
                                                     If(REC2 = 5, Val(データ(41)),
                                                     If(REC2 = 6, Val(データ(51)),
                                                     If(REC2 = 7, Val(データ(61)),
                                                     If(REC2 = 8, Val(データ11(1)),
                                                     If(REC2 = 9, Val(データ11(11)),
                                                     If(REC2 = 10, Val(データ11(21)),
                                                     If(REC2 = 11, Val(データ11(31)),
                                                     If(REC2 = 12, Val(データ11(41)),
                                                     If(REC2 = 13, Val(データ11(51)),
                                                     If(REC2 = 14, Val(データ11(61)),
                                                     If(REC2 = 15, Val(データ12(1)), 0)))))))))))))))
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(2)),
                                                     If(REC2 = 2, Val(データ(12)),
                                                     If(REC2 = 3, Val(データ(22)),
                                                     If(REC2 = 4, Val(データ(32)),
                                                     If(REC2 = 5, Val(データ(42)),
                                                     If(REC2 = 6, Val(データ(52)),
                                                     If(REC2 = 7, Val(データ(62)),
                                                     If(REC2 = 8, Val(データ11(2)),
                                                     If(REC2 = 9, Val(データ11(12)),
                                                     If(REC2 = 10, Val(データ11(22)),
                                                     If(REC2 = 11, Val(データ11(32)),
                                                     If(REC2 = 12, Val(データ11(42)),
                                                     If(REC2 = 13, Val(データ11(52)),
                                                     If(REC2 = 14, Val(データ11(62)),
                                                     If(REC2 = 15, Val(データ12(2)), 0)))))))))))))))
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(3)),
                                                     If(REC2 = 2, Val(データ(13)),
                                                     If(REC2 = 3, Val(データ(23)),
                                                     If(REC2 = 4, Val(データ(33)),
                                                     If(REC2 = 5, Val(データ(43)),
                                                     If(REC2 = 6, Val(データ(53)),
                                                     If(REC2 = 7, Val(データ(63)),
                                                     If(REC2 = 8, Val(データ11(3)),
                                                     If(REC2 = 9, Val(データ11(13)),
                                                     If(REC2 = 10, Val(データ11(23)),
                                                     If(REC2 = 11, Val(データ11(33)),
                                                     If(REC2 = 12, Val(データ11(43)),
                                                     If(REC2 = 13, Val(データ11(53)),
                                                     If(REC2 = 14, Val(データ11(63)),
                                                     If(REC2 = 15, Val(データ12(3)), 0)))))))))))))))
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(4)),
                                                     If(REC2 = 2, Val(データ(14)),
                                                     If(REC2 = 3, Val(データ(24)),
                                                     If(REC2 = 4, Val(データ(34)),
                                                     If(REC2 = 5, Val(データ(44)),
                                                     If(REC2 = 6, Val(データ(54)),
                                                     If(REC2 = 7, Val(データ(64)),
                                                     If(REC2 = 8, Val(データ11(4)),
                                                     If(REC2 = 9, Val(データ11(14)),
                                                     If(REC2 = 10, Val(データ11(24)),
                                                     If(REC2 = 11, Val(データ11(34)),
                                                     If(REC2 = 12, Val(データ11(44)),
                                                     If(REC2 = 13, Val(データ11(54)),
                                                     If(REC2 = 14, Val(データ11(64)),
                                                     If(REC2 = 15, Val(データ12(4)), 0)))))))))))))))
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(5)),
                                                     If(REC2 = 2, Val(データ(15)),
                                                     If(REC2 = 3, Val(データ(25)),
                                                     If(REC2 = 4, Val(データ(35)),
                                                     If(REC2 = 5, Val(データ(45)),
                                                     If(REC2 = 6, Val(データ(55)),
                                                     If(REC2 = 7, Val(データ(65)),
                                                     If(REC2 = 8, Val(データ11(5)),
                                                     If(REC2 = 9, Val(データ11(15)),
                                                     If(REC2 = 10, Val(データ11(25)),
                                                     If(REC2 = 11, Val(データ11(35)),
                                                     If(REC2 = 12, Val(データ11(45)),
                                                     If(REC2 = 13, Val(データ11(55)),
                                                     If(REC2 = 14, Val(データ11(65)),
                                                     If(REC2 = 15, Val(データ12(5)), 0)))))))))))))))
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(6)),
                                                     If(REC2 = 2, Val(データ(16)),
                                                     If(REC2 = 3, Val(データ(26)),
                                                     If(REC2 = 4, Val(データ(36)),
                                                     If(REC2 = 5, Val(データ(46)),
                                                     If(REC2 = 6, Val(データ(56)),
                                                     If(REC2 = 7, Val(データ(66)),
                                                     If(REC2 = 8, Val(データ11(6)),
                                                     If(REC2 = 9, Val(データ11(16)),
                                                     If(REC2 = 10, Val(データ11(26)),
                                                     If(REC2 = 11, Val(データ11(36)),
                                                     If(REC2 = 12, Val(データ11(46)),
                                                     If(REC2 = 13, Val(データ11(56)),
                                                     If(REC2 = 14, Val(データ11(66)),
                                                     If(REC2 = 15, Val(データ12(6)), 0)))))))))))))))
                                ' J0017 is scaled by 100000 here as well, so the inserted value
                                ' and the updated value agree.
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(7)) / 100000,
                                                     If(REC2 = 2, Val(データ(17)) / 100000,
                                                     If(REC2 = 3, Val(データ(27)) / 100000,
                                                     If(REC2 = 4, Val(データ(37)) / 100000,
                                                     If(REC2 = 5, Val(データ(47)) / 100000,
                                                     If(REC2 = 6, Val(データ(57)) / 100000,
                                                     If(REC2 = 7, Val(データ(67)) / 100000,
                                                     If(REC2 = 8, Val(データ11(7)) / 100000,
                                                     If(REC2 = 9, Val(データ11(17)) / 100000,
                                                     If(REC2 = 10, Val(データ11(27)) / 100000,
                                                     If(REC2 = 11, Val(データ11(37)) / 100000,
                                                     If(REC2 = 12, Val(データ11(47)) / 100000,
                                                     If(REC2 = 13, Val(データ11(57)) / 100000,
                                                     If(REC2 = 14, Val(データ11(67)) / 100000,
                                                     If(REC2 = 15, Val(データ12(7)) / 100000, 0)))))))))))))))
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(8)),
                                                     If(REC2 = 2, Val(データ(18)),
                                                     If(REC2 = 3, Val(データ(28)),
                                                     If(REC2 = 4, Val(データ(38)),
                                                     If(REC2 = 5, Val(データ(48)),
                                                     If(REC2 = 6, Val(データ(58)),
                                                     If(REC2 = 7, Val(データ(68)),
                                                     If(REC2 = 8, Val(データ11(8)),
                                                     If(REC2 = 9, Val(データ11(18)),
                                                     If(REC2 = 10, Val(データ11(28)),
                                                     If(REC2 = 11, Val(データ11(38)),
                                                     If(REC2 = 12, Val(データ11(48)),
                                                     If(REC2 = 13, Val(データ11(58)),
                                                     If(REC2 = 14, Val(データ11(68)),
                                                     If(REC2 = 15, Val(データ12(8)), 0)))))))))))))))
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ(9)),
                                                     If(REC2 = 2, Val(データ(19)),
                                                     If(REC2 = 3, Val(データ(29)),
                                                     If(REC2 = 4, Val(データ(39)),
                                                     If(REC2 = 5, Val(データ(49)),
                                                     If(REC2 = 6, Val(データ(59)),
                                                     If(REC2 = 7, Val(データ(69)),
                                                     If(REC2 = 8, Val(データ11(9)),
                                                     If(REC2 = 9, Val(データ11(19)),
                                                     If(REC2 = 10, Val(データ11(29)),
                                                     If(REC2 = 11, Val(データ11(39)),
                                                     If(REC2 = 12, Val(データ11(49)),
                                                     If(REC2 = 13, Val(データ11(59)),
                                                     If(REC2 = 14, Val(データ11(69)),
                                                     If(REC2 = 15, Val(データ12(9)), 0)))))))))))))))
                                ' J0161 value read at データ12 index k + 9, as in the UPDATE.
                                RSSQL = RSSQL & "," & If(REC2 = 1, Val(データ12(10)),
                                                     If(REC2 = 2, Val(データ12(11)),
                                                     If(REC2 = 3, Val(データ12(12)),
                                                     If(REC2 = 4, Val(データ12(13)),
                                                     If(REC2 = 5, Val(データ12(14)),
                                                     If(REC2 = 6, Val(データ12(15)),
                                                     If(REC2 = 7, Val(データ12(16)),
                                                     If(REC2 = 8, Val(データ12(17)),
                                                     If(REC2 = 9, Val(データ12(18)),
                                                     If(REC2 = 10, Val(データ12(19)),
                                                     If(REC2 = 11, Val(データ12(20)),
                                                     If(REC2 = 12, Val(データ12(21)),
                                                     If(REC2 = 13, Val(データ12(22)),
                                                     If(REC2 = 14, Val(データ12(23)),
                                                     If(REC2 = 15, Val(データ12(24)), 0)))))))))))))))
                                ' 入力フラグ is set only for k 7 to 9 and is 0 otherwise.
                                RSSQL = RSSQL & "," & If(REC2 = 7, Val(データ16(0)),
                                                     If(REC2 = 8, Val(データ16(1)),
                                                     If(REC2 = 9, Val(データ16(2)), 0)))
                                ' SEL starts at 0, as the UPDATE sets it.
                                RSSQL = RSSQL & "," & "0"
                                ' Creation date as culture-formatted text, the same expression as
                                ' the UPDATE uses.
                                RSSQL = RSSQL & ", '" & Date.Today & "'"
                                RSSQL = RSSQL & ")"
                                ' The INSERT's result is not checked. A database error surfaces as
                                ' an exception and is reported by the Catch.
                                Call dbj.ExecuteSql5(RSSQL)
                            End If
                        End If
                    End If

                Next

                ' After the last column of a pass, k moves to the next division. The test below
                ' exits once k reaches 16, so the final pass runs with k equal to 15.
                k = k + 1
            Loop Until k >= 16

        Catch ex As Exception
            ' Adds the method name and g区分 to the message and keeps the original exception as
            ' InnerException. Statements already run for earlier columns and passes are not undone
            ' here.
            Throw New Exception("DJIY070111F11(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached only after all 15 passes finish without an exception.
        Return True

    End Function

End Class
