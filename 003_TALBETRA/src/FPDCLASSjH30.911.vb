' Turns rows of the shared JISYFDW2 string table into upserts against the JISY1011 summary table,
' one per qualifying record "01" row. Each summary holds 150 J columns, 25 values from the row
' itself and 25 from each of five sibling records that ワーク参照1 returns. Every value goes through
' Val, and the fourth value of each group of five is divided by 100000000. Before any lookup, the
' insurer must pass the master check in ワーク有. The code then builds an UPDATE keyed on CHKKEY and
' sends it through dbj.ExecuteSql5, and builds an INSERT with the same values in the same order
' only when that UPDATE returns zero or less.
Imports System.Web
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one JISY1011 summary for each row of form Y090111 with record type "01" whose year
    ''' falls within the range and whose insurer passes the master check. Returns False only when
    ''' JISYFDW2 is Nothing. Otherwise it returns True, even when no row qualifies. Any failure is
    ''' rethrown with the method name in front.
    ''' </summary>
    Public Function DJIY090111(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY090111 = False
        ' The Try wraps the whole scan. A failure on one row, whether from Date.Parse, a short
        ' lookup array or a rejected statement, stops every later row from being processed.
        Try

            ' Without a work table there is nothing to summarise, so this is the one path that
            ' returns False without throwing.
            If JISYFDW2 Is Nothing Then Return False
            ' One sql buffer serves every statement of every row. It is reset before each UPDATE
            ' and each INSERT, so text from the previous row never carries into the next
            ' statement.
            Dim sql As String = ""
            ' Rows run along the second dimension and fields along the first, so JISYFDW2(f, I) is
            ' field f of row I.
            For I As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first row with an empty or missing year ends the scan, so any rows after a
                ' blank one are never read.
                If JISYFDW2(0, I) Is Nothing OrElse JISYFDW2(0, I) = "" Then
                    ' Exit For leaves only the loop. The method still reaches Return True after a
                    ' blank row, even when that row is the very first one.
                    Exit For
                End If
                ' DATA(k) holds field k + 8 of the current row. This lines up the record "01"
                ' values with the wkDATA arrays, which are indexed from 0 the same way.
                Dim DATA() As String = {
                        JISYFDW2(8, I),
                        JISYFDW2(9, I),
                        JISYFDW2(10, I),
                        JISYFDW2(11, I),
                        JISYFDW2(12, I),
                        JISYFDW2(13, I),
                        JISYFDW2(14, I),
                        JISYFDW2(15, I),
                        JISYFDW2(16, I),
                        JISYFDW2(17, I),
                        JISYFDW2(18, I),
                        JISYFDW2(19, I),
                        JISYFDW2(20, I),
                        JISYFDW2(21, I),
                        JISYFDW2(22, I),
                        JISYFDW2(23, I),
                        JISYFDW2(24, I),
                        JISYFDW2(25, I),
                        JISYFDW2(26, I),
                        JISYFDW2(27, I),
                        JISYFDW2(28, I),
                        JISYFDW2(29, I),
                        JISYFDW2(30, I),
                        JISYFDW2(31, I),
                        JISYFDW2(32, I),
                        JISYFDW2(33, I),
                        JISYFDW2(34, I),
                        JISYFDW2(35, I),
                        JISYFDW2(36, I),
                        JISYFDW2(37, I),
                        JISYFDW2(38, I),
                        JISYFDW2(39, I),
                        JISYFDW2(40, I),
                        JISYFDW2(41, I),
                        JISYFDW2(42, I),
                        JISYFDW2(43, I),
                        JISYFDW2(44, I),
                        JISYFDW2(45, I),
                        JISYFDW2(46, I),
                        JISYFDW2(47, I),
                        JISYFDW2(48, I),
                        JISYFDW2(49, I),
                        JISYFDW2(50, I),
                        JISYFDW2(51, I),
                        JISYFDW2(52, I),
                        JISYFDW2(53, I),
                        JISYFDW2(54, I),
                        JISYFDW2(55, I),
                        JISYFDW2(56, I),
                        JISYFDW2(57, I),
                        JISYFDW2(58, I),
                        JISYFDW2(59, I),
                        JISYFDW2(60, I),
                        JISYFDW2(61, I),
                        JISYFDW2(62, I),
                        JISYFDW2(63, I),
                        JISYFDW2(64, I),
                        JISYFDW2(65, I),
                        JISYFDW2(66, I),
                        JISYFDW2(67, I),
                        JISYFDW2(68, I),
                        JISYFDW2(69, I),
                        JISYFDW2(70, I),
                        JISYFDW2(71, I),
                        JISYFDW2(72, I),
                        JISYFDW2(73, I),
                        JISYFDW2(74, I),
                        JISYFDW2(75, I),
                        JISYFDW2(76, I),
                        JISYFDW2(77, I),
                        JISYFDW2(78, I),
                        JISYFDW2(79, I),
                        JISYFDW2(80, I),
                        JISYFDW2(81, I),
                        JISYFDW2(82, I),
                        JISYFDW2(83, I),
                        JISYFDW2(84, I),
                        JISYFDW2(85, I),
                        JISYFDW2(86, I),
                        JISYFDW2(87, I)}
                ' Field 0 is a year offset from 2000. For example, "18" gives 2018 and the text
                ' "20180101". Val reads only leading digits, so a blank or non-numeric year
                ' becomes 2000.
                Dim nendo As String = (Val(JISYFDW2(0, I)) + 2000).ToString("0000") + "0101"
                ' Assigning the parsed Date back to a String turns it into date text in the
                ' current culture's format. From here on, nendo is that text, both in the range
                ' test and in the NENDO column.
                nendo = Date.Parse(nendo.Substring(0, 4) & "/" & nendo.Substring(4, 2) & "/" & nendo.Substring(6, 2))
                ' The range test compares strings, not dates. g開始年度 and g終了年度 must therefore use
                ' the same text format as nendo for the comparison to follow calendar order. Only
                ' record type "01" opens a summary. Records 02 to 06 of the same form are reached
                ' through the lookups below.
                If JISYFDW2(7, I) = "Y090111" And
                   JISYFDW2(3, I) = "01" And
                   nendo >= g開始年度 And
                   nendo <= g終了年度 Then
                    ' tcd is the caller's prefecture, not field 1 of the row. The key is therefore
                    ' built from the argument, while the five lookups below filter on the row's
                    ' own stored value.
                    Dim tcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' div is fixed. Integer.Parse("00") is 0, and ToString("00") turns it back
                    ' into "00", so every key ends in "00", in step with the DIV = 00 literal
                    ' written below.
                    Dim div As String = "00"
                    ' For example, 2018, "13" and "005" give "20180000001300500". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    Dim chkkey As String = Date.Parse(nendo).ToString("yyyy") & "000000" & tcd & Val(JISYFDW2(2, I)).ToString("000") & Integer.Parse(div).ToString("00")
                    ' The master check filters on the prefecture argument with SEL=1, not on the
                    ' prefecture stored in the row. Rows for insurers outside that selection are
                    ' skipped without notice.
                    If ワーク有(JISYFDW2(2, I), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") = True Then
                        ' The five follow-up lookups match the row's own year, prefecture (field
                        ' 1) and insurer (field 2), and pass the index after the current row. Each
                        ' result must hold at least 25 entries. A shorter array, or Nothing,
                        ' throws when indexed below, and that aborts the whole run through the
                        ' Catch.
                        Dim wkDATA2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090111 AND REC=02 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        ' This call and the four after it differ only in the REC value, 03 to 06
                        ' here and 02 above, and each result is held in the wkDATA array with the
                        ' matching number. The NENDO condition uses the raw field 0 text such as
                        ' "18", not the formatted date in nendo. Year, prefecture and insurer all
                        ' go into the condition unquoted, exactly as they are stored in the row.
                        Dim wkDATA3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090111 AND REC=03 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        Dim wkDATA4() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090111 AND REC=04 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        Dim wkDATA5() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090111 AND REC=05 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)
                        ' The REC=06 result feeds every column whose name ends in 6, from J0116
                        ' through J0556.
                        Dim wkDATA6() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y090111 AND REC=06 AND NENDO=" & JISYFDW2(0, I) & " AND TCD=" & JISYFDW2(1, I) & " AND HCD=" & JISYFDW2(2, I), I + 1)

                        ' The buffer is cleared again here, so a statement left over from the
                        ' previous qualifying row cannot prefix this UPDATE.
                        sql = ""
                        ' Column J0abc takes group a (1 to 5), field b (1 to 5) and record c (1 to
                        ' 6). Record 1 is DATA and records 2 to 6 are wkDATA2 to wkDATA6. The
                        ' index is (a-1)*5 + (b-1), so J0243 is wkDATA3(8).
                        sql &= "UPDATE JISY1011"
                        ' The SET list names the same columns the INSERT lists, in the same order
                        ' and with the same conversions, so a row ends up with the same content
                        ' whether it was updated or inserted.
                        sql &= "   SET "
                        ' NENDO is written as the culture-formatted date text from above, in
                        ' quotes.
                        sql &= "NENDO = '" & nendo & "'"
                        ' TUKI is set to null both here and in the INSERT, so whatever value the
                        ' column held before is wiped whenever an existing row is updated.
                        sql &= ",TUKI = null"
                        ' TCD goes in as a bare number, so a code such as "01" is stored as 1,
                        ' while CHKKEY keeps the argument's text "01".
                        sql &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is padded to three digits but left unquoted, so the database reads
                        ' it as a numeric literal.
                        sql &= ",HCD = " & Val(JISYFDW2(2, I)).ToString("000")
                        ' DIV is written as the bare literal 00, which the database reads as the
                        ' number 0. The key text still carries the two characters "00".
                        sql &= ",DIV = 00"
                        ' Doubling single quotes keeps the key a single SQL string literal. The
                        ' key is digits apart from tcd, so the escaping only changes anything if
                        ' the prefecture argument itself holds a quote.
                        sql &= ",CHKKEY = '" & chkkey.Replace("'", "''") & "'"
                        ' Val turns a blank field into 0 and stops at the first character it
                        ' cannot read. A value such as "1,234" is therefore written as 1.
                        sql &= ",J0111 = " & Val(DATA(0))
                        ' DATA(1) is field 9 of the row, so J0121 takes its value from JISYFDW2(9,
                        ' I). Each later index k likewise reads field k + 8.
                        sql &= ",J0121 = " & Val(DATA(1))
                        sql &= ",J0131 = " & Val(DATA(2))
                        ' Field 4 of every group, at indexes 3, 8, 13, 18 and 23, is divided by
                        ' 100000000. For example, 250000000 becomes 2.5. The quotient is a Double,
                        ' so the SQL text can carry a fractional part.
                        sql &= ",J0141 = " & Val(DATA(3)) / 100000000
                        ' Fields 1, 2, 3 and 5 of a group are written as Val returns them. Only
                        ' field 4 is scaled.
                        sql &= ",J0151 = " & Val(DATA(4))
                        ' J0211 opens group 2 at DATA(5), the sixth value, which is field 13 of
                        ' the row.
                        sql &= ",J0211 = " & Val(DATA(5))
                        sql &= ",J0221 = " & Val(DATA(6))
                        sql &= ",J0231 = " & Val(DATA(7))
                        sql &= ",J0241 = " & Val(DATA(8)) / 100000000
                        sql &= ",J0251 = " & Val(DATA(9))
                        ' J0311 opens group 3 at DATA(10), which is field 18 of the row.
                        sql &= ",J0311 = " & Val(DATA(10))
                        sql &= ",J0321 = " & Val(DATA(11))
                        sql &= ",J0331 = " & Val(DATA(12))
                        sql &= ",J0341 = " & Val(DATA(13)) / 100000000
                        sql &= ",J0351 = " & Val(DATA(14))
                        ' J0411 opens group 4 at DATA(15), which is field 23 of the row.
                        sql &= ",J0411 = " & Val(DATA(15))
                        sql &= ",J0421 = " & Val(DATA(16))
                        sql &= ",J0431 = " & Val(DATA(17))
                        sql &= ",J0441 = " & Val(DATA(18)) / 100000000
                        sql &= ",J0451 = " & Val(DATA(19))
                        ' J0511 opens group 5 at DATA(20), which is field 28 of the row.
                        sql &= ",J0511 = " & Val(DATA(20))
                        sql &= ",J0521 = " & Val(DATA(21))
                        sql &= ",J0531 = " & Val(DATA(22))
                        sql &= ",J0541 = " & Val(DATA(23)) / 100000000
                        ' J0551 is DATA(24), field 32 of the row, and the last record "01" value
                        ' written to the summary.
                        sql &= ",J0551 = " & Val(DATA(24))
                        ' From here on, values come from the lookup arrays rather than straight
                        ' from JISYFDW2. Their positions therefore follow the order in which
                        ' ワーク参照1 returns the DATA fields, starting with wkDATA2(0) for J0112.
                        sql &= ",J0112 = " & Val(wkDATA2(0))
                        sql &= ",J0122 = " & Val(wkDATA2(1))
                        sql &= ",J0132 = " & Val(wkDATA2(2))
                        ' The same scale applies to field 4 of every group in records 2 to 6. For
                        ' example, a wkDATA2(3) of "300000000" becomes 3, and "150000000" becomes
                        ' 1.5. The Double is turned into text with the current culture's number
                        ' format, so the decimal separator in the SQL follows that culture.
                        sql &= ",J0142 = " & Val(wkDATA2(3)) / 100000000
                        sql &= ",J0152 = " & Val(wkDATA2(4))
                        sql &= ",J0212 = " & Val(wkDATA2(5))
                        sql &= ",J0222 = " & Val(wkDATA2(6))
                        sql &= ",J0232 = " & Val(wkDATA2(7))
                        sql &= ",J0242 = " & Val(wkDATA2(8)) / 100000000
                        sql &= ",J0252 = " & Val(wkDATA2(9))
                        sql &= ",J0312 = " & Val(wkDATA2(10))
                        sql &= ",J0322 = " & Val(wkDATA2(11))
                        sql &= ",J0332 = " & Val(wkDATA2(12))
                        sql &= ",J0342 = " & Val(wkDATA2(13)) / 100000000
                        sql &= ",J0352 = " & Val(wkDATA2(14))
                        sql &= ",J0412 = " & Val(wkDATA2(15))
                        sql &= ",J0422 = " & Val(wkDATA2(16))
                        sql &= ",J0432 = " & Val(wkDATA2(17))
                        sql &= ",J0442 = " & Val(wkDATA2(18)) / 100000000
                        sql &= ",J0452 = " & Val(wkDATA2(19))
                        sql &= ",J0512 = " & Val(wkDATA2(20))
                        sql &= ",J0522 = " & Val(wkDATA2(21))
                        sql &= ",J0532 = " & Val(wkDATA2(22))
                        sql &= ",J0542 = " & Val(wkDATA2(23)) / 100000000
                        ' J0552 is wkDATA2(24), the highest index read from any lookup array. This
                        ' is why each array must reach index 24.
                        sql &= ",J0552 = " & Val(wkDATA2(24))
                        ' The record 3 block starts here. It repeats the record 2 pattern, using
                        ' wkDATA3 with the same indexes and the same scaled positions.
                        sql &= ",J0113 = " & Val(wkDATA3(0))
                        sql &= ",J0123 = " & Val(wkDATA3(1))
                        sql &= ",J0133 = " & Val(wkDATA3(2))
                        sql &= ",J0143 = " & Val(wkDATA3(3)) / 100000000
                        sql &= ",J0153 = " & Val(wkDATA3(4))
                        sql &= ",J0213 = " & Val(wkDATA3(5))
                        sql &= ",J0223 = " & Val(wkDATA3(6))
                        sql &= ",J0233 = " & Val(wkDATA3(7))
                        sql &= ",J0243 = " & Val(wkDATA3(8)) / 100000000
                        sql &= ",J0253 = " & Val(wkDATA3(9))
                        sql &= ",J0313 = " & Val(wkDATA3(10))
                        sql &= ",J0323 = " & Val(wkDATA3(11))
                        sql &= ",J0333 = " & Val(wkDATA3(12))
                        sql &= ",J0343 = " & Val(wkDATA3(13)) / 100000000
                        sql &= ",J0353 = " & Val(wkDATA3(14))
                        sql &= ",J0413 = " & Val(wkDATA3(15))
                        sql &= ",J0423 = " & Val(wkDATA3(16))
                        sql &= ",J0433 = " & Val(wkDATA3(17))
                        sql &= ",J0443 = " & Val(wkDATA3(18)) / 100000000
                        sql &= ",J0453 = " & Val(wkDATA3(19))
                        sql &= ",J0513 = " & Val(wkDATA3(20))
                        sql &= ",J0523 = " & Val(wkDATA3(21))
                        sql &= ",J0533 = " & Val(wkDATA3(22))
                        sql &= ",J0543 = " & Val(wkDATA3(23)) / 100000000
                        sql &= ",J0553 = " & Val(wkDATA3(24))
                        ' The record 4 block reads wkDATA4. Its fourth value of each group, at
                        ' indexes 3, 8, 13, 18 and 23, is divided the same way.
                        sql &= ",J0114 = " & Val(wkDATA4(0))
                        sql &= ",J0124 = " & Val(wkDATA4(1))
                        sql &= ",J0134 = " & Val(wkDATA4(2))
                        sql &= ",J0144 = " & Val(wkDATA4(3)) / 100000000
                        sql &= ",J0154 = " & Val(wkDATA4(4))
                        sql &= ",J0214 = " & Val(wkDATA4(5))
                        sql &= ",J0224 = " & Val(wkDATA4(6))
                        sql &= ",J0234 = " & Val(wkDATA4(7))
                        sql &= ",J0244 = " & Val(wkDATA4(8)) / 100000000
                        sql &= ",J0254 = " & Val(wkDATA4(9))
                        sql &= ",J0314 = " & Val(wkDATA4(10))
                        sql &= ",J0324 = " & Val(wkDATA4(11))
                        sql &= ",J0334 = " & Val(wkDATA4(12))
                        sql &= ",J0344 = " & Val(wkDATA4(13)) / 100000000
                        sql &= ",J0354 = " & Val(wkDATA4(14))
                        sql &= ",J0414 = " & Val(wkDATA4(15))
                        sql &= ",J0424 = " & Val(wkDATA4(16))
                        sql &= ",J0434 = " & Val(wkDATA4(17))
                        sql &= ",J0444 = " & Val(wkDATA4(18)) / 100000000
                        sql &= ",J0454 = " & Val(wkDATA4(19))
                        sql &= ",J0514 = " & Val(wkDATA4(20))
                        sql &= ",J0524 = " & Val(wkDATA4(21))
                        sql &= ",J0534 = " & Val(wkDATA4(22))
                        sql &= ",J0544 = " & Val(wkDATA4(23)) / 100000000
                        sql &= ",J0554 = " & Val(wkDATA4(24))
                        ' The record 5 block reads wkDATA5 in the same order and feeds the columns
                        ' ending in 5.
                        sql &= ",J0115 = " & Val(wkDATA5(0))
                        sql &= ",J0125 = " & Val(wkDATA5(1))
                        sql &= ",J0135 = " & Val(wkDATA5(2))
                        sql &= ",J0145 = " & Val(wkDATA5(3)) / 100000000
                        sql &= ",J0155 = " & Val(wkDATA5(4))
                        sql &= ",J0215 = " & Val(wkDATA5(5))
                        sql &= ",J0225 = " & Val(wkDATA5(6))
                        sql &= ",J0235 = " & Val(wkDATA5(7))
                        sql &= ",J0245 = " & Val(wkDATA5(8)) / 100000000
                        sql &= ",J0255 = " & Val(wkDATA5(9))
                        sql &= ",J0315 = " & Val(wkDATA5(10))
                        sql &= ",J0325 = " & Val(wkDATA5(11))
                        sql &= ",J0335 = " & Val(wkDATA5(12))
                        sql &= ",J0345 = " & Val(wkDATA5(13)) / 100000000
                        sql &= ",J0355 = " & Val(wkDATA5(14))
                        sql &= ",J0415 = " & Val(wkDATA5(15))
                        sql &= ",J0425 = " & Val(wkDATA5(16))
                        sql &= ",J0435 = " & Val(wkDATA5(17))
                        sql &= ",J0445 = " & Val(wkDATA5(18)) / 100000000
                        sql &= ",J0455 = " & Val(wkDATA5(19))
                        sql &= ",J0515 = " & Val(wkDATA5(20))
                        sql &= ",J0525 = " & Val(wkDATA5(21))
                        sql &= ",J0535 = " & Val(wkDATA5(22))
                        sql &= ",J0545 = " & Val(wkDATA5(23)) / 100000000
                        sql &= ",J0555 = " & Val(wkDATA5(24))
                        ' The record 6 block is the last group of 25 and closes the 150 J columns
                        ' before SEL and CDATE.
                        sql &= ",J0116 = " & Val(wkDATA6(0))
                        sql &= ",J0126 = " & Val(wkDATA6(1))
                        sql &= ",J0136 = " & Val(wkDATA6(2))
                        sql &= ",J0146 = " & Val(wkDATA6(3)) / 100000000
                        sql &= ",J0156 = " & Val(wkDATA6(4))
                        sql &= ",J0216 = " & Val(wkDATA6(5))
                        sql &= ",J0226 = " & Val(wkDATA6(6))
                        sql &= ",J0236 = " & Val(wkDATA6(7))
                        sql &= ",J0246 = " & Val(wkDATA6(8)) / 100000000
                        sql &= ",J0256 = " & Val(wkDATA6(9))
                        sql &= ",J0316 = " & Val(wkDATA6(10))
                        sql &= ",J0326 = " & Val(wkDATA6(11))
                        sql &= ",J0336 = " & Val(wkDATA6(12))
                        sql &= ",J0346 = " & Val(wkDATA6(13)) / 100000000
                        sql &= ",J0356 = " & Val(wkDATA6(14))
                        sql &= ",J0416 = " & Val(wkDATA6(15))
                        sql &= ",J0426 = " & Val(wkDATA6(16))
                        sql &= ",J0436 = " & Val(wkDATA6(17))
                        sql &= ",J0446 = " & Val(wkDATA6(18)) / 100000000
                        sql &= ",J0456 = " & Val(wkDATA6(19))
                        sql &= ",J0516 = " & Val(wkDATA6(20))
                        sql &= ",J0526 = " & Val(wkDATA6(21))
                        sql &= ",J0536 = " & Val(wkDATA6(22))
                        sql &= ",J0546 = " & Val(wkDATA6(23)) / 100000000
                        ' J0556 completes the SET list for the J columns. Any new J column has to
                        ' be added here, in the column list below and in the value list, all at
                        ' the same position.
                        sql &= ",J0556 = " & Val(wkDATA6(24))
                        ' Every write, whether update or insert, leaves SEL at 0 and stamps CDATE
                        ' with today's date as text.
                        sql &= ",SEL = 0"
                        ' Date.Today has no time part, so concatenating it yields only the date in
                        ' the current culture's short format, quoted as text. Two runs under
                        ' different cultures can store CDATE in different forms.
                        sql &= ",CDATE = '" & Date.Today & "'"
                        ' The WHERE clause carries only CHKKEY. Year, prefecture and insurer are
                        ' not tested separately, so two rows whose keys happen to match are
                        ' treated as one summary.
                        sql &= " WHERE "
                        ' Matching is on CHKKEY alone. If more than one row shares a key, every
                        ' one of them is overwritten with the same values.
                        sql &= "CHKKEY = '" & chkkey.Replace("'", "''") & "'"
                        ' A result of zero or less from ExecuteSql5 is taken to mean no summary
                        ' exists yet, and only then is a new row inserted.
                        If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                            ' The buffer still holds the UPDATE text, so it is emptied before the
                            ' INSERT is built. Appending to it instead would send both statements
                            ' as one string.
                            sql = ""
                            ' The column list and the value list are matched by position. A column
                            ' added or moved here must be added or moved at the same position in
                            ' the values, and in the UPDATE above, or values land in the wrong
                            ' columns.
                            sql &= "Insert Into JISY1011"
                            ' The INSERT repeats every column of the UPDATE. It runs only for a
                            ' key that the UPDATE did not report as present.
                            sql &= "  ("
                            sql &= "NENDO"
                            sql &= ",TUKI"
                            sql &= ",TCD"
                            sql &= ",HCD"
                            sql &= ",DIV"
                            ' CHKKEY is the sixth column. The next insert through this path finds
                            ' the row with this key in the UPDATE's WHERE clause.
                            sql &= ",CHKKEY"
                            ' The J columns run record by record, and within each record group by
                            ' group, the same order the SET list used.
                            sql &= ",J0111"
                            sql &= ",J0121"
                            sql &= ",J0131"
                            sql &= ",J0141"
                            sql &= ",J0151"
                            sql &= ",J0211"
                            sql &= ",J0221"
                            sql &= ",J0231"
                            sql &= ",J0241"
                            sql &= ",J0251"
                            sql &= ",J0311"
                            sql &= ",J0321"
                            sql &= ",J0331"
                            sql &= ",J0341"
                            sql &= ",J0351"
                            sql &= ",J0411"
                            sql &= ",J0421"
                            sql &= ",J0431"
                            sql &= ",J0441"
                            sql &= ",J0451"
                            sql &= ",J0511"
                            sql &= ",J0521"
                            sql &= ",J0531"
                            sql &= ",J0541"
                            sql &= ",J0551"
                            ' The record 2 column names start here as the 32nd column: 6 key
                            ' columns plus 25 record 1 columns come first.
                            sql &= ",J0112"
                            sql &= ",J0122"
                            sql &= ",J0132"
                            sql &= ",J0142"
                            sql &= ",J0152"
                            sql &= ",J0212"
                            sql &= ",J0222"
                            sql &= ",J0232"
                            sql &= ",J0242"
                            sql &= ",J0252"
                            sql &= ",J0312"
                            sql &= ",J0322"
                            sql &= ",J0332"
                            sql &= ",J0342"
                            sql &= ",J0352"
                            sql &= ",J0412"
                            sql &= ",J0422"
                            sql &= ",J0432"
                            sql &= ",J0442"
                            sql &= ",J0452"
                            sql &= ",J0512"
                            sql &= ",J0522"
                            sql &= ",J0532"
                            sql &= ",J0542"
                            sql &= ",J0552"
                            ' The record 3 columns start as the 57th column.
                            sql &= ",J0113"
                            sql &= ",J0123"
                            sql &= ",J0133"
                            sql &= ",J0143"
                            sql &= ",J0153"
                            sql &= ",J0213"
                            sql &= ",J0223"
                            sql &= ",J0233"
                            sql &= ",J0243"
                            sql &= ",J0253"
                            sql &= ",J0313"
                            sql &= ",J0323"
                            sql &= ",J0333"
                            sql &= ",J0343"
                            sql &= ",J0353"
                            sql &= ",J0413"
                            sql &= ",J0423"
                            sql &= ",J0433"
                            sql &= ",J0443"
                            sql &= ",J0453"
                            sql &= ",J0513"
                            sql &= ",J0523"
                            sql &= ",J0533"
                            sql &= ",J0543"
                            sql &= ",J0553"
                            ' The record 4 columns start as the 82nd column.
                            sql &= ",J0114"
                            sql &= ",J0124"
                            sql &= ",J0134"
                            sql &= ",J0144"
                            sql &= ",J0154"
                            sql &= ",J0214"
                            sql &= ",J0224"
                            sql &= ",J0234"
                            sql &= ",J0244"
                            sql &= ",J0254"
                            sql &= ",J0314"
                            sql &= ",J0324"
                            sql &= ",J0334"
                            sql &= ",J0344"
                            sql &= ",J0354"
                            sql &= ",J0414"
                            sql &= ",J0424"
                            sql &= ",J0434"
                            sql &= ",J0444"
                            sql &= ",J0454"
                            sql &= ",J0514"
                            sql &= ",J0524"
                            sql &= ",J0534"
                            sql &= ",J0544"
                            sql &= ",J0554"
                            ' The record 5 columns start as the 107th column.
                            sql &= ",J0115"
                            sql &= ",J0125"
                            sql &= ",J0135"
                            sql &= ",J0145"
                            sql &= ",J0155"
                            sql &= ",J0215"
                            sql &= ",J0225"
                            sql &= ",J0235"
                            sql &= ",J0245"
                            sql &= ",J0255"
                            sql &= ",J0315"
                            sql &= ",J0325"
                            sql &= ",J0335"
                            sql &= ",J0345"
                            sql &= ",J0355"
                            sql &= ",J0415"
                            sql &= ",J0425"
                            sql &= ",J0435"
                            sql &= ",J0445"
                            sql &= ",J0455"
                            sql &= ",J0515"
                            sql &= ",J0525"
                            sql &= ",J0535"
                            sql &= ",J0545"
                            sql &= ",J0555"
                            ' The record 6 columns start as the 132nd column, and J0556 ends them
                            ' as the 156th.
                            sql &= ",J0116"
                            sql &= ",J0126"
                            sql &= ",J0136"
                            sql &= ",J0146"
                            sql &= ",J0156"
                            sql &= ",J0216"
                            sql &= ",J0226"
                            sql &= ",J0236"
                            sql &= ",J0246"
                            sql &= ",J0256"
                            sql &= ",J0316"
                            sql &= ",J0326"
                            sql &= ",J0336"
                            sql &= ",J0346"
                            sql &= ",J0356"
                            sql &= ",J0416"
                            sql &= ",J0426"
                            sql &= ",J0436"
                            sql &= ",J0446"
                            sql &= ",J0456"
                            sql &= ",J0516"
                            sql &= ",J0526"
                            sql &= ",J0536"
                            sql &= ",J0546"
                            sql &= ",J0556"
                            ' SEL and CDATE are the 157th and 158th columns, matching the last two
                            ' values appended below.
                            sql &= ",SEL"
                            sql &= ",CDATE"
                            ' The column list closes and the value list opens. From here, every
                            ' appended piece must line up by position with a name above.
                            sql &= ") Values  ("
                            ' These values follow the column list one for one. There are 158 in
                            ' all: six key columns, 150 J columns, SEL and CDATE.
                            sql &= " '" & nendo & "'"
                            ' TUKI gets null in the second position, as in the UPDATE.
                            sql &= ", null"
                            ' TCD is inserted as the same bare Val number the UPDATE writes. For
                            ' example, "13" gives 13 and "01" gives 1.
                            sql &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is padded to three digits and left unquoted, as in the UPDATE.
                            ' For example, "5" gives 005, which the database reads as 5.
                            sql &= "," & Val(JISYFDW2(2, I)).ToString("000")
                            ' DIV gets the bare "00", in step with the UPDATE and with the last
                            ' two characters of the key.
                            sql &= "," & "00"
                            ' CHKKEY is escaped the same way as in the UPDATE, so the inserted key
                            ' matches the one the next run will search for.
                            sql &= ",'" & chkkey.Replace("'", "''") & "'"
                            ' The 150 J values start here with DATA(0) for J0111 and follow the
                            ' column order exactly, record 1 first.
                            sql &= "," & Val(DATA(0))
                            sql &= "," & Val(DATA(1))
                            sql &= "," & Val(DATA(2))
                            sql &= "," & Val(DATA(3)) / 100000000
                            sql &= "," & Val(DATA(4))
                            sql &= "," & Val(DATA(5))
                            sql &= "," & Val(DATA(6))
                            sql &= "," & Val(DATA(7))
                            sql &= "," & Val(DATA(8)) / 100000000
                            sql &= "," & Val(DATA(9))
                            sql &= "," & Val(DATA(10))
                            sql &= "," & Val(DATA(11))
                            sql &= "," & Val(DATA(12))
                            sql &= "," & Val(DATA(13)) / 100000000
                            sql &= "," & Val(DATA(14))
                            sql &= "," & Val(DATA(15))
                            sql &= "," & Val(DATA(16))
                            sql &= "," & Val(DATA(17))
                            sql &= "," & Val(DATA(18)) / 100000000
                            sql &= "," & Val(DATA(19))
                            sql &= "," & Val(DATA(20))
                            sql &= "," & Val(DATA(21))
                            sql &= "," & Val(DATA(22))
                            sql &= "," & Val(DATA(23)) / 100000000
                            sql &= "," & Val(DATA(24))
                            ' The record 2 values start here as the 32nd value, matching J0112 in
                            ' the column list.
                            sql &= "," & Val(wkDATA2(0))
                            sql &= "," & Val(wkDATA2(1))
                            sql &= "," & Val(wkDATA2(2))
                            ' The scaled field 4 of record 2's first group sits at this position,
                            ' matching J0142. A value of "250000000" writes 2.5.
                            sql &= "," & Val(wkDATA2(3)) / 100000000
                            sql &= "," & Val(wkDATA2(4))
                            sql &= "," & Val(wkDATA2(5))
                            sql &= "," & Val(wkDATA2(6))
                            sql &= "," & Val(wkDATA2(7))
                            sql &= "," & Val(wkDATA2(8)) / 100000000
                            sql &= "," & Val(wkDATA2(9))
                            sql &= "," & Val(wkDATA2(10))
                            sql &= "," & Val(wkDATA2(11))
                            sql &= "," & Val(wkDATA2(12))
                            sql &= "," & Val(wkDATA2(13)) / 100000000
                            sql &= "," & Val(wkDATA2(14))
                            sql &= "," & Val(wkDATA2(15))
                            sql &= "," & Val(wkDATA2(16))
                            sql &= "," & Val(wkDATA2(17))
                            sql &= "," & Val(wkDATA2(18)) / 100000000
                            sql &= "," & Val(wkDATA2(19))
                            sql &= "," & Val(wkDATA2(20))
                            sql &= "," & Val(wkDATA2(21))
                            sql &= "," & Val(wkDATA2(22))
                            sql &= "," & Val(wkDATA2(23)) / 100000000
                            sql &= "," & Val(wkDATA2(24))
                            ' The record 3 values start here as the 57th value, matching J0113.
                            sql &= "," & Val(wkDATA3(0))
                            sql &= "," & Val(wkDATA3(1))
                            sql &= "," & Val(wkDATA3(2))
                            sql &= "," & Val(wkDATA3(3)) / 100000000
                            sql &= "," & Val(wkDATA3(4))
                            sql &= "," & Val(wkDATA3(5))
                            sql &= "," & Val(wkDATA3(6))
                            sql &= "," & Val(wkDATA3(7))
                            sql &= "," & Val(wkDATA3(8)) / 100000000
                            sql &= "," & Val(wkDATA3(9))
                            sql &= "," & Val(wkDATA3(10))
                            sql &= "," & Val(wkDATA3(11))
                            sql &= "," & Val(wkDATA3(12))
                            sql &= "," & Val(wkDATA3(13)) / 100000000
                            sql &= "," & Val(wkDATA3(14))
                            sql &= "," & Val(wkDATA3(15))
                            sql &= "," & Val(wkDATA3(16))
                            sql &= "," & Val(wkDATA3(17))
                            sql &= "," & Val(wkDATA3(18)) / 100000000
                            sql &= "," & Val(wkDATA3(19))
                            sql &= "," & Val(wkDATA3(20))
                            sql &= "," & Val(wkDATA3(21))
                            sql &= "," & Val(wkDATA3(22))
                            sql &= "," & Val(wkDATA3(23)) / 100000000
                            sql &= "," & Val(wkDATA3(24))
                            ' The record 4 values start here as the 82nd value, matching J0114.
                            sql &= "," & Val(wkDATA4(0))
                            sql &= "," & Val(wkDATA4(1))
                            sql &= "," & Val(wkDATA4(2))
                            sql &= "," & Val(wkDATA4(3)) / 100000000
                            sql &= "," & Val(wkDATA4(4))
                            sql &= "," & Val(wkDATA4(5))
                            sql &= "," & Val(wkDATA4(6))
                            sql &= "," & Val(wkDATA4(7))
                            sql &= "," & Val(wkDATA4(8)) / 100000000
                            sql &= "," & Val(wkDATA4(9))
                            sql &= "," & Val(wkDATA4(10))
                            sql &= "," & Val(wkDATA4(11))
                            sql &= "," & Val(wkDATA4(12))
                            sql &= "," & Val(wkDATA4(13)) / 100000000
                            sql &= "," & Val(wkDATA4(14))
                            sql &= "," & Val(wkDATA4(15))
                            sql &= "," & Val(wkDATA4(16))
                            sql &= "," & Val(wkDATA4(17))
                            sql &= "," & Val(wkDATA4(18)) / 100000000
                            sql &= "," & Val(wkDATA4(19))
                            sql &= "," & Val(wkDATA4(20))
                            sql &= "," & Val(wkDATA4(21))
                            sql &= "," & Val(wkDATA4(22))
                            sql &= "," & Val(wkDATA4(23)) / 100000000
                            sql &= "," & Val(wkDATA4(24))
                            ' The record 5 values start here as the 107th value, matching J0115.
                            sql &= "," & Val(wkDATA5(0))
                            sql &= "," & Val(wkDATA5(1))
                            sql &= "," & Val(wkDATA5(2))
                            sql &= "," & Val(wkDATA5(3)) / 100000000
                            sql &= "," & Val(wkDATA5(4))
                            sql &= "," & Val(wkDATA5(5))
                            sql &= "," & Val(wkDATA5(6))
                            sql &= "," & Val(wkDATA5(7))
                            sql &= "," & Val(wkDATA5(8)) / 100000000
                            sql &= "," & Val(wkDATA5(9))
                            sql &= "," & Val(wkDATA5(10))
                            sql &= "," & Val(wkDATA5(11))
                            sql &= "," & Val(wkDATA5(12))
                            sql &= "," & Val(wkDATA5(13)) / 100000000
                            sql &= "," & Val(wkDATA5(14))
                            sql &= "," & Val(wkDATA5(15))
                            sql &= "," & Val(wkDATA5(16))
                            sql &= "," & Val(wkDATA5(17))
                            sql &= "," & Val(wkDATA5(18)) / 100000000
                            sql &= "," & Val(wkDATA5(19))
                            sql &= "," & Val(wkDATA5(20))
                            sql &= "," & Val(wkDATA5(21))
                            sql &= "," & Val(wkDATA5(22))
                            sql &= "," & Val(wkDATA5(23)) / 100000000
                            sql &= "," & Val(wkDATA5(24))
                            ' The record 6 values start here as the 132nd value, matching J0116.
                            sql &= "," & Val(wkDATA6(0))
                            sql &= "," & Val(wkDATA6(1))
                            sql &= "," & Val(wkDATA6(2))
                            sql &= "," & Val(wkDATA6(3)) / 100000000
                            sql &= "," & Val(wkDATA6(4))
                            sql &= "," & Val(wkDATA6(5))
                            sql &= "," & Val(wkDATA6(6))
                            sql &= "," & Val(wkDATA6(7))
                            sql &= "," & Val(wkDATA6(8)) / 100000000
                            sql &= "," & Val(wkDATA6(9))
                            sql &= "," & Val(wkDATA6(10))
                            sql &= "," & Val(wkDATA6(11))
                            sql &= "," & Val(wkDATA6(12))
                            sql &= "," & Val(wkDATA6(13)) / 100000000
                            sql &= "," & Val(wkDATA6(14))
                            sql &= "," & Val(wkDATA6(15))
                            sql &= "," & Val(wkDATA6(16))
                            sql &= "," & Val(wkDATA6(17))
                            sql &= "," & Val(wkDATA6(18)) / 100000000
                            sql &= "," & Val(wkDATA6(19))
                            sql &= "," & Val(wkDATA6(20))
                            sql &= "," & Val(wkDATA6(21))
                            sql &= "," & Val(wkDATA6(22))
                            sql &= "," & Val(wkDATA6(23)) / 100000000
                            ' wkDATA6(24) is the 156th value and fills J0556, the last J column.
                            sql &= "," & Val(wkDATA6(24))
                            ' SEL is written as 0 on insert, the same as the UPDATE sets it.
                            sql &= "," & "0"
                            ' CDATE takes today's date as culture-formatted text in quotes, the
                            ' same form the UPDATE writes.
                            sql &= ", '" & Date.Today & "'"
                            sql &= ")"
                            ' The INSERT goes through the same ExecuteSql5 call as the UPDATE. If
                            ' CInt cannot convert the result, the exception ends the scan through
                            ' the Catch, and that also applies to the UPDATE's result.
                            Dim cnt As Integer = CInt(dbj.ExecuteSql5(sql))
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The inner exception is kept, and the message names this method. Writes made for
            ' earlier rows are not undone here.
            Throw New Exception("DJIY090111 " & ex.Message, ex)
        End Try

        ' True only means the scan finished. It does not mean any summary was written.
        Return True
    End Function

End Class
