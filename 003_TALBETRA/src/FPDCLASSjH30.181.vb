' Copies records of one form out of the shared two-dimensional string array JISYFDW2 into table
' JISY0933, writing one table row for each qualifying column of the array. DJIY07034 walks the
' array column by column. It keeps columns whose form code is Y07034, whose record type is 01 and
' whose year text falls within the caller's range, and whose insurer passes a check through ワーク有.
' For each kept column it fetches the matching type 02 and type 03 records through ワーク参照1, and the
' three string arrays feed one UPDATE keyed on a built CHKKEY. When that UPDATE reports no
' affected row, the same values go in through an INSERT, so running the method again replaces rows
' instead of adding copies. JISYFDW2 must be filled before the call, and Option Strict Off is what
' allows a DateTime to be stored in a String and years to be compared as text.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports System.Web

Partial Public Class FPDCLASSjH30

    ' --------------------------------------------------------------------------------
    '      *    自己負担（都道府県計・様式 H30-Y07034 に転記する）
    ' --------------------------------------------------------------------------------
    Public Function DJIY07034(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result starts as False and becomes True only at the very end. False therefore
        ' reaches the caller only through the early exit below, because every exception is
        ' rethrown instead of being turned into False.
        DJIY07034 = False

        ' Failures from array indexing, date parsing or the database calls all land in the single
        ' Catch at the end. Rows already written for earlier columns before a failure are not
        ' undone by this method.
        Try

            ' A Nothing work array is the only case that returns False without an exception. Other
            ' code must load the array before this method runs.
            If JISYFDW2 Is Nothing Then
                DJIY07034 = False
                Exit Function
            End If

            ' sSQL is reused for every column and for both the UPDATE and the INSERT, and it is
            ' reset to empty before each statement is built.
            Dim sSQL As String = ""

            ' The array is walked along its second dimension, so each column i is one record and
            ' the first index picks a field. JISYFDW2(0, i) is the year, (1, i) is the TCD value
            ' used in lookups, (2, i) is the insurer code, (3, i) is the record type and (7, i) is
            ' the form code.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column whose year field is Nothing or empty ends the loop, so filled
                ' columns after a gap are never processed. An array whose first column is empty
                ' writes nothing and still returns True.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' The 80 slots (indexes 0 to 79) take rows 8 to 87 of the current column in order,
                ' so データ(n) is always JISYFDW2(n + 8, i).
                Dim データ As String() = New String(79) {}

                データ(0) = JISYFDW2(8, i)
                データ(1) = JISYFDW2(9, i)
                データ(2) = JISYFDW2(10, i)
                データ(3) = JISYFDW2(11, i)
                データ(4) = JISYFDW2(12, i)
                データ(5) = JISYFDW2(13, i)
                データ(6) = JISYFDW2(14, i)
                データ(7) = JISYFDW2(15, i)
                データ(8) = JISYFDW2(16, i)
                データ(9) = JISYFDW2(17, i)
                データ(10) = JISYFDW2(18, i)
                データ(11) = JISYFDW2(19, i)
                データ(12) = JISYFDW2(20, i)
                データ(13) = JISYFDW2(21, i)
                データ(14) = JISYFDW2(22, i)
                データ(15) = JISYFDW2(23, i)
                データ(16) = JISYFDW2(24, i)
                データ(17) = JISYFDW2(25, i)
                データ(18) = JISYFDW2(26, i)
                データ(19) = JISYFDW2(27, i)
                データ(20) = JISYFDW2(28, i)
                データ(21) = JISYFDW2(29, i)
                データ(22) = JISYFDW2(30, i)
                データ(23) = JISYFDW2(31, i)
                データ(24) = JISYFDW2(32, i)
                データ(25) = JISYFDW2(33, i)
                データ(26) = JISYFDW2(34, i)
                データ(27) = JISYFDW2(35, i)
                データ(28) = JISYFDW2(36, i)
                データ(29) = JISYFDW2(37, i)
                データ(30) = JISYFDW2(38, i)
                データ(31) = JISYFDW2(39, i)
                データ(32) = JISYFDW2(40, i)
                データ(33) = JISYFDW2(41, i)
                データ(34) = JISYFDW2(42, i)
                データ(35) = JISYFDW2(43, i)
                データ(36) = JISYFDW2(44, i)
                データ(37) = JISYFDW2(45, i)
                データ(38) = JISYFDW2(46, i)
                データ(39) = JISYFDW2(47, i)
                データ(40) = JISYFDW2(48, i)
                データ(41) = JISYFDW2(49, i)
                データ(42) = JISYFDW2(50, i)
                データ(43) = JISYFDW2(51, i)
                データ(44) = JISYFDW2(52, i)
                データ(45) = JISYFDW2(53, i)
                データ(46) = JISYFDW2(54, i)
                データ(47) = JISYFDW2(55, i)
                データ(48) = JISYFDW2(56, i)
                データ(49) = JISYFDW2(57, i)
                データ(50) = JISYFDW2(58, i)
                データ(51) = JISYFDW2(59, i)
                データ(52) = JISYFDW2(60, i)
                データ(53) = JISYFDW2(61, i)
                データ(54) = JISYFDW2(62, i)
                データ(55) = JISYFDW2(63, i)
                データ(56) = JISYFDW2(64, i)
                データ(57) = JISYFDW2(65, i)
                データ(58) = JISYFDW2(66, i)
                データ(59) = JISYFDW2(67, i)
                データ(60) = JISYFDW2(68, i)
                データ(61) = JISYFDW2(69, i)
                データ(62) = JISYFDW2(70, i)
                データ(63) = JISYFDW2(71, i)
                データ(64) = JISYFDW2(72, i)
                データ(65) = JISYFDW2(73, i)
                データ(66) = JISYFDW2(74, i)
                データ(67) = JISYFDW2(75, i)
                データ(68) = JISYFDW2(76, i)
                データ(69) = JISYFDW2(77, i)
                データ(70) = JISYFDW2(78, i)
                データ(71) = JISYFDW2(79, i)
                データ(72) = JISYFDW2(80, i)
                データ(73) = JISYFDW2(81, i)
                データ(74) = JISYFDW2(82, i)
                データ(75) = JISYFDW2(83, i)
                データ(76) = JISYFDW2(84, i)
                データ(77) = JISYFDW2(85, i)
                データ(78) = JISYFDW2(86, i)
                データ(79) = JISYFDW2(87, i)

                ' The stored year is an offset from 2000 that becomes a January 1 date in yyyymmdd
                ' form. For example, "18" gives Val 18, then 2018, then "2018", and finally
                ' "20180101". Val reads only the leading digits, so "18a" also gives 2018.
                Dim DT As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The yyyymmdd text is split into "yyyy/mm/dd" for DateTime.Parse, and the parsed
                ' date is converted implicitly to String under Option Strict Off. 年度 therefore
                ' holds text for January 1 of that year formatted by the current culture, not a
                ' DateTime. The same text later goes into NENDO and is parsed again to build the
                ' key.
                Dim 年度 As String = DateTime.Parse(DT.Substring(0, 4) & "/" & DT.Substring(4, 2) & "/" & DT.Substring(6, 2))

                ' The range test compares 年度 with the bounds as strings, not as dates. The
                ' caller's g開始年度 and g終了年度 must therefore use the same text format as 年度 for years
                ' to order correctly. Only type "01" columns of form Y07034 drive a write; the
                ' type 02 and 03 records are reached through the lookups below. VB And evaluates
                ' all four conditions, and none of them has side effects.
                If (JISYFDW2(7, i) = "Y07034") And (JISYFDW2(3, i) = "01") _
                And (年度 >= g開始年度) And (年度 <= g終了年度) Then

                    ' The prefecture written to the table comes from the caller's argument, not
                    ' from the column's own TCD field, so every row written in one call carries
                    ' the same prefecture. The argument enters the key as passed, without padding,
                    ' while TCD is padded through Val. As a result, "5" and "05" give different
                    ' keys but the same TCD literal.
                    Dim 都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                    ' 暦月 is fixed at "00", and Integer.Parse followed by ToString("00") keeps it
                    ' as a two-digit "00" at the end of the key.
                    Dim 暦月 As String = "00"
                    ' For example, year 2018, prefecture "13" and insurer "005" give
                    ' "20180000001300500". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim key As String = DateTime.Parse(年度).ToString("yyyy") & "000000" & 都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(暦月).ToString("00")

                    ' 保険者マスタに 入力した保険者が登録されているかチェック
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' The type 02 record for the same year, TCD and insurer is fetched through
                        ' ワーク参照1 with a filter built from the current column's raw fields, and i +
                        ' 1 is passed as the last argument. The code below reads indexes 0 to 36
                        ' of the returned array, so it must hold at least 37 values.
                        Dim データ1 As String() = ワーク参照1("JISYFDW2", "DATA[]",
                                           "様式=Y07034 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The type 03 record is fetched with the same filter except REC=03.
                        ' Indexes 0 to 38 are read from it, so at least 39 values are needed.
                        Dim データ2 As String() = ワーク参照1("JISYFDW2", "DATA[]",
                                           "様式=Y07034 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        'UPDATE 文作成
                        sSQL = ""
                        ' The row is written by UPDATE first, and by INSERT only if the UPDATE
                        ' changes nothing. This makes CHKKEY the identity of a row, so running the
                        ' method twice on the same data overwrites the row instead of adding a
                        ' second one.
                        sSQL = sSQL & "UPDATE JISY0933"
                        ' Every column below is set on each update, so the existing row's values
                        ' are fully replaced, not merged.
                        sSQL = sSQL & "   SET "

                        ' NENDO gets the same culture-formatted date text used in the range test,
                        ' quoted as a string literal.
                        sSQL = sSQL & "NENDO = '" & 年度 & "'"
                        ' TUKI is always null here, matching the fixed "00" month at the end of
                        ' the key.
                        sSQL = sSQL & ",TUKI = null"
                        ' TCD is written unquoted as a numeric literal padded by Val and "00". An
                        ' argument of "5" becomes 05, "13" stays 13, and text with no leading
                        ' digits becomes 00.
                        sSQL = sSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                        ' The insurer code is zero-padded to three digits here, so "5" becomes
                        ' "005", as in the key.
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is always written as the unquoted literal 00.
                        sSQL = sSQL & ",DIV = " & "00"
                        ' Doubling single quotes keeps the key literal intact inside the SQL text.
                        ' The key otherwise holds only digits and the caller's prefecture text.
                        sSQL = sSQL & ",CHKKEY = '" & key.Replace("'", "''") & "'"

                        ' J0001 is divided by 100000000, so a source value of "250000000" is
                        ' stored as 2.5. The quotient is concatenated as text, so its decimal form
                        ' follows the current culture.
                        sSQL = sSQL & ",J0001 = " & Val(データ(0)) / 100000000
                        ' The remaining fields pass through Val without scaling. An empty string
                        ' gives 0, and Val stops at the first character it cannot read, so "1,234"
                        ' gives 1 and "12abc" gives 12.
                        sSQL = sSQL & ",J0011 = " & Val(データ(1))
                        sSQL = sSQL & ",J0012 = " & Val(データ(2))
                        sSQL = sSQL & ",J0013 = " & Val(データ(3))
                        sSQL = sSQL & ",J0015 = " & Val(データ(4))
                        sSQL = sSQL & ",J0016 = " & Val(データ(5))
                        sSQL = sSQL & ",J0017 = " & Val(データ(6))
                        sSQL = sSQL & ",J0018 = " & Val(データ(7))
                        sSQL = sSQL & ",J0019 = " & Val(データ(8))

                        ' Each block of eight source values fills one decade of column names, here
                        ' J0021 to J0029 with J0024 skipped. The same pattern repeats for J0031 to
                        ' J0059, so データ(12) lands in J0025.
                        sSQL = sSQL & ",J0021 = " & Val(データ(9))
                        sSQL = sSQL & ",J0022 = " & Val(データ(10))
                        sSQL = sSQL & ",J0023 = " & Val(データ(11))
                        sSQL = sSQL & ",J0025 = " & Val(データ(12))
                        sSQL = sSQL & ",J0026 = " & Val(データ(13))
                        sSQL = sSQL & ",J0027 = " & Val(データ(14))
                        sSQL = sSQL & ",J0028 = " & Val(データ(15))
                        sSQL = sSQL & ",J0029 = " & Val(データ(16))

                        sSQL = sSQL & ",J0031 = " & Val(データ(17))
                        sSQL = sSQL & ",J0032 = " & Val(データ(18))
                        sSQL = sSQL & ",J0033 = " & Val(データ(19))
                        sSQL = sSQL & ",J0035 = " & Val(データ(20))
                        sSQL = sSQL & ",J0036 = " & Val(データ(21))
                        sSQL = sSQL & ",J0037 = " & Val(データ(22))
                        sSQL = sSQL & ",J0038 = " & Val(データ(23))
                        sSQL = sSQL & ",J0039 = " & Val(データ(24))

                        sSQL = sSQL & ",J0041 = " & Val(データ(25))
                        sSQL = sSQL & ",J0042 = " & Val(データ(26))
                        sSQL = sSQL & ",J0043 = " & Val(データ(27))
                        sSQL = sSQL & ",J0045 = " & Val(データ(28))
                        sSQL = sSQL & ",J0046 = " & Val(データ(29))
                        sSQL = sSQL & ",J0047 = " & Val(データ(30))
                        sSQL = sSQL & ",J0048 = " & Val(データ(31))
                        sSQL = sSQL & ",J0049 = " & Val(データ(32))

                        sSQL = sSQL & ",J0051 = " & Val(データ(33))
                        sSQL = sSQL & ",J0052 = " & Val(データ(34))
                        sSQL = sSQL & ",J0053 = " & Val(データ(35))
                        sSQL = sSQL & ",J0055 = " & Val(データ(36))
                        sSQL = sSQL & ",J0056 = " & Val(データ(37))
                        sSQL = sSQL & ",J0057 = " & Val(データ(38))
                        sSQL = sSQL & ",J0058 = " & Val(データ(39))
                        sSQL = sSQL & ",J0059 = " & Val(データ(40))

                        ' データ(41) and データ(42), the last two values from the primary column, fill
                        ' J0061 and J0062.
                        sSQL = sSQL & ",J0061 = " & Val(データ(41))
                        sSQL = sSQL & ",J0062 = " & Val(データ(42))

                        ' The type 02 values in データ1 fill J0071 to J0122 in blocks of seven, each
                        ' skipping the names ending in 4 and 7. For example, データ1(5) goes to J0078
                        ' and データ1(12) goes to J0088.
                        sSQL = sSQL & ",J0071 = " & Val(データ1(0))
                        sSQL = sSQL & ",J0072 = " & Val(データ1(1))
                        sSQL = sSQL & ",J0073 = " & Val(データ1(2))
                        sSQL = sSQL & ",J0075 = " & Val(データ1(3))
                        sSQL = sSQL & ",J0076 = " & Val(データ1(4))
                        sSQL = sSQL & ",J0078 = " & Val(データ1(5))
                        sSQL = sSQL & ",J0079 = " & Val(データ1(6))

                        sSQL = sSQL & ",J0081 = " & Val(データ1(7))
                        sSQL = sSQL & ",J0082 = " & Val(データ1(8))
                        sSQL = sSQL & ",J0083 = " & Val(データ1(9))
                        sSQL = sSQL & ",J0085 = " & Val(データ1(10))
                        sSQL = sSQL & ",J0086 = " & Val(データ1(11))
                        sSQL = sSQL & ",J0088 = " & Val(データ1(12))
                        sSQL = sSQL & ",J0089 = " & Val(データ1(13))

                        sSQL = sSQL & ",J0091 = " & Val(データ1(14))
                        sSQL = sSQL & ",J0092 = " & Val(データ1(15))
                        sSQL = sSQL & ",J0093 = " & Val(データ1(16))
                        sSQL = sSQL & ",J0095 = " & Val(データ1(17))
                        sSQL = sSQL & ",J0096 = " & Val(データ1(18))
                        sSQL = sSQL & ",J0098 = " & Val(データ1(19))
                        sSQL = sSQL & ",J0099 = " & Val(データ1(20))

                        sSQL = sSQL & ",J0101 = " & Val(データ1(21))
                        sSQL = sSQL & ",J0102 = " & Val(データ1(22))
                        sSQL = sSQL & ",J0103 = " & Val(データ1(23))
                        sSQL = sSQL & ",J0105 = " & Val(データ1(24))
                        sSQL = sSQL & ",J0106 = " & Val(データ1(25))
                        sSQL = sSQL & ",J0108 = " & Val(データ1(26))
                        sSQL = sSQL & ",J0109 = " & Val(データ1(27))

                        sSQL = sSQL & ",J0111 = " & Val(データ1(28))
                        sSQL = sSQL & ",J0112 = " & Val(データ1(29))
                        sSQL = sSQL & ",J0113 = " & Val(データ1(30))
                        sSQL = sSQL & ",J0115 = " & Val(データ1(31))
                        sSQL = sSQL & ",J0116 = " & Val(データ1(32))
                        sSQL = sSQL & ",J0118 = " & Val(データ1(33))
                        sSQL = sSQL & ",J0119 = " & Val(データ1(34))

                        ' データ1(35) and データ1(36) are the last type 02 values and close that group
                        ' in J0121 and J0122.
                        sSQL = sSQL & ",J0121 = " & Val(データ1(35))
                        sSQL = sSQL & ",J0122 = " & Val(データ1(36))

                        ' The type 03 values in データ2 fill J0131 to J0193, with blocks skipping
                        ' names ending in 4; for example, データ2(3) goes to J0135. J0151, J0152 and
                        ' the run from J0181 to J0193 break the block pattern, so mapping an index
                        ' to a name has to be read line by line.
                        sSQL = sSQL & ",J0131 = " & Val(データ2(0))
                        sSQL = sSQL & ",J0132 = " & Val(データ2(1))
                        sSQL = sSQL & ",J0133 = " & Val(データ2(2))
                        sSQL = sSQL & ",J0135 = " & Val(データ2(3))
                        sSQL = sSQL & ",J0136 = " & Val(データ2(4))
                        sSQL = sSQL & ",J0137 = " & Val(データ2(5))
                        sSQL = sSQL & ",J0138 = " & Val(データ2(6))
                        sSQL = sSQL & ",J0139 = " & Val(データ2(7))

                        sSQL = sSQL & ",J0141 = " & Val(データ2(8))
                        sSQL = sSQL & ",J0142 = " & Val(データ2(9))
                        sSQL = sSQL & ",J0143 = " & Val(データ2(10))
                        sSQL = sSQL & ",J0145 = " & Val(データ2(11))
                        sSQL = sSQL & ",J0146 = " & Val(データ2(12))
                        sSQL = sSQL & ",J0147 = " & Val(データ2(13))
                        sSQL = sSQL & ",J0148 = " & Val(データ2(14))
                        sSQL = sSQL & ",J0149 = " & Val(データ2(15))

                        sSQL = sSQL & ",J0151 = " & Val(データ2(16))
                        sSQL = sSQL & ",J0152 = " & Val(データ2(17))

                        sSQL = sSQL & ",J0161 = " & Val(データ2(18))
                        sSQL = sSQL & ",J0162 = " & Val(データ2(19))
                        sSQL = sSQL & ",J0163 = " & Val(データ2(20))
                        sSQL = sSQL & ",J0165 = " & Val(データ2(21))
                        sSQL = sSQL & ",J0166 = " & Val(データ2(22))
                        sSQL = sSQL & ",J0167 = " & Val(データ2(23))
                        sSQL = sSQL & ",J0168 = " & Val(データ2(24))
                        sSQL = sSQL & ",J0169 = " & Val(データ2(25))

                        sSQL = sSQL & ",J0171 = " & Val(データ2(26))
                        sSQL = sSQL & ",J0172 = " & Val(データ2(27))
                        sSQL = sSQL & ",J0173 = " & Val(データ2(28))
                        sSQL = sSQL & ",J0175 = " & Val(データ2(29))
                        sSQL = sSQL & ",J0176 = " & Val(データ2(30))
                        sSQL = sSQL & ",J0177 = " & Val(データ2(31))
                        sSQL = sSQL & ",J0178 = " & Val(データ2(32))
                        sSQL = sSQL & ",J0179 = " & Val(データ2(33))

                        sSQL = sSQL & ",J0181 = " & Val(データ2(34))
                        sSQL = sSQL & ",J0182 = " & Val(データ2(35))
                        sSQL = sSQL & ",J0191 = " & Val(データ2(36))
                        sSQL = sSQL & ",J0192 = " & Val(データ2(37))
                        ' J0193, the last type 03 value, is divided by 100000000 in the same way
                        ' as J0001. A source value of "100000000" is stored as 1.
                        sSQL = sSQL & ",J0193 = " & Val(データ2(38)) / 100000000

                        ' SEL is reset to 0 on every write. CDATE receives today's date as CStr
                        ' text in quotes, formatted by the current culture.
                        sSQL = sSQL & ",SEL = 0"
                        sSQL = sSQL & ",CDATE = '" & CStr(Today) & "'"

                        sSQL = sSQL & " WHERE "
                        ' The WHERE clause matches on CHKKEY alone, so every row sharing this key
                        ' is overwritten with the same values.
                        sSQL = sSQL & "CHKKEY = '" & key.Replace("'", "''") & "'"

                        ' The integer returned by dbj.ExecuteSql5 is treated as the number of rows
                        ' updated. Zero or a negative value sends the same data down the INSERT
                        ' path.
                        Dim iRecCnt As Integer = dbj.ExecuteSql5(sSQL)

                        '  INSERT 文作成
                        If iRecCnt <= 0 Then
                            ' The column list built here and the value list after Values must keep
                            ' the same order and length, and both must match the UPDATE's SET
                            ' list. Adding or moving a field means editing all three places.
                            sSQL = ""
                            sSQL = sSQL & "Insert Into JISY0933"
                            sSQL = sSQL & "  ("
                            sSQL = sSQL & "NENDO"
                            sSQL = sSQL & ",TUKI"
                            sSQL = sSQL & ",TCD"
                            sSQL = sSQL & ",HCD"
                            sSQL = sSQL & ",DIV"
                            sSQL = sSQL & ",CHKKEY"

                            sSQL = sSQL & ",J0001"
                            sSQL = sSQL & ",J0011"
                            sSQL = sSQL & ",J0012"
                            sSQL = sSQL & ",J0013"
                            sSQL = sSQL & ",J0015"
                            sSQL = sSQL & ",J0016"
                            sSQL = sSQL & ",J0017"
                            sSQL = sSQL & ",J0018"
                            sSQL = sSQL & ",J0019"

                            sSQL = sSQL & ",J0021"
                            sSQL = sSQL & ",J0022"
                            sSQL = sSQL & ",J0023"
                            sSQL = sSQL & ",J0025"
                            sSQL = sSQL & ",J0026"
                            sSQL = sSQL & ",J0027"
                            sSQL = sSQL & ",J0028"
                            sSQL = sSQL & ",J0029"

                            sSQL = sSQL & ",J0031"
                            sSQL = sSQL & ",J0032"
                            sSQL = sSQL & ",J0033"
                            sSQL = sSQL & ",J0035"
                            sSQL = sSQL & ",J0036"
                            sSQL = sSQL & ",J0037"
                            sSQL = sSQL & ",J0038"
                            sSQL = sSQL & ",J0039"

                            sSQL = sSQL & ",J0041"
                            sSQL = sSQL & ",J0042"
                            sSQL = sSQL & ",J0043"
                            sSQL = sSQL & ",J0045"
                            sSQL = sSQL & ",J0046"
                            sSQL = sSQL & ",J0047"
                            sSQL = sSQL & ",J0048"
                            sSQL = sSQL & ",J0049"

                            sSQL = sSQL & ",J0051"
                            sSQL = sSQL & ",J0052"
                            sSQL = sSQL & ",J0053"
                            sSQL = sSQL & ",J0055"
                            sSQL = sSQL & ",J0056"
                            sSQL = sSQL & ",J0057"
                            sSQL = sSQL & ",J0058"
                            sSQL = sSQL & ",J0059"

                            sSQL = sSQL & ",J0061"
                            sSQL = sSQL & ",J0062"

                            sSQL = sSQL & ",J0071"
                            sSQL = sSQL & ",J0072"
                            sSQL = sSQL & ",J0073"
                            sSQL = sSQL & ",J0075"
                            sSQL = sSQL & ",J0076"
                            sSQL = sSQL & ",J0078"
                            sSQL = sSQL & ",J0079"

                            sSQL = sSQL & ",J0081"
                            sSQL = sSQL & ",J0082"
                            sSQL = sSQL & ",J0083"
                            sSQL = sSQL & ",J0085"
                            sSQL = sSQL & ",J0086"
                            sSQL = sSQL & ",J0088"
                            sSQL = sSQL & ",J0089"

                            sSQL = sSQL & ",J0091"
                            sSQL = sSQL & ",J0092"
                            sSQL = sSQL & ",J0093"
                            sSQL = sSQL & ",J0095"
                            sSQL = sSQL & ",J0096"
                            sSQL = sSQL & ",J0098"
                            sSQL = sSQL & ",J0099"

                            sSQL = sSQL & ",J0101"
                            sSQL = sSQL & ",J0102"
                            sSQL = sSQL & ",J0103"
                            sSQL = sSQL & ",J0105"
                            sSQL = sSQL & ",J0106"
                            sSQL = sSQL & ",J0108"
                            sSQL = sSQL & ",J0109"

                            sSQL = sSQL & ",J0111"
                            sSQL = sSQL & ",J0112"
                            sSQL = sSQL & ",J0113"
                            sSQL = sSQL & ",J0115"
                            sSQL = sSQL & ",J0116"
                            sSQL = sSQL & ",J0118"
                            sSQL = sSQL & ",J0119"

                            sSQL = sSQL & ",J0121"
                            sSQL = sSQL & ",J0122"

                            sSQL = sSQL & ",J0131"
                            sSQL = sSQL & ",J0132"
                            sSQL = sSQL & ",J0133"
                            sSQL = sSQL & ",J0135"
                            sSQL = sSQL & ",J0136"
                            sSQL = sSQL & ",J0137"
                            sSQL = sSQL & ",J0138"
                            sSQL = sSQL & ",J0139"

                            sSQL = sSQL & ",J0141"
                            sSQL = sSQL & ",J0142"
                            sSQL = sSQL & ",J0143"
                            sSQL = sSQL & ",J0145"
                            sSQL = sSQL & ",J0146"
                            sSQL = sSQL & ",J0147"
                            sSQL = sSQL & ",J0148"
                            sSQL = sSQL & ",J0149"

                            sSQL = sSQL & ",J0151"
                            sSQL = sSQL & ",J0152"

                            sSQL = sSQL & ",J0161"
                            sSQL = sSQL & ",J0162"
                            sSQL = sSQL & ",J0163"
                            sSQL = sSQL & ",J0165"
                            sSQL = sSQL & ",J0166"
                            sSQL = sSQL & ",J0167"
                            sSQL = sSQL & ",J0168"
                            sSQL = sSQL & ",J0169"

                            sSQL = sSQL & ",J0171"
                            sSQL = sSQL & ",J0172"
                            sSQL = sSQL & ",J0173"
                            sSQL = sSQL & ",J0175"
                            sSQL = sSQL & ",J0176"
                            sSQL = sSQL & ",J0177"
                            sSQL = sSQL & ",J0178"
                            sSQL = sSQL & ",J0179"

                            sSQL = sSQL & ",J0181"
                            sSQL = sSQL & ",J0182"
                            sSQL = sSQL & ",J0191"
                            sSQL = sSQL & ",J0192"
                            sSQL = sSQL & ",J0193"

                            sSQL = sSQL & ",SEL"
                            sSQL = sSQL & ",CDATE"

                            ' Values follow in exactly the order of the column list above, one
                            ' literal per column.
                            sSQL = sSQL & ") Values  ("

                            ' The NENDO text and the null TUKI mirror the first two assignments of
                            ' the UPDATE.
                            sSQL = sSQL & " '" & 年度 & "'"
                            sSQL = sSQL & ", null"
                            ' Prefecture and insurer go through the same Val padding as in the
                            ' UPDATE, so an inserted row and a later update carry identical TCD
                            ' and HCD literals.
                            sSQL = sSQL & ("," & Val(都道府県番号).ToString("00"))
                            sSQL = sSQL & ("," & Val(JISYFDW2(2, i)).ToString("000"))
                            sSQL = sSQL & ("," & "00")
                            ' The key is escaped the same way as in the UPDATE, so the UPDATE on
                            ' the next run finds this row.
                            sSQL = sSQL & ("," & "'" & key.Replace("'", "''") & "'")

                            ' J0001 is divided by the same 100000000 as in the UPDATE. Both
                            ' statements must scale it identically, or a stored value would differ
                            ' depending on which path wrote it.
                            sSQL = sSQL & "," & Val(データ(0)) / 100000000
                            sSQL = sSQL & "," & Val(データ(1))
                            sSQL = sSQL & "," & Val(データ(2))
                            sSQL = sSQL & "," & Val(データ(3))
                            sSQL = sSQL & "," & Val(データ(4))
                            sSQL = sSQL & "," & Val(データ(5))
                            sSQL = sSQL & "," & Val(データ(6))
                            sSQL = sSQL & "," & Val(データ(7))
                            sSQL = sSQL & "," & Val(データ(8))

                            sSQL = sSQL & "," & Val(データ(9))
                            sSQL = sSQL & "," & Val(データ(10))
                            sSQL = sSQL & "," & Val(データ(11))
                            sSQL = sSQL & "," & Val(データ(12))
                            sSQL = sSQL & "," & Val(データ(13))
                            sSQL = sSQL & "," & Val(データ(14))
                            sSQL = sSQL & "," & Val(データ(15))
                            sSQL = sSQL & "," & Val(データ(16))

                            sSQL = sSQL & "," & Val(データ(17))
                            sSQL = sSQL & "," & Val(データ(18))
                            sSQL = sSQL & "," & Val(データ(19))
                            sSQL = sSQL & "," & Val(データ(20))
                            sSQL = sSQL & "," & Val(データ(21))
                            sSQL = sSQL & "," & Val(データ(22))
                            sSQL = sSQL & "," & Val(データ(23))
                            sSQL = sSQL & "," & Val(データ(24))

                            sSQL = sSQL & "," & Val(データ(25))
                            sSQL = sSQL & "," & Val(データ(26))
                            sSQL = sSQL & "," & Val(データ(27))
                            sSQL = sSQL & "," & Val(データ(28))
                            sSQL = sSQL & "," & Val(データ(29))
                            sSQL = sSQL & "," & Val(データ(30))
                            sSQL = sSQL & "," & Val(データ(31))
                            sSQL = sSQL & "," & Val(データ(32))

                            sSQL = sSQL & "," & Val(データ(33))
                            sSQL = sSQL & "," & Val(データ(34))
                            sSQL = sSQL & "," & Val(データ(35))
                            sSQL = sSQL & "," & Val(データ(36))
                            sSQL = sSQL & "," & Val(データ(37))
                            sSQL = sSQL & "," & Val(データ(38))
                            sSQL = sSQL & "," & Val(データ(39))
                            sSQL = sSQL & "," & Val(データ(40))

                            sSQL = sSQL & "," & Val(データ(41))
                            sSQL = sSQL & "," & Val(データ(42))

                            ' The type 02 values follow in the same order as J0071 to J0122 in the
                            ' column list.
                            sSQL = sSQL & "," & Val(データ1(0))
                            sSQL = sSQL & "," & Val(データ1(1))
                            sSQL = sSQL & "," & Val(データ1(2))
                            sSQL = sSQL & "," & Val(データ1(3))
                            sSQL = sSQL & "," & Val(データ1(4))
                            sSQL = sSQL & "," & Val(データ1(5))
                            sSQL = sSQL & "," & Val(データ1(6))

                            sSQL = sSQL & "," & Val(データ1(7))
                            sSQL = sSQL & "," & Val(データ1(8))
                            sSQL = sSQL & "," & Val(データ1(9))
                            sSQL = sSQL & "," & Val(データ1(10))
                            sSQL = sSQL & "," & Val(データ1(11))
                            sSQL = sSQL & "," & Val(データ1(12))
                            sSQL = sSQL & "," & Val(データ1(13))

                            sSQL = sSQL & "," & Val(データ1(14))
                            sSQL = sSQL & "," & Val(データ1(15))
                            sSQL = sSQL & "," & Val(データ1(16))
                            sSQL = sSQL & "," & Val(データ1(17))
                            sSQL = sSQL & "," & Val(データ1(18))
                            sSQL = sSQL & "," & Val(データ1(19))
                            sSQL = sSQL & "," & Val(データ1(20))

                            sSQL = sSQL & "," & Val(データ1(21))
                            sSQL = sSQL & "," & Val(データ1(22))
                            sSQL = sSQL & "," & Val(データ1(23))
                            sSQL = sSQL & "," & Val(データ1(24))
                            sSQL = sSQL & "," & Val(データ1(25))
                            sSQL = sSQL & "," & Val(データ1(26))
                            sSQL = sSQL & "," & Val(データ1(27))

                            sSQL = sSQL & "," & Val(データ1(28))
                            sSQL = sSQL & "," & Val(データ1(29))
                            sSQL = sSQL & "," & Val(データ1(30))
                            sSQL = sSQL & "," & Val(データ1(31))
                            sSQL = sSQL & "," & Val(データ1(32))
                            sSQL = sSQL & "," & Val(データ1(33))
                            sSQL = sSQL & "," & Val(データ1(34))

                            sSQL = sSQL & "," & Val(データ1(35))
                            sSQL = sSQL & "," & Val(データ1(36))

                            ' The type 03 values follow in the order of J0131 to J0193.
                            sSQL = sSQL & "," & Val(データ2(0))
                            sSQL = sSQL & "," & Val(データ2(1))
                            sSQL = sSQL & "," & Val(データ2(2))
                            sSQL = sSQL & "," & Val(データ2(3))
                            sSQL = sSQL & "," & Val(データ2(4))
                            sSQL = sSQL & "," & Val(データ2(5))
                            sSQL = sSQL & "," & Val(データ2(6))
                            sSQL = sSQL & "," & Val(データ2(7))

                            sSQL = sSQL & "," & Val(データ2(8))
                            sSQL = sSQL & "," & Val(データ2(9))
                            sSQL = sSQL & "," & Val(データ2(10))
                            sSQL = sSQL & "," & Val(データ2(11))
                            sSQL = sSQL & "," & Val(データ2(12))
                            sSQL = sSQL & "," & Val(データ2(13))
                            sSQL = sSQL & "," & Val(データ2(14))
                            sSQL = sSQL & "," & Val(データ2(15))

                            sSQL = sSQL & "," & Val(データ2(16))
                            sSQL = sSQL & "," & Val(データ2(17))

                            sSQL = sSQL & "," & Val(データ2(18))
                            sSQL = sSQL & "," & Val(データ2(19))
                            sSQL = sSQL & "," & Val(データ2(20))
                            sSQL = sSQL & "," & Val(データ2(21))
                            sSQL = sSQL & "," & Val(データ2(22))
                            sSQL = sSQL & "," & Val(データ2(23))
                            sSQL = sSQL & "," & Val(データ2(24))
                            sSQL = sSQL & "," & Val(データ2(25))

                            sSQL = sSQL & "," & Val(データ2(26))
                            sSQL = sSQL & "," & Val(データ2(27))
                            sSQL = sSQL & "," & Val(データ2(28))
                            sSQL = sSQL & "," & Val(データ2(29))
                            sSQL = sSQL & "," & Val(データ2(30))
                            sSQL = sSQL & "," & Val(データ2(31))
                            sSQL = sSQL & "," & Val(データ2(32))
                            sSQL = sSQL & "," & Val(データ2(33))

                            sSQL = sSQL & "," & Val(データ2(34))
                            sSQL = sSQL & "," & Val(データ2(35))
                            sSQL = sSQL & "," & Val(データ2(36))
                            sSQL = sSQL & "," & Val(データ2(37))
                            ' J0193 is scaled the same way as its UPDATE counterpart, and this is
                            ' the last data value before SEL and CDATE.
                            sSQL = sSQL & "," & Val(データ2(38)) / 100000000

                            ' SEL 0 and today's date text close the list, matching the last two
                            ' columns.
                            sSQL = sSQL & "," & "0"
                            sSQL = sSQL & ", '" & CStr(Today) & "'"

                            sSQL = sSQL & ")"

                            ' After the insert the loop moves on to the next column, and the count
                            ' returned here does not affect the method's result.
                            iRecCnt = dbj.ExecuteSql5(sSQL)
                        End If

                    End If
                End If
            Next

        Catch ex As Exception
            ' The exception is rethrown with "DJIY07034 " prefixed to its message and the original
            ' kept as InnerException, so callers can see which routine failed and still reach the
            ' original stack trace.
            Throw New Exception("DJIY07034 " & ex.Message, ex)
        End Try

        ' This line is reached once the loop finishes, whether or not any column matched. True
        ' means the array was walked without an exception, not that any row was written.
        DJIY07034 = True
    End Function

End Class
