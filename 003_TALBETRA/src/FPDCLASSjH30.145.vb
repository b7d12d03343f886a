' Copies Y07023F form data from the in-memory JISYFDW2 work table into JISY08F21D, one database
' row per qualifying record for each DIV value from 19 to 36. On each DIV pass, every type 05
' record whose year falls in the caller's range, and whose insurer passes ワーク有, supplies a
' nine-value block. That block comes from the record's own fields 8 to 87 for DIV 19 to 25, or
' from the matching type 06, 07 or 08 records fetched through ワーク参照1 for DIV 26 to 36. Each row is
' first updated by its CHKKEY and inserted only when the update's result is zero or less.
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    '*****************************************************************************************************
    Public Function DJIY07023F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result stays False until the very end and becomes True only after all 18 passes
        ' finish. Any exception leaves through the Catch as a rethrow, so a caller sees False only
        ' when the work table is missing.
        DJIY07023F12 = False

        Try
            ' Without the work table there is nothing to copy, so the method returns False at once
            ' without touching the database and without throwing.
            If JISYFDW2 Is Nothing Then
                DJIY07023F12 = False
                Exit Function
            End If

            ' One buffer is reused for each UPDATE and, when needed, for the INSERT that follows
            ' it. It is reset to empty before each statement is built.
            Dim sql As String = ""
            ' div is the outer counter and picks which nine-value block of a record becomes the
            ' row. It runs from 19 to 36, giving 18 full scans of the table and up to 18 database
            ' rows per qualifying record, one per DIV.
            Dim div As Integer = 19

            ' Do ... Loop While tests at the bottom, so the body runs first with div 19 and the
            ' loop ends after the pass for 36.
            Do

                ' Records are stored as columns: the second index j picks the record and the first
                ' index picks the field. The code uses field 0 as the year, 1 as the TCD in the
                ' lookups, 2 as the HCD, 3 as the record type and 7 as the form name.
                For j As Integer = 0 To JISYFDW2.GetLength(1) - 1

                    ' The scan stops at the first record whose year field is Nothing or empty. Any
                    ' records stored after such a gap are never copied in any pass.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then Exit For

                    ' The stored year is an offset from 2000, so "30" becomes 2030 and w_NENDO
                    ' becomes "20300101". Val reads leading digits only and gives 0 for text
                    ' without them, so such a year turns into "20000101".
                    Dim w_NENDO As String = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") + "0101"
                    ' Date.Parse reads the yyyy/MM/dd text. Assigning the Date to a String
                    ' converts it back in the current culture's date format. That makes the text
                    ' of w_Y, which goes to NENDO, the range test and the name lookup, depend on
                    ' the machine's settings.
                    Dim w_Y As String = Date.Parse(w_NENDO.Substring(0, 4) & "/" & w_NENDO.Substring(4, 2) & "/" & w_NENDO.Substring(6, 2))

                    'データ
                    If JISYFDW2(7, j) = "Y07023F" And _
                       JISYFDW2(3, j) = "05" And _
                       w_Y >= g開始年度 And w_Y <= g終了年度 Then

                        ' Reached only for Y07023F records of type 05 whose w_Y lies between the
                        ' two bounds. w_Y and the bounds are all Strings, so that test compares
                        ' text rather than dates, and the bounds must be in the same text form as
                        ' w_Y. The TCD written to the row and the key is the caller's argument,
                        ' not the record's field 1.
                        Dim w_TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' w_DIV is div as text, "19" to "36". The If chains below compare it with
                        ' integers, which turns it back into a number, while the key formats it as
                        ' two digits.
                        Dim w_DIV As String = div
                        ' CHKKEY is the key that decides update or insert. Year 2030, TCD "13", HCD
                        ' "001", div 19 gives "20300000001300119". The insurer code goes into the
                        ' key as three digits, so "5" and "005" give the same key.
                        Dim w_CHEKKEY As String = Date.Parse(w_Y).ToString("yyyy") & "000000" & w_TCD & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(w_DIV).ToString("00")

                        ' Rows are written only when ワーク有 returns True for the record's HCD
                        ' against 保険者マスタ with SEL=1. For any other insurer, no row is touched in
                        ' any pass.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") Then

                            ' data holds fields 8 through 87 of the record in order. DIV 19 to 25
                            ' each take nine values from it, starting at 0, 9, 18, 27, 36, 45 and
                            ' 54. For example, div 21 reads data(18) to data(26), which are the
                            ' record's fields 26 to 34.
                            Dim data() As String = {JISYFDW2(8, j), JISYFDW2(9, j), JISYFDW2(10, j), JISYFDW2(11, j), JISYFDW2(12, j),
                                                    JISYFDW2(13, j), JISYFDW2(14, j), JISYFDW2(15, j), JISYFDW2(16, j), JISYFDW2(17, j),
                                                    JISYFDW2(18, j), JISYFDW2(19, j), JISYFDW2(20, j), JISYFDW2(21, j), JISYFDW2(22, j),
                                                    JISYFDW2(23, j), JISYFDW2(24, j), JISYFDW2(25, j), JISYFDW2(26, j), JISYFDW2(27, j),
                                                    JISYFDW2(28, j), JISYFDW2(29, j), JISYFDW2(30, j), JISYFDW2(31, j), JISYFDW2(32, j),
                                                    JISYFDW2(33, j), JISYFDW2(34, j), JISYFDW2(35, j), JISYFDW2(36, j), JISYFDW2(37, j),
                                                    JISYFDW2(38, j), JISYFDW2(39, j), JISYFDW2(40, j), JISYFDW2(41, j), JISYFDW2(42, j),
                                                    JISYFDW2(43, j), JISYFDW2(44, j), JISYFDW2(45, j), JISYFDW2(46, j), JISYFDW2(47, j),
                                                    JISYFDW2(48, j), JISYFDW2(49, j), JISYFDW2(50, j), JISYFDW2(51, j), JISYFDW2(52, j),
                                                    JISYFDW2(53, j), JISYFDW2(54, j), JISYFDW2(55, j), JISYFDW2(56, j), JISYFDW2(57, j),
                                                    JISYFDW2(58, j), JISYFDW2(59, j), JISYFDW2(60, j), JISYFDW2(61, j), JISYFDW2(62, j),
                                                    JISYFDW2(63, j), JISYFDW2(64, j), JISYFDW2(65, j), JISYFDW2(66, j), JISYFDW2(67, j),
                                                    JISYFDW2(68, j), JISYFDW2(69, j), JISYFDW2(70, j), JISYFDW2(71, j), JISYFDW2(72, j),
                                                    JISYFDW2(73, j), JISYFDW2(74, j), JISYFDW2(75, j), JISYFDW2(76, j), JISYFDW2(77, j),
                                                    JISYFDW2(78, j), JISYFDW2(79, j), JISYFDW2(80, j), JISYFDW2(81, j), JISYFDW2(82, j),
                                                    JISYFDW2(83, j), JISYFDW2(84, j), JISYFDW2(85, j), JISYFDW2(86, j), JISYFDW2(87, j)}

                            '帳票種別６（附表１）
                            Dim w06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=06 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                            '帳票種別７（附表２）
                            Dim w07() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=07 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)
                            '帳票種別８（附表３）
                            Dim w08() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07023F AND REC=08 AND NENDO=" & JISYFDW2(0, j) & " AND TCD=" & JISYFDW2(1, j) & " AND HCD=" & JISYFDW2(2, j), j + 1)

                            'set item
                            Dim j1 As String =
                                If(w_DIV = 19, data(0),
                                If(w_DIV = 20, data(9),
                                If(w_DIV = 21, data(18),
                                If(w_DIV = 22, data(27),
                                If(w_DIV = 23, data(36),
                                If(w_DIV = 24, data(45),
                                If(w_DIV = 25, data(54),
                                If(w_DIV = 26, w06(0),
                                If(w_DIV = 27, w06(9),
                                If(w_DIV = 28, w07(0),
                                If(w_DIV = 29, w07(9),
                                If(w_DIV = 30, w07(18),
                                If(w_DIV = 31, w07(27),
                                If(w_DIV = 32, w07(36),
                                If(w_DIV = 33, w07(45),
                                If(w_DIV = 34, w07(54),
                                If(w_DIV = 35, w08(0),
                                If(w_DIV = 36, w08(9), " ")
                                )))))))))))))))))

                            ' DIV 26 and 27 take blocks at 0 and 9 from w06, 28 to 34 take blocks
                            ' at 0, 9, 18, 27, 36, 45 and 54 from w07, and 35 and 36 take blocks
                            ' at 0 and 9 from w08. Those arrays come from the type 06, 07 and 08
                            ' records with the same year, TCD and HCD. Because If() evaluates only
                            ' the chosen branch, each array is indexed only in the passes for its
                            ' own DIV values.
                            sql = ""
                            sql += "UPDATE JISY08F21D"
                            sql += "   SET "
                            ' NENDO gets the text of w_Y as a quoted literal, so the database
                            ' converts that date text itself. TUKI is always cleared to null for
                            ' these rows.
                            sql += "NENDO = '" & w_Y & "'"
                            sql += ",TUKI = null"
                            sql += ",TCD = '" & EscapeSqlLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "'"
                            ' HCD is written unquoted as three digits, for example "005", which
                            ' SQL reads as the number 5. A blank insurer field gives Val 0 and so
                            ' "000".
                            sql += ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                            ' DIV is the pass number from 19 to 36 and matches the last two digits
                            ' of CHKKEY.
                            sql += ",DIV = " & div
                            ' CHKKEY is set to the same value the WHERE clause matches on, so the
                            ' update never moves a row to another key.
                            sql += ",CHKKEY = '" & EscapeSqlLiteral(w_CHEKKEY) & "'"
                            ' J0001 is the block's first value at offset 0, trimmed. For div 28
                            ' that is w07(0), and for div 20 it is data(9). This chain repeats the
                            ' one that built j1, so any change to a block offset has to be made in
                            ' both chains and in the insert.
                            sql += ",J0001 = '" & EscapeSqlLiteral((
                                If(w_DIV = 19, data(0),
                                If(w_DIV = 20, data(9),
                                If(w_DIV = 21, data(18),
                                If(w_DIV = 22, data(27),
                                If(w_DIV = 23, data(36),
                                If(w_DIV = 24, data(45),
                                If(w_DIV = 25, data(54),
                                If(w_DIV = 26, w06(0),
                                If(w_DIV = 27, w06(9),
                                If(w_DIV = 28, w07(0),
                                If(w_DIV = 29, w07(9),
                                If(w_DIV = 30, w07(18),
                                If(w_DIV = 31, w07(27),
                                If(w_DIV = 32, w07(36),
                                If(w_DIV = 33, w07(45),
                                If(w_DIV = 34, w07(54),
                                If(w_DIV = 35, w08(0),
                                If(w_DIV = 36, w08(9), " ")
                                )))))))))))))))))).Trim) & "'"
                            ' J0002–J0004 split the untrimmed j1 into three two-character parts,
                            ' so "010203" gives "01", "02" and "03". A non-blank j1 shorter than
                            ' six characters gives shorter or empty parts, and leading spaces shift the parts. A
                            ' blank j1 stores three empty strings.
                            sql += ",J0002 = '" & EscapeSqlLiteral(If(j1.Trim <> "", Mid(j1, 1, 2).Trim, "")) & "'"
                            sql += ",J0003 = '" & EscapeSqlLiteral(If(j1.Trim <> "", Mid(j1, 3, 2).Trim, "")) & "'"
                            sql += ",J0004 = '" & EscapeSqlLiteral(If(j1.Trim <> "", Mid(j1, 5, 2).Trim, "")) & "'"
                            ' w_NENDO is always an eight-digit string, so only j1 decides whether
                            ' the name is looked up. This update passes j1.Trim to Refer, as
                            ' the insert does.
                            If w_NENDO.Trim <> "" And j1.Trim <> "" Then
                                ' The name comes from column 中名称 of 附表事業名, for the same date text
                                ' written to NENDO, 区分=2 and the trimmed code. If Refer gives
                                ' Nothing, EscapeSqlLiteral turns it into an empty string.
                                sql += ",J0010 = '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & w_Y & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(j1.Trim) & "'")) & "'"
                            Else
                                ' For a blank code, J0010 is set to an empty string rather than
                                ' left alone, so a name stored by an earlier run is cleared.
                                sql += ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take offsets 1 to 5 of the selected block, read
                            ' through Val. For div 19, J0011 is Val(data(1)), and for div 30 it is
                            ' Val(w07(19)). Val returns 0 for blank or non-numeric text, so such
                            ' values are stored as 0 instead of making the statement fail.
                            sql += ",J0011 = " & If(w_DIV = 19, Val(data(1)),
                                               If(w_DIV = 20, Val(data(10)),
                                               If(w_DIV = 21, Val(data(19)),
                                               If(w_DIV = 22, Val(data(28)),
                                               If(w_DIV = 23, Val(data(37)),
                                               If(w_DIV = 24, Val(data(46)),
                                               If(w_DIV = 25, Val(data(55)),
                                               If(w_DIV = 26, Val(w06(1)),
                                               If(w_DIV = 27, Val(w06(10)),
                                               If(w_DIV = 28, Val(w07(1)),
                                               If(w_DIV = 29, Val(w07(10)),
                                               If(w_DIV = 30, Val(w07(19)),
                                               If(w_DIV = 31, Val(w07(28)),
                                               If(w_DIV = 32, Val(w07(37)),
                                               If(w_DIV = 33, Val(w07(46)),
                                               If(w_DIV = 34, Val(w07(55)),
                                               If(w_DIV = 35, Val(w08(1)),
                                               If(w_DIV = 36, Val(w08(10)), 0)
                                               )))))))))))))))))
                            ' Offset 2 of the block. The chain has the same shape as J0011's, with
                            ' every index one higher.
                            sql += ",J0012 = " & If(w_DIV = 19, Val(data(2)),
                                               If(w_DIV = 20, Val(data(11)),
                                               If(w_DIV = 21, Val(data(20)),
                                               If(w_DIV = 22, Val(data(29)),
                                               If(w_DIV = 23, Val(data(38)),
                                               If(w_DIV = 24, Val(data(47)),
                                               If(w_DIV = 25, Val(data(56)),
                                               If(w_DIV = 26, Val(w06(2)),
                                               If(w_DIV = 27, Val(w06(11)),
                                               If(w_DIV = 28, Val(w07(2)),
                                               If(w_DIV = 29, Val(w07(11)),
                                               If(w_DIV = 30, Val(w07(20)),
                                               If(w_DIV = 31, Val(w07(29)),
                                               If(w_DIV = 32, Val(w07(38)),
                                               If(w_DIV = 33, Val(w07(47)),
                                               If(w_DIV = 34, Val(w07(56)),
                                               If(w_DIV = 35, Val(w08(2)),
                                               If(w_DIV = 36, Val(w08(11)), 0)
                                               )))))))))))))))))
                            ' Offset 3 of the block. For div 35 this is Val(w08(3)).
                            sql += ",J0013 = " & If(w_DIV = 19, Val(data(3)),
                                               If(w_DIV = 20, Val(data(12)),
                                               If(w_DIV = 21, Val(data(21)),
                                               If(w_DIV = 22, Val(data(30)),
                                               If(w_DIV = 23, Val(data(39)),
                                               If(w_DIV = 24, Val(data(48)),
                                               If(w_DIV = 25, Val(data(57)),
                                               If(w_DIV = 26, Val(w06(3)),
                                               If(w_DIV = 27, Val(w06(12)),
                                               If(w_DIV = 28, Val(w07(3)),
                                               If(w_DIV = 29, Val(w07(12)),
                                               If(w_DIV = 30, Val(w07(21)),
                                               If(w_DIV = 31, Val(w07(30)),
                                               If(w_DIV = 32, Val(w07(39)),
                                               If(w_DIV = 33, Val(w07(48)),
                                               If(w_DIV = 34, Val(w07(57)),
                                               If(w_DIV = 35, Val(w08(3)),
                                               If(w_DIV = 36, Val(w08(12)), 0)
                                               )))))))))))))))))
                            ' Offset 4 of the block. For div 27 this is Val(w06(13)).
                            sql += ",J0014 = " & If(w_DIV = 19, Val(data(4)),
                                               If(w_DIV = 20, Val(data(13)),
                                               If(w_DIV = 21, Val(data(22)),
                                               If(w_DIV = 22, Val(data(31)),
                                               If(w_DIV = 23, Val(data(40)),
                                               If(w_DIV = 24, Val(data(49)),
                                               If(w_DIV = 25, Val(data(58)),
                                               If(w_DIV = 26, Val(w06(4)),
                                               If(w_DIV = 27, Val(w06(13)),
                                               If(w_DIV = 28, Val(w07(4)),
                                               If(w_DIV = 29, Val(w07(13)),
                                               If(w_DIV = 30, Val(w07(22)),
                                               If(w_DIV = 31, Val(w07(31)),
                                               If(w_DIV = 32, Val(w07(40)),
                                               If(w_DIV = 33, Val(w07(49)),
                                               If(w_DIV = 34, Val(w07(58)),
                                               If(w_DIV = 35, Val(w08(4)),
                                               If(w_DIV = 36, Val(w08(13)), 0)
                                               )))))))))))))))))
                            ' Offset 5 of the block, the last of the five values copied straight
                            ' into J0011 to J0015.
                            sql += ",J0015 = " & If(w_DIV = 19, Val(data(5)),
                                               If(w_DIV = 20, Val(data(14)),
                                               If(w_DIV = 21, Val(data(23)),
                                               If(w_DIV = 22, Val(data(32)),
                                               If(w_DIV = 23, Val(data(41)),
                                               If(w_DIV = 24, Val(data(50)),
                                               If(w_DIV = 25, Val(data(59)),
                                               If(w_DIV = 26, Val(w06(5)),
                                               If(w_DIV = 27, Val(w06(14)),
                                               If(w_DIV = 28, Val(w07(5)),
                                               If(w_DIV = 29, Val(w07(14)),
                                               If(w_DIV = 30, Val(w07(23)),
                                               If(w_DIV = 31, Val(w07(32)),
                                               If(w_DIV = 32, Val(w07(41)),
                                               If(w_DIV = 33, Val(w07(50)),
                                               If(w_DIV = 34, Val(w07(59)),
                                               If(w_DIV = 35, Val(w08(5)),
                                               If(w_DIV = 36, Val(w08(14)), 0)
                                               )))))))))))))))))
                            ' J0016 is always 0 whatever the DIV, and offset 6 of the block goes
                            ' to J0017 instead.
                            sql += ",J0016 = 0"
                            ' J0017 divides offset 6 by 100000, so a stored "1234567" becomes
                            ' 12.34567 and "500" becomes 0.005. The Double becomes text through
                            ' concatenation in the current culture, so the decimal mark in the SQL
                            ' follows the machine's settings.
                            sql += ",J0017 = " & If(w_DIV = 19, Val(data(6)) / 100000,
                                               If(w_DIV = 20, Val(data(15)) / 100000,
                                               If(w_DIV = 21, Val(data(24)) / 100000,
                                               If(w_DIV = 22, Val(data(33)) / 100000,
                                               If(w_DIV = 23, Val(data(42)) / 100000,
                                               If(w_DIV = 24, Val(data(51)) / 100000,
                                               If(w_DIV = 25, Val(data(60)) / 100000,
                                               If(w_DIV = 26, Val(w06(6)) / 100000,
                                               If(w_DIV = 27, Val(w06(15)) / 100000,
                                               If(w_DIV = 28, Val(w07(6)) / 100000,
                                               If(w_DIV = 29, Val(w07(15)) / 100000,
                                               If(w_DIV = 30, Val(w07(24)) / 100000,
                                               If(w_DIV = 31, Val(w07(33)) / 100000,
                                               If(w_DIV = 32, Val(w07(42)) / 100000,
                                               If(w_DIV = 33, Val(w07(51)) / 100000,
                                               If(w_DIV = 34, Val(w07(60)) / 100000,
                                               If(w_DIV = 35, Val(w08(6)) / 100000,
                                               If(w_DIV = 36, Val(w08(15)) / 100000, 0)
                                               )))))))))))))))))
                            ' Offsets 7 and 8 pass through Val unchanged into J0018 and J0019.
                            ' Together with offset 0 for the code, 1 to 5 for J0011 to J0015 and 6
                            ' scaled for J0017, this uses all nine values of the block.
                            sql += ",J0018 = " & If(w_DIV = 19, Val(data(7)),
                                               If(w_DIV = 20, Val(data(16)),
                                               If(w_DIV = 21, Val(data(25)),
                                               If(w_DIV = 22, Val(data(34)),
                                               If(w_DIV = 23, Val(data(43)),
                                               If(w_DIV = 24, Val(data(52)),
                                               If(w_DIV = 25, Val(data(61)),
                                               If(w_DIV = 26, Val(w06(7)),
                                               If(w_DIV = 27, Val(w06(16)),
                                               If(w_DIV = 28, Val(w07(7)),
                                               If(w_DIV = 29, Val(w07(16)),
                                               If(w_DIV = 30, Val(w07(25)),
                                               If(w_DIV = 31, Val(w07(34)),
                                               If(w_DIV = 32, Val(w07(43)),
                                               If(w_DIV = 33, Val(w07(52)),
                                               If(w_DIV = 34, Val(w07(61)),
                                               If(w_DIV = 35, Val(w08(7)),
                                               If(w_DIV = 36, Val(w08(16)), 0)
                                               )))))))))))))))))
                            sql += ",J0019 = " & If(w_DIV = 19, Val(data(8)),
                                               If(w_DIV = 20, Val(data(17)),
                                               If(w_DIV = 21, Val(data(26)),
                                               If(w_DIV = 22, Val(data(35)),
                                               If(w_DIV = 23, Val(data(44)),
                                               If(w_DIV = 24, Val(data(53)),
                                               If(w_DIV = 25, Val(data(62)),
                                               If(w_DIV = 26, Val(w06(8)),
                                               If(w_DIV = 27, Val(w06(17)),
                                               If(w_DIV = 28, Val(w07(8)),
                                               If(w_DIV = 29, Val(w07(17)),
                                               If(w_DIV = 30, Val(w07(26)),
                                               If(w_DIV = 31, Val(w07(35)),
                                               If(w_DIV = 32, Val(w07(44)),
                                               If(w_DIV = 33, Val(w07(53)),
                                               If(w_DIV = 34, Val(w07(62)),
                                               If(w_DIV = 35, Val(w08(8)),
                                               If(w_DIV = 36, Val(w08(17)), 0)
                                               )))))))))))))))))
                            ' SEL is reset to 0 on every row this method writes, and CDATE gets
                            ' today's date as text in the current culture's format.
                            sql += ",SEL = 0"
                            sql += ",CDATE = '" & Date.Today & "'"
                            sql += " WHERE "
                            ' The WHERE clause uses only CHKKEY, so every existing row with that
                            ' key receives these values.
                            sql += "CHKKEY = '" & EscapeSqlLiteral(w_CHEKKEY) & "'"
                            ' ExecuteSql5's result is converted with CInt, and when it is zero or
                            ' less the same values are inserted as a new row. A result above zero
                            ' skips the insert entirely.
                            If CInt(dbj.ExecuteSql5(sql)) <= 0 Then

                                ' The INSERT lists the same columns in the same order as the
                                ' UPDATE sets them, and each value below is built by the same
                                ' expression. A change to one column's mapping therefore has to be
                                ' made in both statements.
                                sql = ""
                                sql += "Insert Into JISY08F21D"
                                sql += "  ("
                                sql += "NENDO"
                                sql += ",TUKI"
                                sql += ",TCD"
                                sql += ",HCD"
                                sql += ",DIV"
                                sql += ",CHKKEY"
                                sql += ",J0001"
                                sql += ",J0002"
                                sql += ",J0003"
                                sql += ",J0004"
                                sql += ",J0010"
                                sql += ",J0011"
                                sql += ",J0012"
                                sql += ",J0013"
                                sql += ",J0014"
                                sql += ",J0015"
                                sql += ",J0016"
                                sql += ",J0017"
                                sql += ",J0018"
                                sql += ",J0019"
                                sql += ",SEL"
                                sql += ",CDATE"
                                sql += ") Values  ("
                                ' NENDO gets the same culture-formatted date text, and TUKI is
                                ' null, as in the update.
                                sql += " '" & w_Y & "'"
                                sql += ", null"
                                sql += ",'" & EscapeSqlLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "'"
                                ' The HCD is the same unquoted three-digit form as in the update,
                                ' so 5 becomes 005.
                                sql += "," & Val(JISYFDW2(2, j)).ToString("000")
                                sql += "," & div
                                sql += ",'" & EscapeSqlLiteral(w_CHEKKEY) & "'"
                                ' J0001 is the trimmed block code, chosen by the same DIV chain as
                                ' j1.
                                sql += ", '" & EscapeSqlLiteral((
                                    If(w_DIV = 19, data(0),
                                    If(w_DIV = 20, data(9),
                                    If(w_DIV = 21, data(18),
                                    If(w_DIV = 22, data(27),
                                    If(w_DIV = 23, data(36),
                                    If(w_DIV = 24, data(45),
                                    If(w_DIV = 25, data(54),
                                    If(w_DIV = 26, w06(0),
                                    If(w_DIV = 27, w06(9),
                                    If(w_DIV = 28, w07(0),
                                    If(w_DIV = 29, w07(9),
                                    If(w_DIV = 30, w07(18),
                                    If(w_DIV = 31, w07(27),
                                    If(w_DIV = 32, w07(36),
                                    If(w_DIV = 33, w07(45),
                                    If(w_DIV = 34, w07(54),
                                    If(w_DIV = 35, w08(0),
                                    If(w_DIV = 36, w08(9), " ")
                                    )))))))))))))))))).Trim) & "'"
                                ' The three two-character parts come from the untrimmed j1,
                                ' exactly as in the update.
                                sql += ",'" & EscapeSqlLiteral(If(j1.Trim <> "", Mid(j1, 1, 2).Trim, "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(j1.Trim <> "", Mid(j1, 3, 2).Trim, "")) & "'"
                                sql += ",'" & EscapeSqlLiteral(If(j1.Trim <> "", Mid(j1, 5, 2).Trim, "")) & "'"
                                ' The name lookup and its blank case match the update, so an
                                ' inserted row and an updated row get the same J0010.
                                If w_NENDO.Trim <> "" And j1.Trim <> "" Then
                                    sql += ", '" & EscapeSqlLiteral(Refer("附表事業名", "中名称", "NENDO='" & w_Y & "' AND 区分=2 AND CD='" & EscapeSqlLiteral(j1.Trim) & "'")) & "'"
                                Else
                                    sql += ",''"
                                End If
                                ' J0011 to J0015 follow in order, offsets 1 to 5 of the selected
                                ' block.
                                sql += "," & If(w_DIV = 19, Val(data(1)),
                                               If(w_DIV = 20, Val(data(10)),
                                               If(w_DIV = 21, Val(data(19)),
                                               If(w_DIV = 22, Val(data(28)),
                                               If(w_DIV = 23, Val(data(37)),
                                               If(w_DIV = 24, Val(data(46)),
                                               If(w_DIV = 25, Val(data(55)),
                                               If(w_DIV = 26, Val(w06(1)),
                                               If(w_DIV = 27, Val(w06(10)),
                                               If(w_DIV = 28, Val(w07(1)),
                                               If(w_DIV = 29, Val(w07(10)),
                                               If(w_DIV = 30, Val(w07(19)),
                                               If(w_DIV = 31, Val(w07(28)),
                                               If(w_DIV = 32, Val(w07(37)),
                                               If(w_DIV = 33, Val(w07(46)),
                                               If(w_DIV = 34, Val(w07(55)),
                                               If(w_DIV = 35, Val(w08(1)),
                                               If(w_DIV = 36, Val(w08(10)), 0)
                                               )))))))))))))))))
                                sql += "," & If(w_DIV = 19, Val(data(2)),
                                               If(w_DIV = 20, Val(data(11)),
                                               If(w_DIV = 21, Val(data(20)),
                                               If(w_DIV = 22, Val(data(29)),
                                               If(w_DIV = 23, Val(data(38)),
                                               If(w_DIV = 24, Val(data(47)),
                                               If(w_DIV = 25, Val(data(56)),
                                               If(w_DIV = 26, Val(w06(2)),
                                               If(w_DIV = 27, Val(w06(11)),
                                               If(w_DIV = 28, Val(w07(2)),
                                               If(w_DIV = 29, Val(w07(11)),
                                               If(w_DIV = 30, Val(w07(20)),
                                               If(w_DIV = 31, Val(w07(29)),
                                               If(w_DIV = 32, Val(w07(38)),
                                               If(w_DIV = 33, Val(w07(47)),
                                               If(w_DIV = 34, Val(w07(56)),
                                               If(w_DIV = 35, Val(w08(2)),
                                               If(w_DIV = 36, Val(w08(11)), 0)
                                               )))))))))))))))))
                                sql += "," & If(w_DIV = 19, Val(data(3)),
                                               If(w_DIV = 20, Val(data(12)),
                                               If(w_DIV = 21, Val(data(21)),
                                               If(w_DIV = 22, Val(data(30)),
                                               If(w_DIV = 23, Val(data(39)),
                                               If(w_DIV = 24, Val(data(48)),
                                               If(w_DIV = 25, Val(data(57)),
                                               If(w_DIV = 26, Val(w06(3)),
                                               If(w_DIV = 27, Val(w06(12)),
                                               If(w_DIV = 28, Val(w07(3)),
                                               If(w_DIV = 29, Val(w07(12)),
                                               If(w_DIV = 30, Val(w07(21)),
                                               If(w_DIV = 31, Val(w07(30)),
                                               If(w_DIV = 32, Val(w07(39)),
                                               If(w_DIV = 33, Val(w07(48)),
                                               If(w_DIV = 34, Val(w07(57)),
                                               If(w_DIV = 35, Val(w08(3)),
                                               If(w_DIV = 36, Val(w08(12)), 0)
                                               )))))))))))))))))
                                sql += "," & If(w_DIV = 19, Val(data(4)),
                                               If(w_DIV = 20, Val(data(13)),
                                               If(w_DIV = 21, Val(data(22)),
                                               If(w_DIV = 22, Val(data(31)),
                                               If(w_DIV = 23, Val(data(40)),
                                               If(w_DIV = 24, Val(data(49)),
                                               If(w_DIV = 25, Val(data(58)),
                                               If(w_DIV = 26, Val(w06(4)),
                                               If(w_DIV = 27, Val(w06(13)),
                                               If(w_DIV = 28, Val(w07(4)),
                                               If(w_DIV = 29, Val(w07(13)),
                                               If(w_DIV = 30, Val(w07(22)),
                                               If(w_DIV = 31, Val(w07(31)),
                                               If(w_DIV = 32, Val(w07(40)),
                                               If(w_DIV = 33, Val(w07(49)),
                                               If(w_DIV = 34, Val(w07(58)),
                                               If(w_DIV = 35, Val(w08(4)),
                                               If(w_DIV = 36, Val(w08(13)), 0)
                                               )))))))))))))))))
                                sql += "," & If(w_DIV = 19, Val(data(5)),
                                               If(w_DIV = 20, Val(data(14)),
                                               If(w_DIV = 21, Val(data(23)),
                                               If(w_DIV = 22, Val(data(32)),
                                               If(w_DIV = 23, Val(data(41)),
                                               If(w_DIV = 24, Val(data(50)),
                                               If(w_DIV = 25, Val(data(59)),
                                               If(w_DIV = 26, Val(w06(5)),
                                               If(w_DIV = 27, Val(w06(14)),
                                               If(w_DIV = 28, Val(w07(5)),
                                               If(w_DIV = 29, Val(w07(14)),
                                               If(w_DIV = 30, Val(w07(23)),
                                               If(w_DIV = 31, Val(w07(32)),
                                               If(w_DIV = 32, Val(w07(41)),
                                               If(w_DIV = 33, Val(w07(50)),
                                               If(w_DIV = 34, Val(w07(59)),
                                               If(w_DIV = 35, Val(w08(5)),
                                               If(w_DIV = 36, Val(w08(14)), 0)
                                               )))))))))))))))))
                                ' This literal 0 fills J0016.
                                sql += "," & "0"
                                ' J0017 is offset 6 divided by 100000, as in the update.
                                sql += "," & If(w_DIV = 19, Val(data(6)) / 100000,
                                               If(w_DIV = 20, Val(data(15)) / 100000,
                                               If(w_DIV = 21, Val(data(24)) / 100000,
                                               If(w_DIV = 22, Val(data(33)) / 100000,
                                               If(w_DIV = 23, Val(data(42)) / 100000,
                                               If(w_DIV = 24, Val(data(51)) / 100000,
                                               If(w_DIV = 25, Val(data(60)) / 100000,
                                               If(w_DIV = 26, Val(w06(6)) / 100000,
                                               If(w_DIV = 27, Val(w06(15)) / 100000,
                                               If(w_DIV = 28, Val(w07(6)) / 100000,
                                               If(w_DIV = 29, Val(w07(15)) / 100000,
                                               If(w_DIV = 30, Val(w07(24)) / 100000,
                                               If(w_DIV = 31, Val(w07(33)) / 100000,
                                               If(w_DIV = 32, Val(w07(42)) / 100000,
                                               If(w_DIV = 33, Val(w07(51)) / 100000,
                                               If(w_DIV = 34, Val(w07(60)) / 100000,
                                               If(w_DIV = 35, Val(w08(6)) / 100000,
                                               If(w_DIV = 36, Val(w08(15)) / 100000, 0)
                                               )))))))))))))))))
                                ' J0018, offset 7 of the block.
                                sql += "," & If(w_DIV = 19, Val(data(7)),
                                               If(w_DIV = 20, Val(data(16)),
                                               If(w_DIV = 21, Val(data(25)),
                                               If(w_DIV = 22, Val(data(34)),
                                               If(w_DIV = 23, Val(data(43)),
                                               If(w_DIV = 24, Val(data(52)),
                                               If(w_DIV = 25, Val(data(61)),
                                               If(w_DIV = 26, Val(w06(7)),
                                               If(w_DIV = 27, Val(w06(16)),
                                               If(w_DIV = 28, Val(w07(7)),
                                               If(w_DIV = 29, Val(w07(16)),
                                               If(w_DIV = 30, Val(w07(25)),
                                               If(w_DIV = 31, Val(w07(34)),
                                               If(w_DIV = 32, Val(w07(43)),
                                               If(w_DIV = 33, Val(w07(52)),
                                               If(w_DIV = 34, Val(w07(61)),
                                               If(w_DIV = 35, Val(w08(7)),
                                               If(w_DIV = 36, Val(w08(16)), 0)
                                               )))))))))))))))))
                                ' J0019, offset 8 of the block.
                                sql += "," & If(w_DIV = 19, Val(data(8)),
                                               If(w_DIV = 20, Val(data(17)),
                                               If(w_DIV = 21, Val(data(26)),
                                               If(w_DIV = 22, Val(data(35)),
                                               If(w_DIV = 23, Val(data(44)),
                                               If(w_DIV = 24, Val(data(53)),
                                               If(w_DIV = 25, Val(data(62)),
                                               If(w_DIV = 26, Val(w06(8)),
                                               If(w_DIV = 27, Val(w06(17)),
                                               If(w_DIV = 28, Val(w07(8)),
                                               If(w_DIV = 29, Val(w07(17)),
                                               If(w_DIV = 30, Val(w07(26)),
                                               If(w_DIV = 31, Val(w07(35)),
                                               If(w_DIV = 32, Val(w07(44)),
                                               If(w_DIV = 33, Val(w07(53)),
                                               If(w_DIV = 34, Val(w07(62)),
                                               If(w_DIV = 35, Val(w08(8)),
                                               If(w_DIV = 36, Val(w08(17)), 0)
                                               )))))))))))))))))
                                ' This 0 is SEL, so an inserted row starts with SEL 0 like an
                                ' updated one.
                                sql += "," & "0"
                                ' CDATE gets today's date as quoted text.
                                sql += ", '" & Date.Today & "'"
                                sql += ")"
                                ' The insert's result is not checked, so a failure here surfaces
                                ' only if ExecuteSql5 throws.
                                dbj.ExecuteSql5(sql)

                            End If

                        End If

                    End If

                Next

                ' div advances only after every record has been scanned for the current value. All
                ' DIV 19 rows are therefore written first, then all DIV 20 rows, and so on up to
                ' 36.
                div += 1

            Loop While div <= 36

        Catch ex As Exception

            ' Any failure, such as an index beyond a block array or an error from ExecuteSql5, is
            ' rethrown with the method name in front of the message and the original as inner
            ' exception. Statements already executed in earlier passes are not undone here.
            Throw New Exception("DJIY07023F12 " + ex.Message, ex)

        End Try

        ' Reached only when every pass finished without an exception.
        DJIY07023F12 = True

    End Function

    ''' <summary>
    ''' Doubles each single quote so that text can sit inside a quoted SQL literal, so a'b becomes
    ''' a''b. Nothing becomes an empty string, so a missing value is stored as ''. All other
    ''' characters pass through unchanged.
    ''' </summary>
    Private Shared Function EscapeSqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

End Class
