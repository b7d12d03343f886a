' Copies Y07011F records with a type field of "04" from the two-dimensional JISYFDW2 work array
' into table JISY08F121, one row per record and per division number 16 to 30. For each division,
' the method picks a ten-value block from the record's own columns or from companion records
' fetched with ワーク参照1. From that block it derives code parts, a name via Refer, numeric fields and
' an input flag, and stores them under a composite CHKKEY. Each row is written as an UPDATE keyed
' on CHKKEY, followed by an INSERT when the update reports no affected rows, so a row whose key
' already exists is overwritten instead of duplicated. JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False without writing anything when JISYFDW2 is Nothing, and True once both loops
    ''' finish. The two year bounds are compared as strings with the text of gDate. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    ''' goes into the TCD column as an unquoted literal and is also part of CHKKEY.
    ''' </summary>
    Public Function DJIY07011F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False stays the result on the early exit below; an exception never reaches the True
        ' assignment because the Catch rethrows.
        DJIY07011F12 = False
        Try
            ' Without the work array there is nothing to copy, so the method ends with False.
            If JISYFDW2 Is Nothing Then Exit Function

            Dim str As String = ""
            Dim g年度 As String = ""
            Dim gDate As String = ""
            Dim g都道府県 As String = ""
            Dim gDiv As String = ""
            Dim gKEY As String = ""
            Dim i As Integer = 0
            Dim j As Integer = 0

            ' The division loop is outermost, so the whole array is scanned once for each of the
            ' 15 divisions 16 to 30, and each matching record yields up to 15 rows, one per
            ' division.
            For i = 16 To 30
                ' Dimension 1 indexes records and dimension 0 indexes fields: field 0 is a year
                ' counted from 2000, 1 and 2 are the TCD and HCD used in the lookups, 3 is a
                ' record type, 7 is the form name, and 8 to 87 are data values.
                For j = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first record with a missing or empty year field ends the scan for this
                    ' division, so records after it are not read.
                    If JISYFDW2(0, j) Is Nothing Then Exit For
                    If JISYFDW2(0, j) = "" Then Exit For
                    ' The year field is an offset from 2000 turned into January 1 of that year;
                    ' for example "19" gives 19 + 2000 = 2019 and gDD = "20190101".
                    Dim gDD As String = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") + "0101"
                    ' Parsing "2019/01/01" and storing the DateTime in a String converts it to
                    ' text in the current culture's format. That text is what is compared with the
                    ' bounds, written to NENDO and passed to Refer.
                    gDate = DateTime.Parse(gDD.Substring(0, 4) + "/" + gDD.Substring(4, 2) + "/" + gDD.Substring(6, 2))
                    ' Only Y07011F records whose type field is "04" and whose date text lies
                    ' between the two bounds (inclusive string comparison) are copied.
                    If JISYFDW2(7, j) = "Y07011F" And JISYFDW2(3, j) = "04" And gDate >= g開始年度 And gDate <= g終了年度 Then
                        g都道府県 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        gDiv = CStr(i)
                        g年度 = DateTime.Parse(gDate).ToString("yyyy")
                        ' Worked key: year 2019, prefecture "13", HCD "5" and division 16 give
                        ' "2019" + "000000" + "13" + "005" + "16" = "20190000001300516". This key
                        ' selects the row for the UPDATE and is stored by the INSERT.
                        gKEY = g年度 + "000000" + g都道府県 + Val(JISYFDW2(2, j)).ToString("000") + Integer.Parse(gDiv).ToString("00")

                        ' Records whose HCD fails the ワーク有 check against 保険者マスタ with SEL=1 are
                        ' skipped for this division.
                        If ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1") Then
                            ' The record's own fields 8 to 87 become _05 indices 0 to 79, which
                            ' hold seven ten-value blocks for divisions 16 to 22.
                            Dim _05 As String() = {JISYFDW2(8, j), JISYFDW2(9, j), JISYFDW2(10, j), JISYFDW2(11, j), JISYFDW2(12, j), JISYFDW2(13, j), JISYFDW2(14, j), JISYFDW2(15, j), JISYFDW2(16, j), JISYFDW2(17, j), JISYFDW2(18, j), JISYFDW2(19, j), JISYFDW2(20, j), JISYFDW2(21, j), JISYFDW2(22, j), JISYFDW2(23, j), JISYFDW2(24, j), JISYFDW2(25, j), JISYFDW2(26, j), JISYFDW2(27, j), JISYFDW2(28, j), JISYFDW2(29, j), JISYFDW2(30, j), JISYFDW2(31, j), JISYFDW2(32, j), JISYFDW2(33, j), JISYFDW2(34, j), JISYFDW2(35, j), JISYFDW2(36, j), JISYFDW2(37, j), JISYFDW2(38, j), JISYFDW2(39, j), JISYFDW2(40, j), JISYFDW2(41, j), JISYFDW2(42, j), JISYFDW2(43, j), JISYFDW2(44, j), JISYFDW2(45, j), JISYFDW2(46, j), JISYFDW2(47, j), JISYFDW2(48, j), JISYFDW2(49, j), JISYFDW2(50, j), JISYFDW2(51, j), JISYFDW2(52, j), JISYFDW2(53, j), JISYFDW2(54, j), JISYFDW2(55, j), JISYFDW2(56, j), JISYFDW2(57, j), JISYFDW2(58, j), JISYFDW2(59, j), JISYFDW2(60, j), JISYFDW2(61, j), JISYFDW2(62, j), JISYFDW2(63, j), JISYFDW2(64, j), JISYFDW2(65, j), JISYFDW2(66, j), JISYFDW2(67, j), JISYFDW2(68, j), JISYFDW2(69, j), JISYFDW2(70, j), JISYFDW2(71, j), JISYFDW2(72, j), JISYFDW2(73, j), JISYFDW2(74, j), JISYFDW2(75, j), JISYFDW2(76, j), JISYFDW2(77, j), JISYFDW2(78, j), JISYFDW2(79, j), JISYFDW2(80, j), JISYFDW2(81, j), JISYFDW2(82, j), JISYFDW2(83, j), JISYFDW2(84, j), JISYFDW2(85, j), JISYFDW2(86, j), JISYFDW2(87, j)}
                            ' Companion records with the same year, TCD and HCD are fetched by
                            ' record type with ワーク参照1, passing j + 1 as the last argument. REC 05
                            ' supplies _06, which holds the blocks for divisions 23 to 29.
                            Dim _06 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=05 AND NENDO=" + JISYFDW2(0, j) + " AND TCD=" + JISYFDW2(1, j) + " AND HCD=" + JISYFDW2(2, j), j + 1)
                            ' REC 06 supplies _07: its block at index 0 serves division 30, and
                            ' its indices 10 to 24 supply J0161 for divisions 16 to 30.
                            Dim _07 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=06 AND NENDO=" + JISYFDW2(0, j) + " AND TCD=" + JISYFDW2(1, j) + " AND HCD=" + JISYFDW2(2, j), j + 1)
                            ' REC 13 supplies _14, which is read only for the input flag, at
                            ' indices 3 to 5.
                            Dim _14 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07011F AND REC=13 AND NENDO=" + JISYFDW2(0, j) + " AND TCD=" + JISYFDW2(1, j) + " AND HCD=" + JISYFDW2(2, j), j + 1)
                            ' The block starts at (division - 16) * 10 in _05 for divisions 16 to
                            ' 22, at (division - 23) * 10 in _06 for 23 to 29, and at 0 in _07 for
                            ' 30; for example, division 25 uses _06(20). The first value of the
                            ' block is the code that feeds J0001 to J0004 and the name lookup.
                            ' gDiv is text, and each comparison converts it to a number.
                            Dim _DIV As String = If(gDiv = 16, _05(0), If(gDiv = 17, _05(10), If(gDiv = 18, _05(20), If(gDiv = 19, _05(30), If(gDiv = 20, _05(40), If(gDiv = 21, _05(50), If(gDiv = 22, _05(60), If(gDiv = 23, _06(0), If(gDiv = 24, _06(10), If(gDiv = 25, _06(20), If(gDiv = 26, _06(30), If(gDiv = 27, _06(40), If(gDiv = 28, _06(50), If(gDiv = 29, _06(60), If(gDiv = 30, _07(0), " ")))))))))))))))

                            str = ""
                            str = str +
                                  "UPDATE JISY08F121" +
                                  "   SET "
                            str = str + "NENDO = '" + gDate + "'"
                            str = str + ",TUKI = null"
                            str = str + ",TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            str = str + ",HCD = " + Val(JISYFDW2(2, j)).ToString("000")
                            str = str + ",DIV = " + CStr(i)
                            str = str + ",CHKKEY = '" + SqlLiteralText(gKEY) + "'"
                            ' J0001 repeats the _DIV selection and stores the code trimmed.
                            str = str + ",J0001 = '" + SqlLiteralText(If(gDiv = 16, _05(0), If(gDiv = 17, _05(10), If(gDiv = 18, _05(20), If(gDiv = 19, _05(30), If(gDiv = 20, _05(40), If(gDiv = 21, _05(50), If(gDiv = 22, _05(60), If(gDiv = 23, _06(0), If(gDiv = 24, _06(10), If(gDiv = 25, _06(20), If(gDiv = 26, _06(30), If(gDiv = 27, _06(40), If(gDiv = 28, _06(50), If(gDiv = 29, _06(60), If(gDiv = 30, _07(0), " "))))))))))))))).Trim) + "'"
                            ' J0002 to J0004 are two-character slices of the untrimmed code; for
                            ' example "123456" gives "12", "34" and "56". A blank code gives three
                            ' empty strings, and a code shorter than six characters leaves the
                            ' trailing slices empty.
                            str = str + ",J0002 = '" + SqlLiteralText(If(_DIV.Trim <> "", Mid(_DIV, 1, 2).Trim, "")) + "'"
                            str = str + ",J0003 = '" + SqlLiteralText(If(_DIV.Trim <> "", Mid(_DIV, 3, 2).Trim, "")) + "'"
                            str = str + ",J0004 = '" + SqlLiteralText(If(_DIV.Trim <> "", Mid(_DIV, 5, 2).Trim, "")) + "'"
                            ' gDD is built from a four-digit year plus "0101", so it is never
                            ' blank here and the branch depends on the code alone.
                            If gDD.Trim <> "" And _DIV.Trim <> "" Then
                                ' The J0010 name is looked up in 附表事業名 as 中名称, using the same date
                                ' text, 区分 = 2 and the trimmed code; a blank code writes an empty
                                ' string instead.
                                str = str + ",J0010 = '" + SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + gDate + "' AND 区分=2 AND CD='" + SqlLiteralText(_DIV.Trim) + "'")) + "'"
                            Else
                                str = str + ",J0010 = ''"
                            End If
                            ' J0011 to J0016 take values 1 to 6 of the selected block through Val,
                            ' so blank or non-numeric text becomes 0; for division 16 these are
                            ' _05(1) to _05(6).
                            str = str + ",J0011 = " + CStr(If(gDiv = 16, Val(_05(1)), If(gDiv = 17, Val(_05(11)), If(gDiv = 18, Val(_05(21)), If(gDiv = 19, Val(_05(31)), If(gDiv = 20, Val(_05(41)), If(gDiv = 21, Val(_05(51)), If(gDiv = 22, Val(_05(61)), If(gDiv = 23, Val(_06(1)), If(gDiv = 24, Val(_06(11)), If(gDiv = 25, Val(_06(21)), If(gDiv = 26, Val(_06(31)), If(gDiv = 27, Val(_06(41)), If(gDiv = 28, Val(_06(51)), If(gDiv = 29, Val(_06(61)), If(gDiv = 30, Val(_07(1)), 0))))))))))))))))
                            str = str + ",J0012 = " + CStr(If(gDiv = 16, Val(_05(2)), If(gDiv = 17, Val(_05(12)), If(gDiv = 18, Val(_05(22)), If(gDiv = 19, Val(_05(32)), If(gDiv = 20, Val(_05(42)), If(gDiv = 21, Val(_05(52)), If(gDiv = 22, Val(_05(62)), If(gDiv = 23, Val(_06(2)), If(gDiv = 24, Val(_06(12)), If(gDiv = 25, Val(_06(22)), If(gDiv = 26, Val(_06(32)), If(gDiv = 27, Val(_06(42)), If(gDiv = 28, Val(_06(52)), If(gDiv = 29, Val(_06(62)), If(gDiv = 30, Val(_07(2)), 0))))))))))))))))
                            str = str + ",J0013 = " + CStr(If(gDiv = 16, Val(_05(3)), If(gDiv = 17, Val(_05(13)), If(gDiv = 18, Val(_05(23)), If(gDiv = 19, Val(_05(33)), If(gDiv = 20, Val(_05(43)), If(gDiv = 21, Val(_05(53)), If(gDiv = 22, Val(_05(63)), If(gDiv = 23, Val(_06(3)), If(gDiv = 24, Val(_06(13)), If(gDiv = 25, Val(_06(23)), If(gDiv = 26, Val(_06(33)), If(gDiv = 27, Val(_06(43)), If(gDiv = 28, Val(_06(53)), If(gDiv = 29, Val(_06(63)), If(gDiv = 30, Val(_07(3)), 0))))))))))))))))
                            str = str + ",J0014 = " + CStr(If(gDiv = 16, Val(_05(4)), If(gDiv = 17, Val(_05(14)), If(gDiv = 18, Val(_05(24)), If(gDiv = 19, Val(_05(34)), If(gDiv = 20, Val(_05(44)), If(gDiv = 21, Val(_05(54)), If(gDiv = 22, Val(_05(64)), If(gDiv = 23, Val(_06(4)), If(gDiv = 24, Val(_06(14)), If(gDiv = 25, Val(_06(24)), If(gDiv = 26, Val(_06(34)), If(gDiv = 27, Val(_06(44)), If(gDiv = 28, Val(_06(54)), If(gDiv = 29, Val(_06(64)), If(gDiv = 30, Val(_07(4)), 0))))))))))))))))
                            str = str + ",J0015 = " + CStr(If(gDiv = 16, Val(_05(5)), If(gDiv = 17, Val(_05(15)), If(gDiv = 18, Val(_05(25)), If(gDiv = 19, Val(_05(35)), If(gDiv = 20, Val(_05(45)), If(gDiv = 21, Val(_05(55)), If(gDiv = 22, Val(_05(65)), If(gDiv = 23, Val(_06(5)), If(gDiv = 24, Val(_06(15)), If(gDiv = 25, Val(_06(25)), If(gDiv = 26, Val(_06(35)), If(gDiv = 27, Val(_06(45)), If(gDiv = 28, Val(_06(55)), If(gDiv = 29, Val(_06(65)), If(gDiv = 30, Val(_07(5)), 0))))))))))))))))
                            str = str + ",J0016 = " + CStr(If(gDiv = 16, Val(_05(6)), If(gDiv = 17, Val(_05(16)), If(gDiv = 18, Val(_05(26)), If(gDiv = 19, Val(_05(36)), If(gDiv = 20, Val(_05(46)), If(gDiv = 21, Val(_05(56)), If(gDiv = 22, Val(_05(66)), If(gDiv = 23, Val(_06(6)), If(gDiv = 24, Val(_06(16)), If(gDiv = 25, Val(_06(26)), If(gDiv = 26, Val(_06(36)), If(gDiv = 27, Val(_06(46)), If(gDiv = 28, Val(_06(56)), If(gDiv = 29, Val(_06(66)), If(gDiv = 30, Val(_07(6)), 0))))))))))))))))
                            ' Value 7 of the block is divided by 100000; for example "1234567" is
                            ' written as 12.34567.
                            str = str + ",J0017 = " + CStr(If(gDiv = 16, Val(_05(7)) / 100000, If(gDiv = 17, Val(_05(17)) / 100000, If(gDiv = 18, Val(_05(27)) / 100000, If(gDiv = 19, Val(_05(37)) / 100000, If(gDiv = 20, Val(_05(47)) / 100000, If(gDiv = 21, Val(_05(57)) / 100000, If(gDiv = 22, Val(_05(67)) / 100000, If(gDiv = 23, Val(_06(7)) / 100000, If(gDiv = 24, Val(_06(17)) / 100000, If(gDiv = 25, Val(_06(27)) / 100000, If(gDiv = 26, Val(_06(37)) / 100000, If(gDiv = 27, Val(_06(47)) / 100000, If(gDiv = 28, Val(_06(57)) / 100000, If(gDiv = 29, Val(_06(67)) / 100000, If(gDiv = 30, Val(_07(7)) / 100000, 0))))))))))))))))
                            ' J0018 and J0019 take values 8 and 9 of the block.
                            str = str + ",J0018 = " + CStr(If(gDiv = 16, Val(_05(8)), If(gDiv = 17, Val(_05(18)), If(gDiv = 18, Val(_05(28)), If(gDiv = 19, Val(_05(38)), If(gDiv = 20, Val(_05(48)), If(gDiv = 21, Val(_05(58)), If(gDiv = 22, Val(_05(68)), If(gDiv = 23, Val(_06(8)), If(gDiv = 24, Val(_06(18)), If(gDiv = 25, Val(_06(28)), If(gDiv = 26, Val(_06(38)), If(gDiv = 27, Val(_06(48)), If(gDiv = 28, Val(_06(58)), If(gDiv = 29, Val(_06(68)), If(gDiv = 30, Val(_07(8)), 0))))))))))))))))
                            str = str + ",J0019 = " + CStr(If(gDiv = 16, Val(_05(9)), If(gDiv = 17, Val(_05(19)), If(gDiv = 18, Val(_05(29)), If(gDiv = 19, Val(_05(39)), If(gDiv = 20, Val(_05(49)), If(gDiv = 21, Val(_05(59)), If(gDiv = 22, Val(_05(69)), If(gDiv = 23, Val(_06(9)), If(gDiv = 24, Val(_06(19)), If(gDiv = 25, Val(_06(29)), If(gDiv = 26, Val(_06(39)), If(gDiv = 27, Val(_06(49)), If(gDiv = 28, Val(_06(59)), If(gDiv = 29, Val(_06(69)), If(gDiv = 30, Val(_07(9)), 0))))))))))))))))
                            ' J0161 does not come from the block: it is _07(10 + division - 16),
                            ' so division 20 reads _07(14).
                            str = str + ",J0161 = " + CStr(If(gDiv = 16, Val(_07(10)), If(gDiv = 17, Val(_07(11)), If(gDiv = 18, Val(_07(12)), If(gDiv = 19, Val(_07(13)), If(gDiv = 20, Val(_07(14)), If(gDiv = 21, Val(_07(15)), If(gDiv = 22, Val(_07(16)), If(gDiv = 23, Val(_07(17)), If(gDiv = 24, Val(_07(18)), If(gDiv = 25, Val(_07(19)), If(gDiv = 26, Val(_07(20)), If(gDiv = 27, Val(_07(21)), If(gDiv = 28, Val(_07(22)), If(gDiv = 29, Val(_07(23)), If(gDiv = 30, Val(_07(24)), 0))))))))))))))))
                            str = str + ",入力フラグ = "
                            ' The input flag depends on the HCD range. For HCD 1 to 299, divisions
                            ' 28, 29 and 30 read _14(3), _14(4) and _14(5). For HCD 300 to 887,
                            ' divisions 22, 23 and 24 read those same three values. Every other
                            ' division or HCD gets 0.
                            If Val(JISYFDW2(2, j)) >= 1 And Val(JISYFDW2(2, j)) <= 299 Then
                                str = str + CStr(If(gDiv = 28, Val(_14(3)), If(gDiv = 29, Val(_14(4)), If(gDiv = 30, Val(_14(5)), 0))))
                            ElseIf Val(JISYFDW2(2, j)) >= 300 And Val(JISYFDW2(2, j)) <= 887 Then
                                str = str + CStr(If(gDiv = 22, Val(_14(3)), If(gDiv = 23, Val(_14(4)), If(gDiv = 24, Val(_14(5)), 0))))
                            Else
                                str = str + "0"
                            End If

                            ' Written rows get SEL 0, whether they are updated or inserted.
                            str = str + ",SEL = 0"
                            ' CDATE holds today's date converted to text by CStr.
                            str = str + ",CDATE = '" + CStr(System.DateTime.Today) + "'"
                            str = str + " WHERE "
                            ' Only the composite key selects the row to update, so NENDO, TCD, HCD
                            ' and DIV are rewritten from the same values that built the key.
                            str = str + "CHKKEY = '" + SqlLiteralText(gKEY) + "'"

                            ' The INSERT runs only when ExecuteSql5 reports zero or fewer rows for
                            ' the UPDATE, which is treated as no existing row for this CHKKEY.
                            If dbj.ExecuteSql5(str) <= 0 Then
                                str = ""
                                str = str +
                                      "Insert Into JISY08F121" +
                                      "  ("
                                ' The column list here, the UPDATE's SET list and the values below
                                ' all follow the same order, so a new column must go in the same
                                ' position in each of them.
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
                                str = str + ",J0161"
                                str = str + ",入力フラグ"
                                str = str + ",SEL"
                                str = str + ",CDATE"
                                str = str + ") Values  ("
                                ' Each value repeats the expression used for the same column in
                                ' the UPDATE, so any change to a mapping must be made in both
                                ' statements.
                                str = str + " '" + gDate + "'"
                                str = str + ", null"
                                str = str + "," + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                str = str + "," + Val(JISYFDW2(2, j)).ToString("000")
                                str = str + "," + CStr(i)
                                str = str + ",'" + SqlLiteralText(gKEY) + "'"
                                str = str + ", '" + SqlLiteralText(If(gDiv = 16, _05(0), If(gDiv = 17, _05(10), If(gDiv = 18, _05(20), If(gDiv = 19, _05(30), If(gDiv = 20, _05(40), If(gDiv = 21, _05(50), If(gDiv = 22, _05(60), If(gDiv = 23, _06(0), If(gDiv = 24, _06(10), If(gDiv = 25, _06(20), If(gDiv = 26, _06(30), If(gDiv = 27, _06(40), If(gDiv = 28, _06(50), If(gDiv = 29, _06(60), If(gDiv = 30, _07(0), " "))))))))))))))).Trim) + "'"
                                str = str + ",'" + SqlLiteralText(If(_DIV.Trim <> "", Mid(_DIV, 1, 2).Trim, "")) + "'"
                                str = str + ",'" + SqlLiteralText(If(_DIV.Trim <> "", Mid(_DIV, 3, 2).Trim, "")) + "'"
                                str = str + ",'" + SqlLiteralText(If(_DIV.Trim <> "", Mid(_DIV, 5, 2).Trim, "")) + "'"
                                If gDD.Trim <> "" And _DIV.Trim <> "" Then
                                    str = str + ", '" + SqlLiteralText(Refer("附表事業名", "中名称", "NENDO='" + gDate + "' AND 区分=2 AND CD='" + SqlLiteralText(_DIV.Trim) + "'")) + "'"
                                Else
                                    str = str + ",''"
                                End If
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(1)), If(gDiv = 17, Val(_05(11)), If(gDiv = 18, Val(_05(21)), If(gDiv = 19, Val(_05(31)), If(gDiv = 20, Val(_05(41)), If(gDiv = 21, Val(_05(51)), If(gDiv = 22, Val(_05(61)), If(gDiv = 23, Val(_06(1)), If(gDiv = 24, Val(_06(11)), If(gDiv = 25, Val(_06(21)), If(gDiv = 26, Val(_06(31)), If(gDiv = 27, Val(_06(41)), If(gDiv = 28, Val(_06(51)), If(gDiv = 29, Val(_06(61)), If(gDiv = 30, Val(_07(1)), 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(2)), If(gDiv = 17, Val(_05(12)), If(gDiv = 18, Val(_05(22)), If(gDiv = 19, Val(_05(32)), If(gDiv = 20, Val(_05(42)), If(gDiv = 21, Val(_05(52)), If(gDiv = 22, Val(_05(62)), If(gDiv = 23, Val(_06(2)), If(gDiv = 24, Val(_06(12)), If(gDiv = 25, Val(_06(22)), If(gDiv = 26, Val(_06(32)), If(gDiv = 27, Val(_06(42)), If(gDiv = 28, Val(_06(52)), If(gDiv = 29, Val(_06(62)), If(gDiv = 30, Val(_07(2)), 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(3)), If(gDiv = 17, Val(_05(13)), If(gDiv = 18, Val(_05(23)), If(gDiv = 19, Val(_05(33)), If(gDiv = 20, Val(_05(43)), If(gDiv = 21, Val(_05(53)), If(gDiv = 22, Val(_05(63)), If(gDiv = 23, Val(_06(3)), If(gDiv = 24, Val(_06(13)), If(gDiv = 25, Val(_06(23)), If(gDiv = 26, Val(_06(33)), If(gDiv = 27, Val(_06(43)), If(gDiv = 28, Val(_06(53)), If(gDiv = 29, Val(_06(63)), If(gDiv = 30, Val(_07(3)), 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(4)), If(gDiv = 17, Val(_05(14)), If(gDiv = 18, Val(_05(24)), If(gDiv = 19, Val(_05(34)), If(gDiv = 20, Val(_05(44)), If(gDiv = 21, Val(_05(54)), If(gDiv = 22, Val(_05(64)), If(gDiv = 23, Val(_06(4)), If(gDiv = 24, Val(_06(14)), If(gDiv = 25, Val(_06(24)), If(gDiv = 26, Val(_06(34)), If(gDiv = 27, Val(_06(44)), If(gDiv = 28, Val(_06(54)), If(gDiv = 29, Val(_06(64)), If(gDiv = 30, Val(_07(4)), 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(5)), If(gDiv = 17, Val(_05(15)), If(gDiv = 18, Val(_05(25)), If(gDiv = 19, Val(_05(35)), If(gDiv = 20, Val(_05(45)), If(gDiv = 21, Val(_05(55)), If(gDiv = 22, Val(_05(65)), If(gDiv = 23, Val(_06(5)), If(gDiv = 24, Val(_06(15)), If(gDiv = 25, Val(_06(25)), If(gDiv = 26, Val(_06(35)), If(gDiv = 27, Val(_06(45)), If(gDiv = 28, Val(_06(55)), If(gDiv = 29, Val(_06(65)), If(gDiv = 30, Val(_07(5)), 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(6)), If(gDiv = 17, Val(_05(16)), If(gDiv = 18, Val(_05(26)), If(gDiv = 19, Val(_05(36)), If(gDiv = 20, Val(_05(46)), If(gDiv = 21, Val(_05(56)), If(gDiv = 22, Val(_05(66)), If(gDiv = 23, Val(_06(6)), If(gDiv = 24, Val(_06(16)), If(gDiv = 25, Val(_06(26)), If(gDiv = 26, Val(_06(36)), If(gDiv = 27, Val(_06(46)), If(gDiv = 28, Val(_06(56)), If(gDiv = 29, Val(_06(66)), If(gDiv = 30, Val(_07(6)), 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(7)) / 100000, If(gDiv = 17, Val(_05(17)) / 100000, If(gDiv = 18, Val(_05(27)) / 100000, If(gDiv = 19, Val(_05(37)) / 100000, If(gDiv = 20, Val(_05(47)) / 100000, If(gDiv = 21, Val(_05(57)) / 100000, If(gDiv = 22, Val(_05(67)) / 100000, If(gDiv = 23, Val(_06(7)) / 100000, If(gDiv = 24, Val(_06(17)) / 100000, If(gDiv = 25, Val(_06(27)) / 100000, If(gDiv = 26, Val(_06(37)) / 100000, If(gDiv = 27, Val(_06(47)) / 100000, If(gDiv = 28, Val(_06(57)) / 100000, If(gDiv = 29, Val(_06(67)) / 100000, If(gDiv = 30, Val(_07(7)) / 100000, 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(8)), If(gDiv = 17, Val(_05(18)), If(gDiv = 18, Val(_05(28)), If(gDiv = 19, Val(_05(38)), If(gDiv = 20, Val(_05(48)), If(gDiv = 21, Val(_05(58)), If(gDiv = 22, Val(_05(68)), If(gDiv = 23, Val(_06(8)), If(gDiv = 24, Val(_06(18)), If(gDiv = 25, Val(_06(28)), If(gDiv = 26, Val(_06(38)), If(gDiv = 27, Val(_06(48)), If(gDiv = 28, Val(_06(58)), If(gDiv = 29, Val(_06(68)), If(gDiv = 30, Val(_07(8)), 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_05(9)), If(gDiv = 17, Val(_05(19)), If(gDiv = 18, Val(_05(29)), If(gDiv = 19, Val(_05(39)), If(gDiv = 20, Val(_05(49)), If(gDiv = 21, Val(_05(59)), If(gDiv = 22, Val(_05(69)), If(gDiv = 23, Val(_06(9)), If(gDiv = 24, Val(_06(19)), If(gDiv = 25, Val(_06(29)), If(gDiv = 26, Val(_06(39)), If(gDiv = 27, Val(_06(49)), If(gDiv = 28, Val(_06(59)), If(gDiv = 29, Val(_06(69)), If(gDiv = 30, Val(_07(9)), 0))))))))))))))))
                                str = str + "," + CStr(If(gDiv = 16, Val(_07(10)), If(gDiv = 17, Val(_07(11)), If(gDiv = 18, Val(_07(12)), If(gDiv = 19, Val(_07(13)), If(gDiv = 20, Val(_07(14)), If(gDiv = 21, Val(_07(15)), If(gDiv = 22, Val(_07(16)), If(gDiv = 23, Val(_07(17)), If(gDiv = 24, Val(_07(18)), If(gDiv = 25, Val(_07(19)), If(gDiv = 26, Val(_07(20)), If(gDiv = 27, Val(_07(21)), If(gDiv = 28, Val(_07(22)), If(gDiv = 29, Val(_07(23)), If(gDiv = 30, Val(_07(24)), 0))))))))))))))))
                                str = str + ","
                                If Val(JISYFDW2(2, j)) >= 1 And Val(JISYFDW2(2, j)) <= 299 Then
                                    str = str + CStr(If(gDiv = 28, Val(_14(3)), If(gDiv = 29, Val(_14(4)), If(gDiv = 30, Val(_14(5)), 0))))
                                ElseIf Val(JISYFDW2(2, j)) >= 300 And Val(JISYFDW2(2, j)) <= 887 Then
                                    str = str + CStr(If(gDiv = 22, Val(_14(3)), If(gDiv = 23, Val(_14(4)), If(gDiv = 24, Val(_14(5)), 0))))
                                Else
                                    str = str + "0"
                                End If
                                ' SEL and CDATE get the same values as in the UPDATE: 0 and
                                ' today's date as text.
                                str = str + "," + CStr("0")
                                str = str + ", '" + CStr(System.DateTime.Today) + "'"
                                str = str + ")"

                                ' A result of zero or less from the INSERT is not acted on; the
                                ' loops continue and the method can still return True.
                                If dbj.ExecuteSql5(str) <= 0 Then
                                End If
                            End If

                        End If
                    End If
                Next j
            Next i

        Catch ex As Exception
            ' Any exception stops all remaining divisions and records. It is rethrown with the
            ' method name prefixed to the message and the original exception as the inner
            ' exception.
            Throw New Exception("DJIY07011F12 " & ex.Message, ex)
        End Try

        ' True is reached only when both loops finish without an exception.
        DJIY07011F12 = True

    End Function

End Class
