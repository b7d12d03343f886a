' Copies one form's figures from the in-memory grid JISYFDW2 into table JISY08F41, writing one row
' per year column, insurer and division number from 19 to 36. For each division the method scans
' the grid's columns and keeps those marked Y07041F with record 05 whose year falls in the
' requested range. It then reads a nine-field block, either from record 05 itself or from records
' 06, 07 and 08 fetched through ワーク参照1. Each row is keyed by CHKKEY: the method first tries an
' UPDATE on that key and falls back to an INSERT with the same values. Any failure is rethrown
' with the method name prefixed.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes the start and end year as text in the same form as wNENDO, plus the prefecture code
    ''' that goes into TCD and into the key. Returns True only when every division pass has run
    ''' through without an exception. Returns False when JISYFDW2 is Nothing.
    ''' </summary>
    Public Function DJIY07041F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False on the early exit below and becomes True only at the end, after
        ' the Try block has finished without throwing.
        DJIY07041F12 = False

        ' Everything that reads the grid or runs SQL sits inside this block, so any exception
        ' leaves through the single Catch at the end.
        Try

            ' With no grid loaded there is nothing to copy, so the method leaves with False and
            ' touches no table.
            If JISYFDW2 Is Nothing Then Exit Function

            ' One buffer is reused for every statement, and each UPDATE and INSERT starts by
            ' clearing it, so no text from the previous statement leaks into the next.
            Dim sqlstr As String = ""

            '***************************************************************************************************
            '　DB更新用データ取得
            '***************************************************************************************************
            Dim seq As Integer
            ' Divisions drive the outer loop, so the whole grid is scanned once per division:
            ' eighteen passes for 19 through 36. Each matching column yields one row per division,
            ' written in division order.
            For seq = 19 To 36

                ' The grid is indexed as (row, column), and each column holds one record. Row 0 is
                ' the year, row 1 the value matched against TCD in the lookups, row 2 the insurer
                ' code, row 3 the record number, row 7 the form name, and rows 8 onward the
                ' figures.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' Columns are filled from the left. The first column with no year ends the
                    ' scan for this division, so columns after a gap are never read.
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                        '年度がなくなったらbreak
                        Exit For
                    End If

                    ' Row 0 holds a two-digit year offset from 2000. For example, "18" gives Val
                    ' 18, then 18 + 2000 = 2018, so wYYYYMMDD becomes "20180101".
                    Dim wYYYYMMDD As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is stored in a String, so under Option Strict Off it becomes
                    ' the date's text in the current culture's format. That text is what the range
                    ' test, the key, NENDO and the name lookup all use.
                    Dim wNENDO As String = DateTime.Parse(wYYYYMMDD.Substring(0, 4) & "/" & wYYYYMMDD.Substring(4, 2) & "/" & wYYYYMMDD.Substring(6, 2))

                    ' The year test compares text, not dates, so the two year parameters must be
                    ' in the same text format as wNENDO for the range to hold. And evaluates all
                    ' four conditions before deciding.
                    If JISYFDW2(7, i) = "Y07041F" And JISYFDW2(3, i) = "05" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then

                        ' The prefecture written to TCD and into the key comes from the parameter,
                        ' not from row 1 of the grid. Row 1 is used only in the record lookups
                        ' below.
                        Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' The Integer seq is turned into text here. Later comparisons such as wDIV
                        ' = 19 convert it back and compare numerically under Option Strict Off, so
                        ' "19" matches 19.
                        Dim wDIV As String = seq

                        ' Example: year 2018, prefecture "13", HCD field "001" and division 19 give
                        ' "20180000001300119". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        Dim wCHKKEY As String = DateTime.Parse(wNENDO).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                        ' Only insurer codes that ワーク有 accepts against 保険者マスタ with SEL=1 are
                        ' written. For any other code, this column is skipped for the current
                        ' division and no SQL runs.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' Holds rows 8 to 87 of the column, so array index k is grid row k +
                            ' 8. Divisions 19 to 25 each read a block of nine entries starting at
                            ' (division - 19) * 9. For example, division 22 starts at index 27,
                            ' which is grid row 35.
                            Dim wMas07022H30() As String = New String() {
                                        JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i),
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
                                        JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)
                                    }
                            ' The record-06 block for the same year, TCD and insurer, taken from
                            ' the grid's DATA entries by ワーク参照1 with i + 1. Divisions 26 and 27
                            ' read it at offsets 0 and 9.
                            Dim wWork_Y07041F_06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Record 07 feeds divisions 28 to 34, each starting at (division - 28)
                            ' * 9. For example, division 31 starts at index 27.
                            Dim wWork_Y07041F_07() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Record 08 feeds divisions 35 and 36 at offsets 0 and 9. All three
                            ' lookups run for every matching column and division, whichever record
                            ' that division actually reads.
                            Dim wWork_Y07041F_08() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07041F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            ' The first entry of the division's block is the code. The same
                            ' selection chain picks each later field, adding the field's offset (0
                            ' to 8) to the block start. For example, division 29 reads record 07
                            ' from index 9, so its code is wWork_Y07041F_07(9) and its J0011 is
                            ' wWork_Y07041F_07(10).
                            Dim wJCODE As String = If(wDIV = 19, wMas07022H30(0),
                                                If(wDIV = 20, wMas07022H30(9),
                                                If(wDIV = 21, wMas07022H30(18),
                                                If(wDIV = 22, wMas07022H30(27),
                                                If(wDIV = 23, wMas07022H30(36),
                                                If(wDIV = 24, wMas07022H30(45),
                                                If(wDIV = 25, wMas07022H30(54),
                                                If(wDIV = 26, wWork_Y07041F_06(0),
                                                If(wDIV = 27, wWork_Y07041F_06(9),
                                                If(wDIV = 28, wWork_Y07041F_07(0),
                                                If(wDIV = 29, wWork_Y07041F_07(9),
                                                If(wDIV = 30, wWork_Y07041F_07(18),
                                                If(wDIV = 31, wWork_Y07041F_07(27),
                                                If(wDIV = 32, wWork_Y07041F_07(36),
                                                If(wDIV = 33, wWork_Y07041F_07(45),
                                                If(wDIV = 34, wWork_Y07041F_07(54),
                                                If(wDIV = 35, wWork_Y07041F_08(0),
                                                If(wDIV = 36, wWork_Y07041F_08(9), " "))))))))))))))))))

                            ' The UPDATE rewrites every column of the row found by CHKKEY,
                            ' including the parts the key is built from. A rerun for the same
                            ' year, prefecture, insurer and division therefore overwrites the
                            ' earlier figures instead of adding rows.
                            sqlstr = ""
                            sqlstr = sqlstr & "UPDATE JISY08F41"
                            sqlstr = sqlstr & "   SET "
                            ' NENDO gets the wNENDO text in quotes, the same text later passed to
                            ' the name lookup.
                            sqlstr = sqlstr & "NENDO = " & "'" & wNENDO & "'"
                            ' The month column is cleared; these rows hold yearly figures only.
                            sqlstr = sqlstr & ",TUKI = " & "null"
                            ' TCD and HCD are written without quotes, so the database reads them
                            ' as numeric literals, while the key keeps their text form with
                            ' leading zeros.
                            sqlstr = sqlstr & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD uses the same three-digit form as the key, so "5" is written as
                            ' 005.
                            sqlstr = sqlstr & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            sqlstr = sqlstr & ",DIV = " & wDIV
                            ' Quotes in the key are doubled, as in every text literal here, so a
                            ' quote in the prefecture parameter cannot end the literal early.
                            sqlstr = sqlstr & ",CHKKEY = " & "'" & wCHKKEY.Replace("'", "''") & "'"
                            ' J0001 stores the division's code, chosen by the same chain as
                            ' wJCODE, then trimmed with quotes doubled.
                            sqlstr = sqlstr & ",J0001 = " & "'" & If(wDIV = 19, wMas07022H30(0),
                                                If(wDIV = 20, wMas07022H30(9),
                                                If(wDIV = 21, wMas07022H30(18),
                                                If(wDIV = 22, wMas07022H30(27),
                                                If(wDIV = 23, wMas07022H30(36),
                                                If(wDIV = 24, wMas07022H30(45),
                                                If(wDIV = 25, wMas07022H30(54),
                                                If(wDIV = 26, wWork_Y07041F_06(0),
                                                If(wDIV = 27, wWork_Y07041F_06(9),
                                                If(wDIV = 28, wWork_Y07041F_07(0),
                                                If(wDIV = 29, wWork_Y07041F_07(9),
                                                If(wDIV = 30, wWork_Y07041F_07(18),
                                                If(wDIV = 31, wWork_Y07041F_07(27),
                                                If(wDIV = 32, wWork_Y07041F_07(36),
                                                If(wDIV = 33, wWork_Y07041F_07(45),
                                                If(wDIV = 34, wWork_Y07041F_07(54),
                                                If(wDIV = 35, wWork_Y07041F_08(0),
                                                If(wDIV = 36, wWork_Y07041F_08(9), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                            ' J0002 to J0004 split the untrimmed code into three two-character
                            ' pieces, so "123456" gives "12", "34" and "56". A non-blank code
                            ' needs at least six characters, because a shorter one makes Substring
                            ' throw and the Catch rethrows it. A blank code gives three empty
                            ' strings.
                            sqlstr = sqlstr & ",J0002 = " & "'" & If(Not wJCODE.Trim = "", wJCODE.Substring(0, 2).Trim().Replace("'", "''"), "") & "'"
                            sqlstr = sqlstr & ",J0003 = " & "'" & If(Not wJCODE.Trim = "", wJCODE.Substring(2, 2).Trim().Replace("'", "''"), "") & "'"
                            sqlstr = sqlstr & ",J0004 = " & "'" & If(Not wJCODE.Trim = "", wJCODE.Substring(4, 2).Trim().Replace("'", "''"), "") & "'"
                            ' A blank code leaves J0010 empty instead of looking up a name.
                            If Not wYYYYMMDD.Trim = "" And Not wJCODE.Trim = "" Then
                                ' The name lookup matches CD on the trimmed code and NENDO on
                                ' the wNENDO text, as the insert below does. If() turns a Nothing
                                ' result into "".
                                sqlstr = sqlstr & ",J0010 = " & "'" & If(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=2 AND CD='" & wJCODE.Trim.Replace("'", "''") & "'"), "").Replace("'", "''") & "'"
                            Else
                                ' Empty name literal when there is no code to look up.
                                sqlstr = sqlstr & ",J0010 = " & "''"
                            End If
                            ' J0011 to J0015 take offsets 1 to 5 of the block through Val, which
                            ' reads the leading number and gives 0 for empty text. For example,
                            ' division 20 reads wMas07022H30(10), which is grid row 18.
                            sqlstr = sqlstr & ",J0011 = " & If(wDIV = 19, Val(wMas07022H30(1)),
                                                If(wDIV = 20, Val(wMas07022H30(10)),
                                                If(wDIV = 21, Val(wMas07022H30(19)),
                                                If(wDIV = 22, Val(wMas07022H30(28)),
                                                If(wDIV = 23, Val(wMas07022H30(37)),
                                                If(wDIV = 24, Val(wMas07022H30(46)),
                                                If(wDIV = 25, Val(wMas07022H30(55)),
                                                If(wDIV = 26, Val(wWork_Y07041F_06(1)),
                                                If(wDIV = 27, Val(wWork_Y07041F_06(10)),
                                                If(wDIV = 28, Val(wWork_Y07041F_07(1)),
                                                If(wDIV = 29, Val(wWork_Y07041F_07(10)),
                                                If(wDIV = 30, Val(wWork_Y07041F_07(19)),
                                                If(wDIV = 31, Val(wWork_Y07041F_07(28)),
                                                If(wDIV = 32, Val(wWork_Y07041F_07(37)),
                                                If(wDIV = 33, Val(wWork_Y07041F_07(46)),
                                                If(wDIV = 34, Val(wWork_Y07041F_07(55)),
                                                If(wDIV = 35, Val(wWork_Y07041F_08(1)),
                                                If(wDIV = 36, Val(wWork_Y07041F_08(10)), 0))))))))))))))))))
                            ' Offset 2 of the block. For example, division 19 reads index 2 (grid
                            ' row 10), and division 35 reads wWork_Y07041F_08(2).
                            sqlstr = sqlstr & ",J0012 = " & If(wDIV = 19, Val(wMas07022H30(2)),
                                                             If(wDIV = 20, Val(wMas07022H30(11)),
                                                             If(wDIV = 21, Val(wMas07022H30(20)),
                                                             If(wDIV = 22, Val(wMas07022H30(29)),
                                                             If(wDIV = 23, Val(wMas07022H30(38)),
                                                             If(wDIV = 24, Val(wMas07022H30(47)),
                                                             If(wDIV = 25, Val(wMas07022H30(56)),
                                                             If(wDIV = 26, Val(wWork_Y07041F_06(2)),
                                                             If(wDIV = 27, Val(wWork_Y07041F_06(11)),
                                                             If(wDIV = 28, Val(wWork_Y07041F_07(2)),
                                                             If(wDIV = 29, Val(wWork_Y07041F_07(11)),
                                                             If(wDIV = 30, Val(wWork_Y07041F_07(20)),
                                                             If(wDIV = 31, Val(wWork_Y07041F_07(29)),
                                                             If(wDIV = 32, Val(wWork_Y07041F_07(38)),
                                                             If(wDIV = 33, Val(wWork_Y07041F_07(47)),
                                                             If(wDIV = 34, Val(wWork_Y07041F_07(56)),
                                                             If(wDIV = 35, Val(wWork_Y07041F_08(2)),
                                                             If(wDIV = 36, Val(wWork_Y07041F_08(11)), 0))))))))))))))))))

                            ' Offset 3 of the block. For division 33 this is (33 - 28) * 9 + 3 =
                            ' index 48 of record 07.
                            sqlstr = sqlstr & ",J0013 = " & If(wDIV = 19, Val(wMas07022H30(3)),
                                                           If(wDIV = 20, Val(wMas07022H30(12)),
                                                           If(wDIV = 21, Val(wMas07022H30(21)),
                                                           If(wDIV = 22, Val(wMas07022H30(30)),
                                                           If(wDIV = 23, Val(wMas07022H30(39)),
                                                           If(wDIV = 24, Val(wMas07022H30(48)),
                                                           If(wDIV = 25, Val(wMas07022H30(57)),
                                                           If(wDIV = 26, Val(wWork_Y07041F_06(3)),
                                                           If(wDIV = 27, Val(wWork_Y07041F_06(12)),
                                                           If(wDIV = 28, Val(wWork_Y07041F_07(3)),
                                                           If(wDIV = 29, Val(wWork_Y07041F_07(12)),
                                                           If(wDIV = 30, Val(wWork_Y07041F_07(21)),
                                                           If(wDIV = 31, Val(wWork_Y07041F_07(30)),
                                                           If(wDIV = 32, Val(wWork_Y07041F_07(39)),
                                                           If(wDIV = 33, Val(wWork_Y07041F_07(48)),
                                                           If(wDIV = 34, Val(wWork_Y07041F_07(57)),
                                                           If(wDIV = 35, Val(wWork_Y07041F_08(3)),
                                                           If(wDIV = 36, Val(wWork_Y07041F_08(12)), 0))))))))))))))))))

                            ' Offset 4 of the block. For division 24 this is (24 - 19) * 9 + 4 =
                            ' index 49, which is grid row 57.
                            sqlstr = sqlstr & ",J0014 = " & If(wDIV = 19, Val(wMas07022H30(4)),
                                                           If(wDIV = 20, Val(wMas07022H30(13)),
                                                           If(wDIV = 21, Val(wMas07022H30(22)),
                                                           If(wDIV = 22, Val(wMas07022H30(31)),
                                                           If(wDIV = 23, Val(wMas07022H30(40)),
                                                           If(wDIV = 24, Val(wMas07022H30(49)),
                                                           If(wDIV = 25, Val(wMas07022H30(58)),
                                                           If(wDIV = 26, Val(wWork_Y07041F_06(4)),
                                                           If(wDIV = 27, Val(wWork_Y07041F_06(13)),
                                                           If(wDIV = 28, Val(wWork_Y07041F_07(4)),
                                                           If(wDIV = 29, Val(wWork_Y07041F_07(13)),
                                                           If(wDIV = 30, Val(wWork_Y07041F_07(22)),
                                                           If(wDIV = 31, Val(wWork_Y07041F_07(31)),
                                                           If(wDIV = 32, Val(wWork_Y07041F_07(40)),
                                                           If(wDIV = 33, Val(wWork_Y07041F_07(49)),
                                                           If(wDIV = 34, Val(wWork_Y07041F_07(58)),
                                                           If(wDIV = 35, Val(wWork_Y07041F_08(4)),
                                                           If(wDIV = 36, Val(wWork_Y07041F_08(13)), 0))))))))))))))))))
                            ' Offset 5, the last of the plain numeric fields before J0016.
                            sqlstr = sqlstr & ",J0015 = " & If(wDIV = 19, Val(wMas07022H30(5)),
                                                           If(wDIV = 20, Val(wMas07022H30(14)),
                                                           If(wDIV = 21, Val(wMas07022H30(23)),
                                                           If(wDIV = 22, Val(wMas07022H30(32)),
                                                           If(wDIV = 23, Val(wMas07022H30(41)),
                                                           If(wDIV = 24, Val(wMas07022H30(50)),
                                                           If(wDIV = 25, Val(wMas07022H30(59)),
                                                           If(wDIV = 26, Val(wWork_Y07041F_06(5)),
                                                           If(wDIV = 27, Val(wWork_Y07041F_06(14)),
                                                           If(wDIV = 28, Val(wWork_Y07041F_07(5)),
                                                           If(wDIV = 29, Val(wWork_Y07041F_07(14)),
                                                           If(wDIV = 30, Val(wWork_Y07041F_07(23)),
                                                           If(wDIV = 31, Val(wWork_Y07041F_07(32)),
                                                           If(wDIV = 32, Val(wWork_Y07041F_07(41)),
                                                           If(wDIV = 33, Val(wWork_Y07041F_07(50)),
                                                           If(wDIV = 34, Val(wWork_Y07041F_07(59)),
                                                           If(wDIV = 35, Val(wWork_Y07041F_08(5)),
                                                           If(wDIV = 36, Val(wWork_Y07041F_08(14)), 0))))))))))))))))))
                            ' J0016 is not read from the grid; it is always written as 0, in both
                            ' the update and the insert.
                            sqlstr = sqlstr & ",J0016 = " & "0"
                            ' J0017 takes offset 6 divided by 100000, so a grid value of "2500000"
                            ' is written as 25 and "1234567" as 12.34567. The Double becomes text
                            ' through concatenation, in the current culture's number format.
                            sqlstr = sqlstr & ",J0017 = " & If(wDIV = 19, Val(wMas07022H30(6)) / 100000, '支給額
                                                If(wDIV = 20, Val(wMas07022H30(15)) / 100000,
                                                If(wDIV = 21, Val(wMas07022H30(24)) / 100000,
                                                If(wDIV = 22, Val(wMas07022H30(33)) / 100000,
                                                If(wDIV = 23, Val(wMas07022H30(42)) / 100000,
                                                If(wDIV = 24, Val(wMas07022H30(51)) / 100000,
                                                If(wDIV = 25, Val(wMas07022H30(60)) / 100000,
                                                If(wDIV = 26, Val(wWork_Y07041F_06(6)) / 100000,
                                                If(wDIV = 27, Val(wWork_Y07041F_06(15)) / 100000,
                                                If(wDIV = 28, Val(wWork_Y07041F_07(6)) / 100000,
                                                If(wDIV = 29, Val(wWork_Y07041F_07(15)) / 100000,
                                                If(wDIV = 30, Val(wWork_Y07041F_07(24)) / 100000,
                                                If(wDIV = 31, Val(wWork_Y07041F_07(33)) / 100000,
                                                If(wDIV = 32, Val(wWork_Y07041F_07(42)) / 100000,
                                                If(wDIV = 33, Val(wWork_Y07041F_07(51)) / 100000,
                                                If(wDIV = 34, Val(wWork_Y07041F_07(60)) / 100000,
                                                If(wDIV = 35, Val(wWork_Y07041F_08(6)) / 100000,
                                                If(wDIV = 36, Val(wWork_Y07041F_08(15)) / 100000, 0))))))))))))))))))

                            ' Offset 7, written as Val reads it, with no scaling.
                            sqlstr = sqlstr & ",J0018 = " & If(wDIV = 19, Val(wMas07022H30(7)),
                                                            If(wDIV = 20, Val(wMas07022H30(16)),
                                                            If(wDIV = 21, Val(wMas07022H30(25)),
                                                            If(wDIV = 22, Val(wMas07022H30(34)),
                                                            If(wDIV = 23, Val(wMas07022H30(43)),
                                                            If(wDIV = 24, Val(wMas07022H30(52)),
                                                            If(wDIV = 25, Val(wMas07022H30(61)),
                                                            If(wDIV = 26, Val(wWork_Y07041F_06(7)),
                                                            If(wDIV = 27, Val(wWork_Y07041F_06(16)),
                                                            If(wDIV = 28, Val(wWork_Y07041F_07(7)),
                                                            If(wDIV = 29, Val(wWork_Y07041F_07(16)),
                                                            If(wDIV = 30, Val(wWork_Y07041F_07(25)),
                                                            If(wDIV = 31, Val(wWork_Y07041F_07(34)),
                                                            If(wDIV = 32, Val(wWork_Y07041F_07(43)),
                                                            If(wDIV = 33, Val(wWork_Y07041F_07(52)),
                                                            If(wDIV = 34, Val(wWork_Y07041F_07(61)),
                                                            If(wDIV = 35, Val(wWork_Y07041F_08(7)),
                                                            If(wDIV = 36, Val(wWork_Y07041F_08(16)), 0))))))))))))))))))
                            ' Offset 8, the last entry of the nine-field block. The next
                            ' division's block starts at the following index.
                            sqlstr = sqlstr & ",J0019 = " & If(wDIV = 19, Val(wMas07022H30(8)),
                                                            If(wDIV = 20, Val(wMas07022H30(17)),
                                                            If(wDIV = 21, Val(wMas07022H30(26)),
                                                            If(wDIV = 22, Val(wMas07022H30(35)),
                                                            If(wDIV = 23, Val(wMas07022H30(44)),
                                                            If(wDIV = 24, Val(wMas07022H30(53)),
                                                            If(wDIV = 25, Val(wMas07022H30(62)),
                                                            If(wDIV = 26, Val(wWork_Y07041F_06(8)),
                                                            If(wDIV = 27, Val(wWork_Y07041F_06(17)),
                                                            If(wDIV = 28, Val(wWork_Y07041F_07(8)),
                                                            If(wDIV = 29, Val(wWork_Y07041F_07(17)),
                                                            If(wDIV = 30, Val(wWork_Y07041F_07(26)),
                                                            If(wDIV = 31, Val(wWork_Y07041F_07(35)),
                                                            If(wDIV = 32, Val(wWork_Y07041F_07(44)),
                                                            If(wDIV = 33, Val(wWork_Y07041F_07(53)),
                                                            If(wDIV = 34, Val(wWork_Y07041F_07(62)),
                                                            If(wDIV = 35, Val(wWork_Y07041F_08(8)),
                                                            If(wDIV = 36, Val(wWork_Y07041F_08(17)), 0))))))))))))))))))
                            ' SEL is set to 0 on every write, whether the row is updated or
                            ' inserted.
                            sqlstr = sqlstr & ",SEL = " & "0"
                            ' CDATE gets today's date as quoted text in the current culture's
                            ' format.
                            sqlstr = sqlstr & ",CDATE = " & "'" & CDate(Date.Today) & "'"
                            ' Only CHKKEY selects the row. Because the key encodes year,
                            ' prefecture, insurer and division, at most those parts decide which
                            ' row is rewritten.
                            sqlstr = sqlstr & " WHERE "
                            sqlstr = sqlstr & "CHKKEY = " & "'" & wCHKKEY.Replace("'", "''") & "'"

                            ' Update-or-insert: the value ExecuteSql5 returns for the UPDATE is
                            ' converted with CInt, and zero or less leads to the INSERT below with
                            ' the same values.
                            If CInt(dbj.ExecuteSql5(sqlstr)) <= 0 Then
                                sqlstr = ""
                                ' The column list matches the UPDATE, and the values below follow
                                ' it in the same order. Adding a column means adding it to the
                                ' UPDATE, to this list and to the values.
                                sqlstr = sqlstr & "Insert Into JISY08F41"
                                sqlstr = sqlstr & "  ("
                                sqlstr = sqlstr & "NENDO"
                                sqlstr = sqlstr & ",TUKI"
                                sqlstr = sqlstr & ",TCD"
                                sqlstr = sqlstr & ",HCD"
                                sqlstr = sqlstr & ",DIV"
                                sqlstr = sqlstr & ",CHKKEY"
                                sqlstr = sqlstr & ",J0001"
                                sqlstr = sqlstr & ",J0002"
                                sqlstr = sqlstr & ",J0003"
                                sqlstr = sqlstr & ",J0004"
                                sqlstr = sqlstr & ",J0010"
                                sqlstr = sqlstr & ",J0011"
                                sqlstr = sqlstr & ",J0012"
                                sqlstr = sqlstr & ",J0013"
                                sqlstr = sqlstr & ",J0014"
                                sqlstr = sqlstr & ",J0015"
                                sqlstr = sqlstr & ",J0016"
                                sqlstr = sqlstr & ",J0017"
                                sqlstr = sqlstr & ",J0018"
                                sqlstr = sqlstr & ",J0019"
                                sqlstr = sqlstr & ",SEL"
                                sqlstr = sqlstr & ",CDATE"
                                sqlstr = sqlstr & ") Values "
                                sqlstr = sqlstr & " ("
                                ' NENDO comes first, then null for TUKI, in list order.
                                sqlstr = sqlstr & " '" & wNENDO & "'"
                                sqlstr = sqlstr & ", null"
                                ' Prefecture from the parameter, unquoted as in the update.
                                sqlstr = sqlstr & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ' HCD is padded to three digits, as in the key above.
                                sqlstr = sqlstr & "," & Val(JISYFDW2(2, i)).ToString("000")
                                ' The division number as text, unquoted.
                                sqlstr = sqlstr & "," & wDIV
                                ' The same key the UPDATE searched for, so a later run updates
                                ' this row instead of inserting again.
                                sqlstr = sqlstr & ",'" & wCHKKEY.Replace("'", "''") & "'"
                                ' J0001 is the division's code, trimmed, chosen by the same chain
                                ' as wJCODE.
                                sqlstr = sqlstr & ", '" & If(wDIV = 19, wMas07022H30(0),
                                                    If(wDIV = 20, wMas07022H30(9),
                                                    If(wDIV = 21, wMas07022H30(18),
                                                    If(wDIV = 22, wMas07022H30(27),
                                                    If(wDIV = 23, wMas07022H30(36),
                                                    If(wDIV = 24, wMas07022H30(45),
                                                    If(wDIV = 25, wMas07022H30(54),
                                                    If(wDIV = 26, wWork_Y07041F_06(0),
                                                    If(wDIV = 27, wWork_Y07041F_06(9),
                                                    If(wDIV = 28, wWork_Y07041F_07(0),
                                                    If(wDIV = 29, wWork_Y07041F_07(9),
                                                    If(wDIV = 30, wWork_Y07041F_07(18),
                                                    If(wDIV = 31, wWork_Y07041F_07(27),
                                                    If(wDIV = 32, wWork_Y07041F_07(36),
                                                    If(wDIV = 33, wWork_Y07041F_07(45),
                                                    If(wDIV = 34, wWork_Y07041F_07(54),
                                                    If(wDIV = 35, wWork_Y07041F_08(0),
                                                    If(wDIV = 36, wWork_Y07041F_08(9), " ")))))))))))))))))).Trim.Replace("'", "''") & "'"
                                ' J0002 to J0004 use the same two-character split as in the
                                ' update, with the same six-character need for a non-blank code.
                                sqlstr = sqlstr & ",'" & If(Not wJCODE.Trim = "", wJCODE.Substring(0, 2).Trim().Replace("'", "''"), "") & "'"
                                sqlstr = sqlstr & ",'" & If(Not wJCODE.Trim = "", wJCODE.Substring(2, 2).Trim().Replace("'", "''"), "") & "'"
                                sqlstr = sqlstr & ",'" & If(Not wJCODE.Trim = "", wJCODE.Substring(4, 2).Trim().Replace("'", "''"), "") & "'"
                                If Not wYYYYMMDD.Trim = "" And Not wJCODE.Trim = "" Then
                                    ' Here the code is trimmed before the lookup, as in the
                                    ' update path.
                                    sqlstr = sqlstr & ", '" & If(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=2 AND CD='" & wJCODE.Trim.Replace("'", "''") & "'"), "").Replace("'", "''") & "'"
                                Else
                                    ' J0010 is left empty when the code is blank.
                                    sqlstr = sqlstr & ",''"
                                End If

                                ' J0011 is offset 1 of the block, matching the update.
                                sqlstr = sqlstr & "," & If(wDIV = 19, Val(wMas07022H30(1)),
                                                If(wDIV = 20, Val(wMas07022H30(10)),
                                                If(wDIV = 21, Val(wMas07022H30(19)),
                                                If(wDIV = 22, Val(wMas07022H30(28)),
                                                If(wDIV = 23, Val(wMas07022H30(37)),
                                                If(wDIV = 24, Val(wMas07022H30(46)),
                                                If(wDIV = 25, Val(wMas07022H30(55)),
                                                If(wDIV = 26, Val(wWork_Y07041F_06(1)),
                                                If(wDIV = 27, Val(wWork_Y07041F_06(10)),
                                                If(wDIV = 28, Val(wWork_Y07041F_07(1)),
                                                If(wDIV = 29, Val(wWork_Y07041F_07(10)),
                                                If(wDIV = 30, Val(wWork_Y07041F_07(19)),
                                                If(wDIV = 31, Val(wWork_Y07041F_07(28)),
                                                If(wDIV = 32, Val(wWork_Y07041F_07(37)),
                                                If(wDIV = 33, Val(wWork_Y07041F_07(46)),
                                                If(wDIV = 34, Val(wWork_Y07041F_07(55)),
                                                If(wDIV = 35, Val(wWork_Y07041F_08(1)),
                                                If(wDIV = 36, Val(wWork_Y07041F_08(10)), 0))))))))))))))))))
                                ' J0012 is offset 2 of the block.
                                sqlstr = sqlstr & "," & If(wDIV = 19, Val(wMas07022H30(2)),
                                                         If(wDIV = 20, Val(wMas07022H30(11)),
                                                         If(wDIV = 21, Val(wMas07022H30(20)),
                                                         If(wDIV = 22, Val(wMas07022H30(29)),
                                                         If(wDIV = 23, Val(wMas07022H30(38)),
                                                         If(wDIV = 24, Val(wMas07022H30(47)),
                                                         If(wDIV = 25, Val(wMas07022H30(56)),
                                                         If(wDIV = 26, Val(wWork_Y07041F_06(2)),
                                                         If(wDIV = 27, Val(wWork_Y07041F_06(11)),
                                                         If(wDIV = 28, Val(wWork_Y07041F_07(2)),
                                                         If(wDIV = 29, Val(wWork_Y07041F_07(11)),
                                                         If(wDIV = 30, Val(wWork_Y07041F_07(20)),
                                                         If(wDIV = 31, Val(wWork_Y07041F_07(29)),
                                                         If(wDIV = 32, Val(wWork_Y07041F_07(38)),
                                                         If(wDIV = 33, Val(wWork_Y07041F_07(47)),
                                                         If(wDIV = 34, Val(wWork_Y07041F_07(56)),
                                                         If(wDIV = 35, Val(wWork_Y07041F_08(2)),
                                                         If(wDIV = 36, Val(wWork_Y07041F_08(11)), 0))))))))))))))))))
                                ' J0013 is offset 3 of the block.
                                sqlstr = sqlstr & "," & If(wDIV = 19, Val(wMas07022H30(3)),
                                                       If(wDIV = 20, Val(wMas07022H30(12)),
                                                       If(wDIV = 21, Val(wMas07022H30(21)),
                                                       If(wDIV = 22, Val(wMas07022H30(30)),
                                                       If(wDIV = 23, Val(wMas07022H30(39)),
                                                       If(wDIV = 24, Val(wMas07022H30(48)),
                                                       If(wDIV = 25, Val(wMas07022H30(57)),
                                                       If(wDIV = 26, Val(wWork_Y07041F_06(3)),
                                                       If(wDIV = 27, Val(wWork_Y07041F_06(12)),
                                                       If(wDIV = 28, Val(wWork_Y07041F_07(3)),
                                                       If(wDIV = 29, Val(wWork_Y07041F_07(12)),
                                                       If(wDIV = 30, Val(wWork_Y07041F_07(21)),
                                                       If(wDIV = 31, Val(wWork_Y07041F_07(30)),
                                                       If(wDIV = 32, Val(wWork_Y07041F_07(39)),
                                                       If(wDIV = 33, Val(wWork_Y07041F_07(48)),
                                                       If(wDIV = 34, Val(wWork_Y07041F_07(57)),
                                                       If(wDIV = 35, Val(wWork_Y07041F_08(3)),
                                                       If(wDIV = 36, Val(wWork_Y07041F_08(12)), 0))))))))))))))))))
                                ' J0014 is offset 4 of the block.
                                sqlstr = sqlstr & "," & If(wDIV = 19, Val(wMas07022H30(4)),
                                                       If(wDIV = 20, Val(wMas07022H30(13)),
                                                       If(wDIV = 21, Val(wMas07022H30(22)),
                                                       If(wDIV = 22, Val(wMas07022H30(31)),
                                                       If(wDIV = 23, Val(wMas07022H30(40)),
                                                       If(wDIV = 24, Val(wMas07022H30(49)),
                                                       If(wDIV = 25, Val(wMas07022H30(58)),
                                                       If(wDIV = 26, Val(wWork_Y07041F_06(4)),
                                                       If(wDIV = 27, Val(wWork_Y07041F_06(13)),
                                                       If(wDIV = 28, Val(wWork_Y07041F_07(4)),
                                                       If(wDIV = 29, Val(wWork_Y07041F_07(13)),
                                                       If(wDIV = 30, Val(wWork_Y07041F_07(22)),
                                                       If(wDIV = 31, Val(wWork_Y07041F_07(31)),
                                                       If(wDIV = 32, Val(wWork_Y07041F_07(40)),
                                                       If(wDIV = 33, Val(wWork_Y07041F_07(49)),
                                                       If(wDIV = 34, Val(wWork_Y07041F_07(58)),
                                                       If(wDIV = 35, Val(wWork_Y07041F_08(4)),
                                                       If(wDIV = 36, Val(wWork_Y07041F_08(13)), 0))))))))))))))))))
                                ' J0015 is offset 5 of the block.
                                sqlstr = sqlstr & "," & If(wDIV = 19, Val(wMas07022H30(5)),
                                                       If(wDIV = 20, Val(wMas07022H30(14)),
                                                       If(wDIV = 21, Val(wMas07022H30(23)),
                                                       If(wDIV = 22, Val(wMas07022H30(32)),
                                                       If(wDIV = 23, Val(wMas07022H30(41)),
                                                       If(wDIV = 24, Val(wMas07022H30(50)),
                                                       If(wDIV = 25, Val(wMas07022H30(59)),
                                                       If(wDIV = 26, Val(wWork_Y07041F_06(5)),
                                                       If(wDIV = 27, Val(wWork_Y07041F_06(14)),
                                                       If(wDIV = 28, Val(wWork_Y07041F_07(5)),
                                                       If(wDIV = 29, Val(wWork_Y07041F_07(14)),
                                                       If(wDIV = 30, Val(wWork_Y07041F_07(23)),
                                                       If(wDIV = 31, Val(wWork_Y07041F_07(32)),
                                                       If(wDIV = 32, Val(wWork_Y07041F_07(41)),
                                                       If(wDIV = 33, Val(wWork_Y07041F_07(50)),
                                                       If(wDIV = 34, Val(wWork_Y07041F_07(59)),
                                                       If(wDIV = 35, Val(wWork_Y07041F_08(5)),
                                                       If(wDIV = 36, Val(wWork_Y07041F_08(14)), 0))))))))))))))))))
                                ' J0016 is always 0, as in the update.
                                sqlstr = sqlstr & "," & "0"
                                ' J0017 is offset 6 scaled by 1/100000, as in the update.
                                sqlstr = sqlstr & "," & If(wDIV = 19, Val(wMas07022H30(6)) / 100000, '支給額
                                                If(wDIV = 20, Val(wMas07022H30(15)) / 100000,
                                                If(wDIV = 21, Val(wMas07022H30(24)) / 100000,
                                                If(wDIV = 22, Val(wMas07022H30(33)) / 100000,
                                                If(wDIV = 23, Val(wMas07022H30(42)) / 100000,
                                                If(wDIV = 24, Val(wMas07022H30(51)) / 100000,
                                                If(wDIV = 25, Val(wMas07022H30(60)) / 100000,
                                                If(wDIV = 26, Val(wWork_Y07041F_06(6)) / 100000,
                                                If(wDIV = 27, Val(wWork_Y07041F_06(15)) / 100000,
                                                If(wDIV = 28, Val(wWork_Y07041F_07(6)) / 100000,
                                                If(wDIV = 29, Val(wWork_Y07041F_07(15)) / 100000,
                                                If(wDIV = 30, Val(wWork_Y07041F_07(24)) / 100000,
                                                If(wDIV = 31, Val(wWork_Y07041F_07(33)) / 100000,
                                                If(wDIV = 32, Val(wWork_Y07041F_07(42)) / 100000,
                                                If(wDIV = 33, Val(wWork_Y07041F_07(51)) / 100000,
                                                If(wDIV = 34, Val(wWork_Y07041F_07(60)) / 100000,
                                                If(wDIV = 35, Val(wWork_Y07041F_08(6)) / 100000,
                                                If(wDIV = 36, Val(wWork_Y07041F_08(15)) / 100000, 0))))))))))))))))))

                                ' J0018 is offset 7 of the block.
                                sqlstr = sqlstr & "," & If(wDIV = 19, Val(wMas07022H30(7)),
                                                            If(wDIV = 20, Val(wMas07022H30(16)),
                                                            If(wDIV = 21, Val(wMas07022H30(25)),
                                                            If(wDIV = 22, Val(wMas07022H30(34)),
                                                            If(wDIV = 23, Val(wMas07022H30(43)),
                                                            If(wDIV = 24, Val(wMas07022H30(52)),
                                                            If(wDIV = 25, Val(wMas07022H30(61)),
                                                            If(wDIV = 26, Val(wWork_Y07041F_06(7)),
                                                            If(wDIV = 27, Val(wWork_Y07041F_06(16)),
                                                            If(wDIV = 28, Val(wWork_Y07041F_07(7)),
                                                            If(wDIV = 29, Val(wWork_Y07041F_07(16)),
                                                            If(wDIV = 30, Val(wWork_Y07041F_07(25)),
                                                            If(wDIV = 31, Val(wWork_Y07041F_07(34)),
                                                            If(wDIV = 32, Val(wWork_Y07041F_07(43)),
                                                            If(wDIV = 33, Val(wWork_Y07041F_07(52)),
                                                            If(wDIV = 34, Val(wWork_Y07041F_07(61)),
                                                            If(wDIV = 35, Val(wWork_Y07041F_08(7)),
                                                            If(wDIV = 36, Val(wWork_Y07041F_08(16)), 0))))))))))))))))))
                                ' J0019 is offset 8 of the block.
                                sqlstr = sqlstr & "," & If(wDIV = 19, Val(wMas07022H30(8)),
                                                            If(wDIV = 20, Val(wMas07022H30(17)),
                                                            If(wDIV = 21, Val(wMas07022H30(26)),
                                                            If(wDIV = 22, Val(wMas07022H30(35)),
                                                            If(wDIV = 23, Val(wMas07022H30(44)),
                                                            If(wDIV = 24, Val(wMas07022H30(53)),
                                                            If(wDIV = 25, Val(wMas07022H30(62)),
                                                            If(wDIV = 26, Val(wWork_Y07041F_06(8)),
                                                            If(wDIV = 27, Val(wWork_Y07041F_06(17)),
                                                            If(wDIV = 28, Val(wWork_Y07041F_07(8)),
                                                            If(wDIV = 29, Val(wWork_Y07041F_07(17)),
                                                            If(wDIV = 30, Val(wWork_Y07041F_07(26)),
                                                            If(wDIV = 31, Val(wWork_Y07041F_07(35)),
                                                            If(wDIV = 32, Val(wWork_Y07041F_07(44)),
                                                            If(wDIV = 33, Val(wWork_Y07041F_07(53)),
                                                            If(wDIV = 34, Val(wWork_Y07041F_07(62)),
                                                            If(wDIV = 35, Val(wWork_Y07041F_08(8)),
                                                            If(wDIV = 36, Val(wWork_Y07041F_08(17)), 0))))))))))))))))))
                                ' SEL starts at 0.
                                sqlstr = sqlstr & "," & "0"
                                ' CDATE is today's date, as in the update.
                                sqlstr = sqlstr & ", '" & CDate(Date.Today) & "'"
                                sqlstr = sqlstr & ")"

                                ' The INSERT's return value is not examined. Only an exception
                                ' from it stops the loops, through the Catch below.
                                dbj.ExecuteSql5(sqlstr)

                            End If
                        Else
                        End If

                    End If

                Next i

            Next seq

        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original kept as the
            ' inner exception. This includes a short code in Substring and a failed SQL statement,
            ' so an error never shows up as a False result.
            Throw New Exception("DJIY07041F12 " & ex.Message, ex)
        End Try

        ' Reached only after all eighteen division passes finish.
        DJIY07041F12 = True

    End Function

End Class
