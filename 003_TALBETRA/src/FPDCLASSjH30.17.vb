Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FPDCLASSjH30
    '2分１
    Public Function DJIY04005(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Result flag. It becomes True only after the loop finishes without an exception, so True
        ' means every record that passed the filter was sent. It does not mean that any record
        ' matched.
        Dim bln As Boolean = False
        ' Everything in the Try, including the early exit below, is covered by the Catch, which
        ' prefixes the method name to any error message and rethrows.
        Try

            ' JISY05W1 drives the loop and supplies the year and insurer code, so without it there
            ' is nothing to write. This check is the only path that returns False; every other
            ' path returns True or throws.
            If JISY05W1 Is Nothing = True Then
                ' Assigning the function name sets the return value before Exit Function, skipping
                ' the True assignment at the end of the method.
                DJIY04005 = False
                Exit Function
            End If

            ' Holds the UPDATE and then, when needed, the INSERT for the same record. It is reset
            ' to empty before each statement, so no text from an earlier record or statement
            ' carries into the next.
            Dim strSQL As String = ""

            ' Records sit in the second dimension, so GetLength(1) is the record count and the
            ' first index selects a field. The check below leaves the loop at the first column
            ' whose year cell is Nothing or empty instead of skipping it. Filled records must
            ' therefore be contiguous from column 0, and anything after a blank is never written.
            ' JISY05W2 to JISY05W4 are indexed with the same I, so they need at least as many
            ' columns as any record that passes the filter.
            For I As Integer = 0 To JISY05W1.GetLength(1) - 1
                '条件に該当する[開始年度]でない場合は対象外とする
                If JISY05W1(0, I) Is Nothing = True OrElse JISY05W1(0, I) = "" Then Exit For
                ' Builds a yyyyMMdd string for January 1 of the record's year by adding 2000 to
                ' the numeric year cell. For example "18" gives Val 18, then 2018, then
                ' "20180101". Val reads leading digits and returns 0 for text without any, so "AB"
                ' yields "20000101" instead of an error. A cell such as "2018" would become year
                ' 4018.
                Dim s As String = (Val(JISY05W1(0, I)) + 2000).ToString("0000") & "0101"
                ' The three slices turn "20180101" into "2018/01/01" before parsing. The parsed
                ' Date is assigned to a String, so it is converted back to text in the current
                ' culture's date format. That text, not the Date, is what goes into NENDO and into
                ' the range comparison below.
                Dim VALID_F As String = Date.Parse(s.Substring(0, 4) & "/" & s.Substring(4, 2) & "/" & s.Substring(6, 2))

                ' Prefecture part of the check key, copied from the parameter as it stands.
                Dim szTCD As String
                ' Fixed two-character tail of the check key, matching the literal 00 written to
                ' DIV.
                Dim sz保険者番号 As String
                ' Identifies this record's JISY05 row. It is written as a SET value and also used
                ' alone in the WHERE clause of the UPDATE.
                Dim szチェックキー As String

                ' Both conditions are required. Exist must return True when given the insurer code
                ' from field 2, the table name 保険者マスタ, the column HCD, and a filter on the
                ' prefecture code and SEL=1. VALID_F and both bounds are Strings, so the range
                ' test compares text, and the bounds must use the same format as the converted
                ' date. With yyyy/MM/dd text, "2018/01/01" passes bounds "2017/04/01" to
                ' "2019/03/31". And does not short-circuit, so Exist runs for every record, even
                ' those outside the range.
                If Exist(1, JISY05W1(2, I), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True And _
                   VALID_F >= g開始年度 And VALID_F <= g終了年度 Then

                    ' Used exactly as passed, with no padding, so the length of the prefecture
                    ' code directly shifts the layout and length of the check key.
                    szTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' "00" survives Integer.Parse and ToString("00") unchanged and becomes the
                    ' last two characters of the key.
                    sz保険者番号 = "00"
                    ' Key layout is year, six zeros, prefecture code, three-digit insurer code,
                    ' then "00". For year 2018, prefecture "13" and insurer cell "5" it gives
                    ' "2018" & "000000" & "13" & "005" & "00" = "20180000001300500". The year is
                    ' re-parsed from VALID_F, so it round-trips through the culture date format. A
                    ' four-digit insurer code is not cut by "000" and lengthens the key.
                    szチェックキー = Date.Parse(VALID_F).ToString("yyyy") & "000000" & szTCD & Val(JISY05W1(2, I)).ToString("000") & Integer.Parse(sz保険者番号).ToString("00")

                    ' Clears the builder before composing this record's UPDATE.
                    strSQL = ""
                    ' The UPDATE rewrites every data column of the keyed row. A record already
                    ' present is therefore replaced wholesale by the array values, not merged with
                    ' them.
                    strSQL = strSQL & "UPDATE JISY05"
                    strSQL = strSQL & "   SET "
                    ' NENDO receives the culture-formatted date text from VALID_F in quotes, for
                    ' example '2018/01/01' for year cell "18".
                    strSQL = strSQL & "NENDO = '" & VALID_F & "'"
                    ' TUKI is set to null on every row written here, and the INSERT below writes
                    ' null to it as well.
                    strSQL = strSQL & ",TUKI = null"
                    ' Placed unquoted, so the prefecture code reaches the database as a numeric
                    ' literal and must consist of digits for the statement to parse.
                    strSQL = strSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Zero-padded to three digits but unquoted, so SQL reads "005" as the number
                    ' 5, while the check key keeps the padded "005".
                    strSQL = strSQL & ",HCD = " & Val(JISY05W1(2, I)).ToString("000")
                    ' DIV is always zero for rows written by this method.
                    strSQL = strSQL & ",DIV = 00"
                    ' The key is written back into the row so that the WHERE clause matches it on
                    ' later runs.
                    strSQL = strSQL & ",CHKKEY = '" & szチェックキー & "'"
                    ' First of five ten-field groups from JISY05W1. Group k, for k from 0 to 4,
                    ' reads fields 7+10k through 16+10k and writes the columns ending in 01+k.
                    ' Within a group, fields at offsets 0, 2, 3 and 5 are quoted text, offsets 1,
                    ' 4, 8 and 9 are raw numbers, and offsets 6 and 7 are scaled. The column
                    ' name's fifth character equals the offset.
                    strSQL = strSQL & ",J001001 = '" & JISY05W1(7, I) & "'"
                    ' Raw fields are pasted verbatim after the equals sign, so each cell must
                    ' already hold text that SQL accepts as a number.
                    strSQL = strSQL & ",J001101 = " & JISY05W1(8, I)
                    strSQL = strSQL & ",J001201 = '" & JISY05W1(9, I) & "'"
                    strSQL = strSQL & ",J001301 = '" & JISY05W1(10, I) & "'"
                    strSQL = strSQL & ",J001401 = " & JISY05W1(11, I)
                    strSQL = strSQL & ",J001501 = '" & JISY05W1(12, I) & "'"
                    ' The cell is divided by 100000000 before Val is applied, so the string is
                    ' converted to Double first. For example "123456789" becomes 1.23456789 and is
                    ' written with exactly eight decimals. Text that cannot convert to a number
                    ' throws here and ends the method through the Catch. The decimal separator
                    ' follows the current culture.
                    strSQL = strSQL & ",J001601 = " & Val(JISY05W1(13, I) / 100000000#).ToString("0.00000000")
                    ' Second scaled field of the group, handled identically, so offsets 6 and 7 of
                    ' every group are stored divided by 10^8.
                    strSQL = strSQL & ",J001701 = " & Val(JISY05W1(14, I) / 100000000#).ToString("0.00000000")
                    ' The last two fields of each group are raw numbers, like offsets 1 and 4.
                    strSQL = strSQL & ",J001801 = " & JISY05W1(15, I)
                    strSQL = strSQL & ",J001901 = " & JISY05W1(16, I)
                    ' Second group of JISY05W1: fields 17 to 26 feed the columns ending in 02 with
                    ' the same per-offset rules.
                    strSQL = strSQL & ",J001002 = '" & JISY05W1(17, I) & "'"
                    strSQL = strSQL & ",J001102 = " & JISY05W1(18, I)
                    strSQL = strSQL & ",J001202 = '" & JISY05W1(19, I) & "'"
                    strSQL = strSQL & ",J001302 = '" & JISY05W1(20, I) & "'"
                    strSQL = strSQL & ",J001402 = " & JISY05W1(21, I)
                    strSQL = strSQL & ",J001502 = '" & JISY05W1(22, I) & "'"
                    strSQL = strSQL & ",J001602 = " & Val(JISY05W1(23, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001702 = " & Val(JISY05W1(24, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001802 = " & JISY05W1(25, I)
                    strSQL = strSQL & ",J001902 = " & JISY05W1(26, I)
                    ' Third group: fields 27 to 36 feed the columns ending in 03.
                    strSQL = strSQL & ",J001003 = '" & JISY05W1(27, I) & "'"
                    strSQL = strSQL & ",J001103 = " & JISY05W1(28, I)
                    strSQL = strSQL & ",J001203 = '" & JISY05W1(29, I) & "'"
                    strSQL = strSQL & ",J001303 = '" & JISY05W1(30, I) & "'"
                    strSQL = strSQL & ",J001403 = " & JISY05W1(31, I)
                    strSQL = strSQL & ",J001503 = '" & JISY05W1(32, I) & "'"
                    strSQL = strSQL & ",J001603 = " & Val(JISY05W1(33, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001703 = " & Val(JISY05W1(34, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001803 = " & JISY05W1(35, I)
                    strSQL = strSQL & ",J001903 = " & JISY05W1(36, I)
                    ' Fourth group: fields 37 to 46 feed the columns ending in 04.
                    strSQL = strSQL & ",J001004 = '" & JISY05W1(37, I) & "'"
                    strSQL = strSQL & ",J001104 = " & JISY05W1(38, I)
                    strSQL = strSQL & ",J001204 = '" & JISY05W1(39, I) & "'"
                    strSQL = strSQL & ",J001304 = '" & JISY05W1(40, I) & "'"
                    strSQL = strSQL & ",J001404 = " & JISY05W1(41, I)
                    strSQL = strSQL & ",J001504 = '" & JISY05W1(42, I) & "'"
                    strSQL = strSQL & ",J001604 = " & Val(JISY05W1(43, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001704 = " & Val(JISY05W1(44, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001804 = " & JISY05W1(45, I)
                    strSQL = strSQL & ",J001904 = " & JISY05W1(46, I)
                    ' Fifth group: fields 47 to 56, the last fields read from JISY05W1, feed the
                    ' columns ending in 05.
                    strSQL = strSQL & ",J001005 = '" & JISY05W1(47, I) & "'"
                    strSQL = strSQL & ",J001105 = " & JISY05W1(48, I)
                    strSQL = strSQL & ",J001205 = '" & JISY05W1(49, I) & "'"
                    strSQL = strSQL & ",J001305 = '" & JISY05W1(50, I) & "'"
                    strSQL = strSQL & ",J001405 = " & JISY05W1(51, I)
                    strSQL = strSQL & ",J001505 = '" & JISY05W1(52, I) & "'"
                    strSQL = strSQL & ",J001605 = " & Val(JISY05W1(53, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001705 = " & Val(JISY05W1(54, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001805 = " & JISY05W1(55, I)
                    strSQL = strSQL & ",J001905 = " & JISY05W1(56, I)

                    strSQL = strSQL & ",J001006 = '" & JISY05W2(7, I) & "'"
                    strSQL = strSQL & ",J001106 = " & JISY05W2(8, I)
                    strSQL = strSQL & ",J001206 = '" & JISY05W2(9, I) & "'"
                    strSQL = strSQL & ",J001306 = '" & JISY05W2(10, I) & "'"
                    strSQL = strSQL & ",J001406 = " & JISY05W2(11, I)
                    strSQL = strSQL & ",J001506 = '" & JISY05W2(12, I) & "'"
                    ' Same scaling as in JISY05W1: the cell is divided by 10^8 and written with
                    ' eight decimals.
                    strSQL = strSQL & ",J001606 = " & Val(JISY05W2(13, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001706 = " & Val(JISY05W2(14, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001806 = " & JISY05W2(15, I)
                    strSQL = strSQL & ",J001906 = " & JISY05W2(16, I)
                    strSQL = strSQL & ",J001007 = '" & JISY05W2(17, I) & "'"
                    strSQL = strSQL & ",J001107 = " & JISY05W2(18, I)
                    strSQL = strSQL & ",J001207 = '" & JISY05W2(19, I) & "'"
                    strSQL = strSQL & ",J001307 = '" & JISY05W2(20, I) & "'"
                    strSQL = strSQL & ",J001407 = " & JISY05W2(21, I)
                    strSQL = strSQL & ",J001507 = '" & JISY05W2(22, I) & "'"
                    strSQL = strSQL & ",J001607 = " & Val(JISY05W2(23, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001707 = " & Val(JISY05W2(24, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001807 = " & JISY05W2(25, I)
                    strSQL = strSQL & ",J001907 = " & JISY05W2(26, I)
                    strSQL = strSQL & ",J001008 = '" & JISY05W2(27, I) & "'"
                    strSQL = strSQL & ",J001108 = " & JISY05W2(28, I)
                    strSQL = strSQL & ",J001208 = '" & JISY05W2(29, I) & "'"
                    strSQL = strSQL & ",J001308 = '" & JISY05W2(30, I) & "'"
                    strSQL = strSQL & ",J001408 = " & JISY05W2(31, I)
                    strSQL = strSQL & ",J001508 = '" & JISY05W2(32, I) & "'"
                    strSQL = strSQL & ",J001608 = " & Val(JISY05W2(33, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001708 = " & Val(JISY05W2(34, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001808 = " & JISY05W2(35, I)
                    strSQL = strSQL & ",J001908 = " & JISY05W2(36, I)
                    strSQL = strSQL & ",J001009 = '" & JISY05W2(37, I) & "'"
                    strSQL = strSQL & ",J001109 = " & JISY05W2(38, I)
                    strSQL = strSQL & ",J001209 = '" & JISY05W2(39, I) & "'"
                    strSQL = strSQL & ",J001309 = '" & JISY05W2(40, I) & "'"
                    strSQL = strSQL & ",J001409 = " & JISY05W2(41, I)
                    strSQL = strSQL & ",J001509 = '" & JISY05W2(42, I) & "'"
                    strSQL = strSQL & ",J001609 = " & Val(JISY05W2(43, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001709 = " & Val(JISY05W2(44, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001809 = " & JISY05W2(45, I)
                    strSQL = strSQL & ",J001909 = " & JISY05W2(46, I)
                    strSQL = strSQL & ",J001010 = '" & JISY05W2(47, I) & "'"
                    strSQL = strSQL & ",J001110 = " & JISY05W2(48, I)
                    strSQL = strSQL & ",J001210 = '" & JISY05W2(49, I) & "'"
                    strSQL = strSQL & ",J001310 = '" & JISY05W2(50, I) & "'"
                    strSQL = strSQL & ",J001410 = " & JISY05W2(51, I)
                    strSQL = strSQL & ",J001510 = '" & JISY05W2(52, I) & "'"
                    strSQL = strSQL & ",J001610 = " & Val(JISY05W2(53, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001710 = " & Val(JISY05W2(54, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001810 = " & JISY05W2(55, I)
                    strSQL = strSQL & ",J001910 = " & JISY05W2(56, I)
                    ' JISY05W3 supplies suffixes 11 to 15 with the same layout, quoting and
                    ' scaling.
                    strSQL = strSQL & ",J001011 = '" & JISY05W3(7, I) & "'"
                    strSQL = strSQL & ",J001111 = " & JISY05W3(8, I)
                    strSQL = strSQL & ",J001211 = '" & JISY05W3(9, I) & "'"
                    strSQL = strSQL & ",J001311 = '" & JISY05W3(10, I) & "'"
                    strSQL = strSQL & ",J001411 = " & JISY05W3(11, I)
                    strSQL = strSQL & ",J001511 = '" & JISY05W3(12, I) & "'"
                    ' Scaled by 10^8 as in the other arrays.
                    strSQL = strSQL & ",J001611 = " & Val(JISY05W3(13, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001711 = " & Val(JISY05W3(14, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001811 = " & JISY05W3(15, I)
                    strSQL = strSQL & ",J001911 = " & JISY05W3(16, I)
                    strSQL = strSQL & ",J001012 = '" & JISY05W3(17, I) & "'"
                    strSQL = strSQL & ",J001112 = " & JISY05W3(18, I)
                    strSQL = strSQL & ",J001212 = '" & JISY05W3(19, I) & "'"
                    strSQL = strSQL & ",J001312 = '" & JISY05W3(20, I) & "'"
                    strSQL = strSQL & ",J001412 = " & JISY05W3(21, I)
                    strSQL = strSQL & ",J001512 = '" & JISY05W3(22, I) & "'"
                    strSQL = strSQL & ",J001612 = " & Val(JISY05W3(23, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001712 = " & Val(JISY05W3(24, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001812 = " & JISY05W3(25, I)
                    strSQL = strSQL & ",J001912 = " & JISY05W3(26, I)
                    strSQL = strSQL & ",J001013 = '" & JISY05W3(27, I) & "'"
                    strSQL = strSQL & ",J001113 = " & JISY05W3(28, I)
                    strSQL = strSQL & ",J001213 = '" & JISY05W3(29, I) & "'"
                    strSQL = strSQL & ",J001313 = '" & JISY05W3(30, I) & "'"
                    strSQL = strSQL & ",J001413 = " & JISY05W3(31, I)
                    strSQL = strSQL & ",J001513 = '" & JISY05W3(32, I) & "'"
                    strSQL = strSQL & ",J001613 = " & Val(JISY05W3(33, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001713 = " & Val(JISY05W3(34, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001813 = " & JISY05W3(35, I)
                    strSQL = strSQL & ",J001913 = " & JISY05W3(36, I)
                    strSQL = strSQL & ",J001014 = '" & JISY05W3(37, I) & "'"
                    strSQL = strSQL & ",J001114 = " & JISY05W3(38, I)
                    strSQL = strSQL & ",J001214 = '" & JISY05W3(39, I) & "'"
                    strSQL = strSQL & ",J001314 = '" & JISY05W3(40, I) & "'"
                    strSQL = strSQL & ",J001414 = " & JISY05W3(41, I)
                    strSQL = strSQL & ",J001514 = '" & JISY05W3(42, I) & "'"
                    strSQL = strSQL & ",J001614 = " & Val(JISY05W3(43, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001714 = " & Val(JISY05W3(44, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001814 = " & JISY05W3(45, I)
                    strSQL = strSQL & ",J001914 = " & JISY05W3(46, I)
                    strSQL = strSQL & ",J001015 = '" & JISY05W3(47, I) & "'"
                    strSQL = strSQL & ",J001115 = " & JISY05W3(48, I)
                    strSQL = strSQL & ",J001215 = '" & JISY05W3(49, I) & "'"
                    strSQL = strSQL & ",J001315 = '" & JISY05W3(50, I) & "'"
                    strSQL = strSQL & ",J001415 = " & JISY05W3(51, I)
                    strSQL = strSQL & ",J001515 = '" & JISY05W3(52, I) & "'"
                    strSQL = strSQL & ",J001615 = " & Val(JISY05W3(53, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001715 = " & Val(JISY05W3(54, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001815 = " & JISY05W3(55, I)
                    strSQL = strSQL & ",J001915 = " & JISY05W3(56, I)

                    ' JISY05W4 supplies suffixes 16 to 20 and, unlike the other three arrays, five
                    ' more fields after field 56.
                    strSQL = strSQL & ",J001016 = '" & JISY05W4(7, I) & "'"
                    strSQL = strSQL & ",J001116 = " & JISY05W4(8, I)
                    strSQL = strSQL & ",J001216 = '" & JISY05W4(9, I) & "'"
                    strSQL = strSQL & ",J001316 = '" & JISY05W4(10, I) & "'"
                    strSQL = strSQL & ",J001416 = " & JISY05W4(11, I)
                    strSQL = strSQL & ",J001516 = '" & JISY05W4(12, I) & "'"
                    ' Scaled by 10^8 as in the other arrays.
                    strSQL = strSQL & ",J001616 = " & Val(JISY05W4(13, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001716 = " & Val(JISY05W4(14, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001816 = " & JISY05W4(15, I)
                    strSQL = strSQL & ",J001916 = " & JISY05W4(16, I)
                    strSQL = strSQL & ",J001017 = '" & JISY05W4(17, I) & "'"
                    strSQL = strSQL & ",J001117 = " & JISY05W4(18, I)
                    strSQL = strSQL & ",J001217 = '" & JISY05W4(19, I) & "'"
                    strSQL = strSQL & ",J001317 = '" & JISY05W4(20, I) & "'"
                    strSQL = strSQL & ",J001417 = " & JISY05W4(21, I)
                    strSQL = strSQL & ",J001517 = '" & JISY05W4(22, I) & "'"
                    strSQL = strSQL & ",J001617 = " & Val(JISY05W4(23, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001717 = " & Val(JISY05W4(24, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001817 = " & JISY05W4(25, I)
                    strSQL = strSQL & ",J001917 = " & JISY05W4(26, I)
                    strSQL = strSQL & ",J001018 = '" & JISY05W4(27, I) & "'"
                    strSQL = strSQL & ",J001118 = " & JISY05W4(28, I)
                    strSQL = strSQL & ",J001218 = '" & JISY05W4(29, I) & "'"
                    strSQL = strSQL & ",J001318 = '" & JISY05W4(30, I) & "'"
                    strSQL = strSQL & ",J001418 = " & JISY05W4(31, I)
                    strSQL = strSQL & ",J001518 = '" & JISY05W4(32, I) & "'"
                    strSQL = strSQL & ",J001618 = " & Val(JISY05W4(33, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001718 = " & Val(JISY05W4(34, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001818 = " & JISY05W4(35, I)
                    strSQL = strSQL & ",J001918 = " & JISY05W4(36, I)
                    strSQL = strSQL & ",J001019 = '" & JISY05W4(37, I) & "'"
                    strSQL = strSQL & ",J001119 = " & JISY05W4(38, I)
                    strSQL = strSQL & ",J001219 = '" & JISY05W4(39, I) & "'"
                    strSQL = strSQL & ",J001319 = '" & JISY05W4(40, I) & "'"
                    strSQL = strSQL & ",J001419 = " & JISY05W4(41, I)
                    strSQL = strSQL & ",J001519 = '" & JISY05W4(42, I) & "'"
                    strSQL = strSQL & ",J001619 = " & Val(JISY05W4(43, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001719 = " & Val(JISY05W4(44, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001819 = " & JISY05W4(45, I)
                    strSQL = strSQL & ",J001919 = " & JISY05W4(46, I)
                    strSQL = strSQL & ",J001020 = '" & JISY05W4(47, I) & "'"
                    strSQL = strSQL & ",J001120 = " & JISY05W4(48, I)
                    strSQL = strSQL & ",J001220 = '" & JISY05W4(49, I) & "'"
                    strSQL = strSQL & ",J001320 = '" & JISY05W4(50, I) & "'"
                    strSQL = strSQL & ",J001420 = " & JISY05W4(51, I)
                    strSQL = strSQL & ",J001520 = '" & JISY05W4(52, I) & "'"
                    strSQL = strSQL & ",J001620 = " & Val(JISY05W4(53, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001720 = " & Val(JISY05W4(54, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J001820 = " & JISY05W4(55, I)
                    strSQL = strSQL & ",J001920 = " & JISY05W4(56, I)

                    ' Fields 57 to 61 of JISY05W4 fill the five J02 columns. Fields 57, 58 and 60
                    ' are raw numbers, while 59 and 61 are scaled by 10^8 in the same way as the
                    ' offset-6 and offset-7 columns.
                    strSQL = strSQL & ",J0210 = " & JISY05W4(57, I)
                    strSQL = strSQL & ",J0211 = " & JISY05W4(58, I)
                    ' Field 59 divided by 10^8, eight decimals.
                    strSQL = strSQL & ",J0217 = " & Val(JISY05W4(59, I) / 100000000#).ToString("0.00000000")
                    strSQL = strSQL & ",J0219 = " & JISY05W4(60, I)
                    ' Field 61 divided by 10^8, eight decimals, the last array value in the SET
                    ' clause.
                    strSQL = strSQL & ",J0220 = " & Val(JISY05W4(61, I) / 100000000#).ToString("0.00000000")
                    ' SEL is set to 0 on every row this method writes, in the UPDATE and in the
                    ' INSERT alike.
                    strSQL = strSQL & ",SEL = 0"
                    ' Today's date at midnight, converted to text in the current culture format
                    ' and quoted, recording when the row was last written.
                    strSQL = strSQL & ",CDATE = '" & DateTime.Today & "'"
                    strSQL = strSQL & " WHERE "
                    ' Only the check key selects rows. Year, prefecture and insurer are encoded in
                    ' the key, so any row whose CHKKEY equals it is overwritten, however many
                    ' there are.
                    strSQL = strSQL & "CHKKEY = '" & szチェックキー & "'"
                    ' The UPDATE always runs first. Its ExecuteSql5 result is converted with CInt.
                    ' When the result is zero or less, the record is treated as absent and an
                    ' INSERT with the same values is built; otherwise the loop moves on to the
                    ' next record.
                    If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                        ' Starts a fresh statement, so the INSERT is not appended to the UPDATE
                        ' text still held in strSQL.
                        strSQL = ""
                        ' The column list and the Values list below are matched purely by
                        ' position, with 213 entries each. Adding, removing or reordering a column
                        ' means changing both lists and the SET clause above at the same place.
                        strSQL = strSQL & "Insert Into JISY05"
                        strSQL = strSQL & "  ("
                        ' The six identifying columns come first, in the same order as their
                        ' values: NENDO, TUKI, TCD, HCD, DIV and CHKKEY.
                        strSQL = strSQL & "NENDO"
                        strSQL = strSQL & ",TUKI"
                        strSQL = strSQL & ",TCD"
                        strSQL = strSQL & ",HCD"
                        strSQL = strSQL & ",DIV"
                        strSQL = strSQL & ",CHKKEY"
                        ' Then come the 200 J001 columns in suffix order 01 to 20, ten per suffix,
                        ' with the character after J001 running from 0 to 9. This follows the
                        ' order of the array fields.
                        strSQL = strSQL & ",J001001"
                        strSQL = strSQL & ",J001101"
                        strSQL = strSQL & ",J001201"
                        strSQL = strSQL & ",J001301"
                        strSQL = strSQL & ",J001401"
                        strSQL = strSQL & ",J001501"
                        strSQL = strSQL & ",J001601"
                        strSQL = strSQL & ",J001701"
                        strSQL = strSQL & ",J001801"
                        strSQL = strSQL & ",J001901"
                        strSQL = strSQL & ",J001002"
                        strSQL = strSQL & ",J001102"
                        strSQL = strSQL & ",J001202"
                        strSQL = strSQL & ",J001302"
                        strSQL = strSQL & ",J001402"
                        strSQL = strSQL & ",J001502"
                        strSQL = strSQL & ",J001602"
                        strSQL = strSQL & ",J001702"
                        strSQL = strSQL & ",J001802"
                        strSQL = strSQL & ",J001902"
                        strSQL = strSQL & ",J001003"
                        strSQL = strSQL & ",J001103"
                        strSQL = strSQL & ",J001203"
                        strSQL = strSQL & ",J001303"
                        strSQL = strSQL & ",J001403"
                        strSQL = strSQL & ",J001503"
                        strSQL = strSQL & ",J001603"
                        strSQL = strSQL & ",J001703"
                        strSQL = strSQL & ",J001803"
                        strSQL = strSQL & ",J001903"
                        strSQL = strSQL & ",J001004"
                        strSQL = strSQL & ",J001104"
                        strSQL = strSQL & ",J001204"
                        strSQL = strSQL & ",J001304"
                        strSQL = strSQL & ",J001404"
                        strSQL = strSQL & ",J001504"
                        strSQL = strSQL & ",J001604"
                        strSQL = strSQL & ",J001704"
                        strSQL = strSQL & ",J001804"
                        strSQL = strSQL & ",J001904"
                        strSQL = strSQL & ",J001005"
                        strSQL = strSQL & ",J001105"
                        strSQL = strSQL & ",J001205"
                        strSQL = strSQL & ",J001305"
                        strSQL = strSQL & ",J001405"
                        strSQL = strSQL & ",J001505"
                        strSQL = strSQL & ",J001605"
                        strSQL = strSQL & ",J001705"
                        strSQL = strSQL & ",J001805"
                        strSQL = strSQL & ",J001905"
                        ' Suffixes 06 to 10 take the JISY05W2 values.
                        strSQL = strSQL & ",J001006"
                        strSQL = strSQL & ",J001106"
                        strSQL = strSQL & ",J001206"
                        strSQL = strSQL & ",J001306"
                        strSQL = strSQL & ",J001406"
                        strSQL = strSQL & ",J001506"
                        strSQL = strSQL & ",J001606"
                        strSQL = strSQL & ",J001706"
                        strSQL = strSQL & ",J001806"
                        strSQL = strSQL & ",J001906"
                        strSQL = strSQL & ",J001007"
                        strSQL = strSQL & ",J001107"
                        strSQL = strSQL & ",J001207"
                        strSQL = strSQL & ",J001307"
                        strSQL = strSQL & ",J001407"
                        strSQL = strSQL & ",J001507"
                        strSQL = strSQL & ",J001607"
                        strSQL = strSQL & ",J001707"
                        strSQL = strSQL & ",J001807"
                        strSQL = strSQL & ",J001907"
                        strSQL = strSQL & ",J001008"
                        strSQL = strSQL & ",J001108"
                        strSQL = strSQL & ",J001208"
                        strSQL = strSQL & ",J001308"
                        strSQL = strSQL & ",J001408"
                        strSQL = strSQL & ",J001508"
                        strSQL = strSQL & ",J001608"
                        strSQL = strSQL & ",J001708"
                        strSQL = strSQL & ",J001808"
                        strSQL = strSQL & ",J001908"
                        strSQL = strSQL & ",J001009"
                        strSQL = strSQL & ",J001109"
                        strSQL = strSQL & ",J001209"
                        strSQL = strSQL & ",J001309"
                        strSQL = strSQL & ",J001409"
                        strSQL = strSQL & ",J001509"
                        strSQL = strSQL & ",J001609"
                        strSQL = strSQL & ",J001709"
                        strSQL = strSQL & ",J001809"
                        strSQL = strSQL & ",J001909"
                        strSQL = strSQL & ",J001010"
                        strSQL = strSQL & ",J001110"
                        strSQL = strSQL & ",J001210"
                        strSQL = strSQL & ",J001310"
                        strSQL = strSQL & ",J001410"
                        strSQL = strSQL & ",J001510"
                        strSQL = strSQL & ",J001610"
                        strSQL = strSQL & ",J001710"
                        strSQL = strSQL & ",J001810"
                        strSQL = strSQL & ",J001910"
                        ' Suffixes 11 to 15 take the JISY05W3 values.
                        strSQL = strSQL & ",J001011"
                        strSQL = strSQL & ",J001111"
                        strSQL = strSQL & ",J001211"
                        strSQL = strSQL & ",J001311"
                        strSQL = strSQL & ",J001411"
                        strSQL = strSQL & ",J001511"
                        strSQL = strSQL & ",J001611"
                        strSQL = strSQL & ",J001711"
                        strSQL = strSQL & ",J001811"
                        strSQL = strSQL & ",J001911"
                        strSQL = strSQL & ",J001012"
                        strSQL = strSQL & ",J001112"
                        strSQL = strSQL & ",J001212"
                        strSQL = strSQL & ",J001312"
                        strSQL = strSQL & ",J001412"
                        strSQL = strSQL & ",J001512"
                        strSQL = strSQL & ",J001612"
                        strSQL = strSQL & ",J001712"
                        strSQL = strSQL & ",J001812"
                        strSQL = strSQL & ",J001912"
                        strSQL = strSQL & ",J001013"
                        strSQL = strSQL & ",J001113"
                        strSQL = strSQL & ",J001213"
                        strSQL = strSQL & ",J001313"
                        strSQL = strSQL & ",J001413"
                        strSQL = strSQL & ",J001513"
                        strSQL = strSQL & ",J001613"
                        strSQL = strSQL & ",J001713"
                        strSQL = strSQL & ",J001813"
                        strSQL = strSQL & ",J001913"
                        strSQL = strSQL & ",J001014"
                        strSQL = strSQL & ",J001114"
                        strSQL = strSQL & ",J001214"
                        strSQL = strSQL & ",J001314"
                        strSQL = strSQL & ",J001414"
                        strSQL = strSQL & ",J001514"
                        strSQL = strSQL & ",J001614"
                        strSQL = strSQL & ",J001714"
                        strSQL = strSQL & ",J001814"
                        strSQL = strSQL & ",J001914"
                        strSQL = strSQL & ",J001015"
                        strSQL = strSQL & ",J001115"
                        strSQL = strSQL & ",J001215"
                        strSQL = strSQL & ",J001315"
                        strSQL = strSQL & ",J001415"
                        strSQL = strSQL & ",J001515"
                        strSQL = strSQL & ",J001615"
                        strSQL = strSQL & ",J001715"
                        strSQL = strSQL & ",J001815"
                        strSQL = strSQL & ",J001915"
                        ' Suffixes 16 to 20 take the JISY05W4 values.
                        strSQL = strSQL & ",J001016"
                        strSQL = strSQL & ",J001116"
                        strSQL = strSQL & ",J001216"
                        strSQL = strSQL & ",J001316"
                        strSQL = strSQL & ",J001416"
                        strSQL = strSQL & ",J001516"
                        strSQL = strSQL & ",J001616"
                        strSQL = strSQL & ",J001716"
                        strSQL = strSQL & ",J001816"
                        strSQL = strSQL & ",J001916"
                        strSQL = strSQL & ",J001017"
                        strSQL = strSQL & ",J001117"
                        strSQL = strSQL & ",J001217"
                        strSQL = strSQL & ",J001317"
                        strSQL = strSQL & ",J001417"
                        strSQL = strSQL & ",J001517"
                        strSQL = strSQL & ",J001617"
                        strSQL = strSQL & ",J001717"
                        strSQL = strSQL & ",J001817"
                        strSQL = strSQL & ",J001917"
                        strSQL = strSQL & ",J001018"
                        strSQL = strSQL & ",J001118"
                        strSQL = strSQL & ",J001218"
                        strSQL = strSQL & ",J001318"
                        strSQL = strSQL & ",J001418"
                        strSQL = strSQL & ",J001518"
                        strSQL = strSQL & ",J001618"
                        strSQL = strSQL & ",J001718"
                        strSQL = strSQL & ",J001818"
                        strSQL = strSQL & ",J001918"
                        strSQL = strSQL & ",J001019"
                        strSQL = strSQL & ",J001119"
                        strSQL = strSQL & ",J001219"
                        strSQL = strSQL & ",J001319"
                        strSQL = strSQL & ",J001419"
                        strSQL = strSQL & ",J001519"
                        strSQL = strSQL & ",J001619"
                        strSQL = strSQL & ",J001719"
                        strSQL = strSQL & ",J001819"
                        strSQL = strSQL & ",J001919"
                        strSQL = strSQL & ",J001020"
                        strSQL = strSQL & ",J001120"
                        strSQL = strSQL & ",J001220"
                        strSQL = strSQL & ",J001320"
                        strSQL = strSQL & ",J001420"
                        strSQL = strSQL & ",J001520"
                        strSQL = strSQL & ",J001620"
                        strSQL = strSQL & ",J001720"
                        strSQL = strSQL & ",J001820"
                        strSQL = strSQL & ",J001920"
                        ' The five J02 columns take JISY05W4 fields 57 to 61.
                        strSQL = strSQL & ",J0210"
                        strSQL = strSQL & ",J0211"
                        strSQL = strSQL & ",J0217"
                        strSQL = strSQL & ",J0219"
                        strSQL = strSQL & ",J0220"
                        ' SEL and CDATE close the list and receive the literal 0 and today's date.
                        strSQL = strSQL & ",SEL"
                        strSQL = strSQL & ",CDATE"
                        ' From here each line supplies one value, in the same order as the column
                        ' list above.
                        strSQL = strSQL & ") Values  ("
                        ' The same culture-formatted date text used for NENDO in the UPDATE.
                        strSQL = strSQL & " '" & VALID_F & "'"
                        ' TUKI is null, as in the UPDATE.
                        strSQL = strSQL & ", " & "null"
                        ' Prefecture code, unquoted as in the UPDATE.
                        strSQL = strSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Insurer code padded to three digits and unquoted, so it is stored as the
                        ' same number the UPDATE would write.
                        strSQL = strSQL & "," & Val(JISY05W1(2, I)).ToString("000")
                        ' DIV is written as 00, numeric zero.
                        strSQL = strSQL & "," & "00"
                        ' Storing the key lets the next run's UPDATE find this row instead of
                        ' inserting a duplicate.
                        strSQL = strSQL & ",'" & szチェックキー & "'"
                        ' JISY05W1 fields 7 to 56 follow, with the same quoting and scaling
                        ' pattern as the SET clause, so the UPDATE path and the INSERT path store
                        ' identical values for a record.
                        strSQL = strSQL & ", '" & JISY05W1(7, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(8, I)
                        strSQL = strSQL & ", '" & JISY05W1(9, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W1(10, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(11, I)
                        strSQL = strSQL & ", '" & JISY05W1(12, I) & "'"
                        ' Offset 6 of the first group, divided by 10^8 and written with eight
                        ' decimals.
                        strSQL = strSQL & "," & Val(JISY05W1(13, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W1(14, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W1(15, I)
                        strSQL = strSQL & "," & JISY05W1(16, I)
                        strSQL = strSQL & ", '" & JISY05W1(17, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(18, I)
                        strSQL = strSQL & ", '" & JISY05W1(19, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W1(20, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(21, I)
                        strSQL = strSQL & ", '" & JISY05W1(22, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W1(23, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W1(24, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W1(25, I)
                        strSQL = strSQL & "," & JISY05W1(26, I)
                        strSQL = strSQL & ", '" & JISY05W1(27, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(28, I)
                        strSQL = strSQL & ", '" & JISY05W1(29, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W1(30, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(31, I)
                        strSQL = strSQL & ", '" & JISY05W1(32, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W1(33, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W1(34, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W1(35, I)
                        strSQL = strSQL & "," & JISY05W1(36, I)
                        strSQL = strSQL & ", '" & JISY05W1(37, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(38, I)
                        strSQL = strSQL & ", '" & JISY05W1(39, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W1(40, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(41, I)
                        strSQL = strSQL & ", '" & JISY05W1(42, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W1(43, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W1(44, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W1(45, I)
                        strSQL = strSQL & "," & JISY05W1(46, I)
                        strSQL = strSQL & ", '" & JISY05W1(47, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(48, I)
                        strSQL = strSQL & ", '" & JISY05W1(49, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W1(50, I) & "'"
                        strSQL = strSQL & "," & JISY05W1(51, I)
                        strSQL = strSQL & ", '" & JISY05W1(52, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W1(53, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W1(54, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W1(55, I)
                        strSQL = strSQL & "," & JISY05W1(56, I)

                        ' JISY05W2 fields 7 to 56 for suffixes 06 to 10.
                        strSQL = strSQL & ", '" & JISY05W2(7, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(8, I)
                        strSQL = strSQL & ", '" & JISY05W2(9, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W2(10, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(11, I)
                        strSQL = strSQL & ", '" & JISY05W2(12, I) & "'"
                        ' Scaled by 10^8 as in the UPDATE.
                        strSQL = strSQL & "," & Val(JISY05W2(13, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W2(14, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W2(15, I)
                        strSQL = strSQL & "," & JISY05W2(16, I)
                        strSQL = strSQL & ", '" & JISY05W2(17, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(18, I)
                        strSQL = strSQL & ", '" & JISY05W2(19, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W2(20, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(21, I)
                        strSQL = strSQL & ", '" & JISY05W2(22, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W2(23, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W2(24, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W2(25, I)
                        strSQL = strSQL & "," & JISY05W2(26, I)
                        strSQL = strSQL & ", '" & JISY05W2(27, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(28, I)
                        strSQL = strSQL & ", '" & JISY05W2(29, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W2(30, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(31, I)
                        strSQL = strSQL & ", '" & JISY05W2(32, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W2(33, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W2(34, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W2(35, I)
                        strSQL = strSQL & "," & JISY05W2(36, I)
                        strSQL = strSQL & ", '" & JISY05W2(37, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(38, I)
                        strSQL = strSQL & ", '" & JISY05W2(39, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W2(40, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(41, I)
                        strSQL = strSQL & ", '" & JISY05W2(42, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W2(43, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W2(44, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W2(45, I)
                        strSQL = strSQL & "," & JISY05W2(46, I)
                        strSQL = strSQL & ", '" & JISY05W2(47, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(48, I)
                        strSQL = strSQL & ", '" & JISY05W2(49, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W2(50, I) & "'"
                        strSQL = strSQL & "," & JISY05W2(51, I)
                        strSQL = strSQL & ", '" & JISY05W2(52, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W2(53, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W2(54, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W2(55, I)
                        strSQL = strSQL & "," & JISY05W2(56, I)

                        ' JISY05W3 fields 7 to 56 for suffixes 11 to 15.
                        strSQL = strSQL & ", '" & JISY05W3(7, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(8, I)
                        strSQL = strSQL & ", '" & JISY05W3(9, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W3(10, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(11, I)
                        strSQL = strSQL & ", '" & JISY05W3(12, I) & "'"
                        ' Scaled by 10^8 as in the UPDATE.
                        strSQL = strSQL & "," & Val(JISY05W3(13, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W3(14, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W3(15, I)
                        strSQL = strSQL & "," & JISY05W3(16, I)
                        strSQL = strSQL & ", '" & JISY05W3(17, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(18, I)
                        strSQL = strSQL & ", '" & JISY05W3(19, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W3(20, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(21, I)
                        strSQL = strSQL & ", '" & JISY05W3(22, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W3(23, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W3(24, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W3(25, I)
                        strSQL = strSQL & "," & JISY05W3(26, I)
                        strSQL = strSQL & ", '" & JISY05W3(27, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(28, I)
                        strSQL = strSQL & ", '" & JISY05W3(29, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W3(30, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(31, I)
                        strSQL = strSQL & ", '" & JISY05W3(32, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W3(33, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W3(34, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W3(35, I)
                        strSQL = strSQL & "," & JISY05W3(36, I)
                        strSQL = strSQL & ", '" & JISY05W3(37, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(38, I)
                        strSQL = strSQL & ", '" & JISY05W3(39, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W3(40, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(41, I)
                        strSQL = strSQL & ", '" & JISY05W3(42, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W3(43, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W3(44, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W3(45, I)
                        strSQL = strSQL & "," & JISY05W3(46, I)
                        strSQL = strSQL & ", '" & JISY05W3(47, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(48, I)
                        strSQL = strSQL & ", '" & JISY05W3(49, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W3(50, I) & "'"
                        strSQL = strSQL & "," & JISY05W3(51, I)
                        strSQL = strSQL & ", '" & JISY05W3(52, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W3(53, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W3(54, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W3(55, I)
                        strSQL = strSQL & "," & JISY05W3(56, I)

                        ' JISY05W4 fields 7 to 56 for suffixes 16 to 20.
                        strSQL = strSQL & ", '" & JISY05W4(7, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(8, I)
                        strSQL = strSQL & ", '" & JISY05W4(9, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W4(10, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(11, I)
                        strSQL = strSQL & ", '" & JISY05W4(12, I) & "'"
                        ' Scaled by 10^8 as in the UPDATE.
                        strSQL = strSQL & "," & Val(JISY05W4(13, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W4(14, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W4(15, I)
                        strSQL = strSQL & "," & JISY05W4(16, I)
                        strSQL = strSQL & ", '" & JISY05W4(17, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(18, I)
                        strSQL = strSQL & ", '" & JISY05W4(19, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W4(20, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(21, I)
                        strSQL = strSQL & ", '" & JISY05W4(22, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W4(23, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W4(24, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W4(25, I)
                        strSQL = strSQL & "," & JISY05W4(26, I)
                        strSQL = strSQL & ", '" & JISY05W4(27, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(28, I)
                        strSQL = strSQL & ", '" & JISY05W4(29, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W4(30, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(31, I)
                        strSQL = strSQL & ", '" & JISY05W4(32, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W4(33, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W4(34, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W4(35, I)
                        strSQL = strSQL & "," & JISY05W4(36, I)
                        strSQL = strSQL & ", '" & JISY05W4(37, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(38, I)
                        strSQL = strSQL & ", '" & JISY05W4(39, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W4(40, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(41, I)
                        strSQL = strSQL & ", '" & JISY05W4(42, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W4(43, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W4(44, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W4(45, I)
                        strSQL = strSQL & "," & JISY05W4(46, I)
                        strSQL = strSQL & ", '" & JISY05W4(47, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(48, I)
                        strSQL = strSQL & ", '" & JISY05W4(49, I) & "'"
                        strSQL = strSQL & ", '" & JISY05W4(50, I) & "'"
                        strSQL = strSQL & "," & JISY05W4(51, I)
                        strSQL = strSQL & ", '" & JISY05W4(52, I) & "'"
                        strSQL = strSQL & "," & Val(JISY05W4(53, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & Val(JISY05W4(54, I) / 100000000#).ToString("0.00000000")
                        strSQL = strSQL & "," & JISY05W4(55, I)
                        strSQL = strSQL & "," & JISY05W4(56, I)
                        ' Fields 57 and 58 go raw into J0210 and J0211.
                        strSQL = strSQL & "," & JISY05W4(57, I)
                        strSQL = strSQL & "," & JISY05W4(58, I)
                        ' Field 59 for J0217, scaled by 10^8.
                        strSQL = strSQL & "," & Val(JISY05W4(59, I) / 100000000#).ToString("0.00000000")
                        ' Field 60 goes raw into J0219.
                        strSQL = strSQL & "," & JISY05W4(60, I)
                        ' Field 61 for J0220, scaled by 10^8; this is the last array value of the
                        ' record.
                        strSQL = strSQL & "," & Val(JISY05W4(61, I) / 100000000#).ToString("0.00000000")

                        ' SEL is 0, matching the UPDATE.
                        strSQL = strSQL & "," & "0"
                        ' CDATE is today's date as quoted culture-formatted text, matching the
                        ' UPDATE.
                        strSQL = strSQL & ", '" & DateTime.Today & "'"
                        ' Closes the Values list; the statement is complete only after this
                        ' parenthesis.
                        strSQL = strSQL & ")"
                        ' The INSERT goes through the same ExecuteSql5 call as the UPDATE,
                        ' immediately, before the loop moves to the next record.
                        Dim iCnt As Integer = dbj.ExecuteSql5(strSQL)
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any error from array access, numeric conversion, Exist or the database stops the
            ' loop at the current record. Statements for earlier records have already been
            ' executed by then. The new exception keeps the original as InnerException and
            ' prefixes the method name to its message.
            Throw New Exception("DJIY04005 " & ex.Message, ex)
        End Try
        ' Reached only when the loop ends normally, including when no record passed the filter or
        ' the first year cell was blank.
        bln = True
        ' Returns True. Callers learn of a failure only through the exception above, never through
        ' a False result from this path.
        Return bln
    End Function
End Class
