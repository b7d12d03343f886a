' Copies yearly figures for form Y07016 from the in-memory work table JISYFDW2 into the database
' table JISY083, writing one record for each qualifying work row. The method walks the table's
' rows until the first row with a blank year column. It keeps only Y07016 rows of record type 01
' whose year falls in the caller's range. When ワーク有 accepts a row's insurer code, it fetches the
' matching REC 02, 03 and 04 rows through ワーク参照1. It then builds a key from the year, the
' prefecture number and the insurer code, tries an UPDATE on that key, and falls back to an INSERT
' with the same values when nothing was updated. JISYFDW2 must be filled before the call, and dbj
' runs both statements.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Upserts one JISY083 record for each qualifying type-01 row of JISYFDW2. The two year bounds
    ''' are compared as text against the row year, and the prefecture number goes into both TCD and
    ''' the key. Returns False only when the work array is Nothing. Returns True after the loop,
    ''' even if no row qualified. Any failure is rethrown rather than returned as False.
    ''' </summary>
    Public Function DJIY07016(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The Try covers the whole loop, so an error on any row stops the run at that row and
        ' reaches the caller as an exception.
        Try
            'ワークが無ければ終了
            If JISYFDW2 Is Nothing Then
                ' No work array means there is nothing to copy, so the method returns before
                ' touching the database.
                DJIY07016 = False
                Exit Function
            End If

            ' One string is rebuilt for each statement. Each UPDATE and INSERT resets it to empty
            ' before appending.
            Dim sql As String = ""

            'query loop
            For lc As Integer = 0 To JISYFDW2.GetLength(1) - 1
                '終了If
                If JISYFDW2(0, lc) Is Nothing OrElse JISYFDW2(0, lc) = "" Then Exit For

                '1行目
                Dim GDATA(79) As String
                ' GDATA(i) takes work column i+8, so the values start at column 8. The trailing
                ' tags give the J column each element ends up in: GDATA(0) goes to J0001, GDATA(1)
                ' to J0011, and so on through GDATA(47) to J0062.
                GDATA(0) = JISYFDW2(8, lc) '0001
                GDATA(1) = JISYFDW2(9, lc) '0011
                GDATA(2) = JISYFDW2(10, lc) '0012
                GDATA(3) = JISYFDW2(11, lc) '0013
                GDATA(4) = JISYFDW2(12, lc) '0014
                GDATA(5) = JISYFDW2(13, lc) '0015
                GDATA(6) = JISYFDW2(14, lc) '0016
                GDATA(7) = JISYFDW2(15, lc) '0017
                GDATA(8) = JISYFDW2(16, lc) '0018
                GDATA(9) = JISYFDW2(17, lc) '0019
                GDATA(10) = JISYFDW2(18, lc) '0021
                GDATA(11) = JISYFDW2(19, lc) '0022
                GDATA(12) = JISYFDW2(20, lc) '0023
                GDATA(13) = JISYFDW2(21, lc) '0024
                GDATA(14) = JISYFDW2(22, lc) '0025
                GDATA(15) = JISYFDW2(23, lc) '0026
                GDATA(16) = JISYFDW2(24, lc) '0027
                GDATA(17) = JISYFDW2(25, lc) '0028
                GDATA(18) = JISYFDW2(26, lc) '0029
                GDATA(19) = JISYFDW2(27, lc) '0031
                GDATA(20) = JISYFDW2(28, lc) '0032
                GDATA(21) = JISYFDW2(29, lc) '0033
                GDATA(22) = JISYFDW2(30, lc) '0034
                GDATA(23) = JISYFDW2(31, lc) '0035
                GDATA(24) = JISYFDW2(32, lc) '0036
                GDATA(25) = JISYFDW2(33, lc) '0037
                GDATA(26) = JISYFDW2(34, lc) '0038
                GDATA(27) = JISYFDW2(35, lc) '0039
                GDATA(28) = JISYFDW2(36, lc) '0041
                GDATA(29) = JISYFDW2(37, lc) '0042
                GDATA(30) = JISYFDW2(38, lc) '0043
                GDATA(31) = JISYFDW2(39, lc) '0044
                GDATA(32) = JISYFDW2(40, lc) '0045
                GDATA(33) = JISYFDW2(41, lc) '0046
                GDATA(34) = JISYFDW2(42, lc) '0047
                GDATA(35) = JISYFDW2(43, lc) '0048
                GDATA(36) = JISYFDW2(44, lc) '0049
                GDATA(37) = JISYFDW2(45, lc) '0051
                GDATA(38) = JISYFDW2(46, lc) '0052
                GDATA(39) = JISYFDW2(47, lc) '0053
                GDATA(40) = JISYFDW2(48, lc) '0054
                GDATA(41) = JISYFDW2(49, lc) '0055
                GDATA(42) = JISYFDW2(50, lc) '0056
                GDATA(43) = JISYFDW2(51, lc) '0057
                GDATA(44) = JISYFDW2(52, lc) '0058
                GDATA(45) = JISYFDW2(53, lc) '0059
                GDATA(46) = JISYFDW2(54, lc) '0061
                GDATA(47) = JISYFDW2(55, lc) '0062
                GDATA(48) = JISYFDW2(56, lc)
                GDATA(49) = JISYFDW2(57, lc)
                GDATA(50) = JISYFDW2(58, lc)
                GDATA(51) = JISYFDW2(59, lc)
                GDATA(52) = JISYFDW2(60, lc)
                GDATA(53) = JISYFDW2(61, lc)
                GDATA(54) = JISYFDW2(62, lc)
                GDATA(55) = JISYFDW2(63, lc)
                GDATA(56) = JISYFDW2(64, lc)
                GDATA(57) = JISYFDW2(65, lc)
                GDATA(58) = JISYFDW2(66, lc)
                GDATA(59) = JISYFDW2(67, lc)
                GDATA(60) = JISYFDW2(68, lc)
                GDATA(61) = JISYFDW2(69, lc)
                GDATA(62) = JISYFDW2(70, lc)
                GDATA(63) = JISYFDW2(71, lc)
                GDATA(64) = JISYFDW2(72, lc)
                GDATA(65) = JISYFDW2(73, lc)
                GDATA(66) = JISYFDW2(74, lc)
                GDATA(67) = JISYFDW2(75, lc)
                GDATA(68) = JISYFDW2(76, lc)
                GDATA(69) = JISYFDW2(77, lc)
                GDATA(70) = JISYFDW2(78, lc)
                GDATA(71) = JISYFDW2(79, lc)
                GDATA(72) = JISYFDW2(80, lc)
                GDATA(73) = JISYFDW2(81, lc)
                GDATA(74) = JISYFDW2(82, lc)
                GDATA(75) = JISYFDW2(83, lc)
                GDATA(76) = JISYFDW2(84, lc)
                GDATA(77) = JISYFDW2(85, lc)
                GDATA(78) = JISYFDW2(86, lc)
                GDATA(79) = JISYFDW2(87, lc)

                ' Column 0 holds a two-digit year offset from 2000. For example, "25" becomes
                ' 2025, formatted "0000", giving "20250101". A non-numeric value makes Val return
                ' 0 and yields "20000101".
                Dim Y As String = (Val(JISYFDW2(0, lc)) + 2000).ToString("0000") & "0101"
                ' YY is declared String, so under Option Strict Off the parsed date is turned back
                ' into text using the current culture's short date. Because the time is midnight,
                ' no time part is added. Under a Japanese culture, "20250101" gives "2025/01/01",
                ' and that text is what gets compared and written.
                Dim YY As String = Date.Parse(Y.Substring(0, 4) & "/" & Y.Substring(4, 2) & "/" & Y.Substring(6, 2))


                ' All three tests must hold for the row to be written. Type "01" rows carry the
                ' main figures, and their REC 02 to 04 companions are fetched below. Since YY and
                ' both bounds are strings, the range test is a character comparison. The bounds
                ' must therefore use the same text form as YY: "2025/01/01" >= "2024/01/01" holds,
                ' but a bound written "2024" would compare by its characters alone. And evaluates
                ' every operand.
                If JISYFDW2(7, lc) = "Y07016" And JISYFDW2(3, lc) = "01" And YY >= g開始年度 And YY <= g終了年度 Then
                    '護共済NO
                    Dim NO1 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' NO2 is fixed, so the key always ends in "00" after Integer.Parse and
                    ' formatting. NO1 goes into the key exactly as the caller passed it, with no
                    ' padding, so "13" and "013" produce different keys and thus different
                    ' records.
                    Dim NO2 As String = "00"
                    ' Example: year 2025, "13" and "005" give "20250000001300500". Rows already in
                    ' JISY083 must have been keyed with the same text, or the UPDATE finds nothing
                    ' and a second row is inserted. The insurer code goes into the key as three
                    ' digits, so "5" and "005" give the same key.
                    Dim CHKKEY As String = Date.Parse(YY).ToString("yyyy") & "000000" & NO1 & Val(JISYFDW2(2, lc)).ToString("000") & Integer.Parse(NO2).ToString("00")

                    ' These hold the values of the companion rows. The code reads sData7 elements
                    ' 0 to 36 (37 values) and sData8 elements 0 to 40 (41 values). From sData9 it
                    ' reads only element 0, which must have at least ten characters. A shorter
                    ' array or string raises an exception that ends the whole run through the
                    ' Catch below.
                    Dim sData7() As String '厚生男
                    Dim sData8() As String '厚生女
                    Dim sData9() As String '厚生合計

                    ' The row is written only when ワーク有 returns True for this insurer code checked
                    ' against 保険者マスタ with SEL=1. Otherwise the row is skipped with no database
                    ' access.
                    If ワーク有(JISYFDW2(2, lc), "保険者マスタ", "HCD", "SEL=1") Then
                        'ワーク参照
                        sData7 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016 AND REC=02 AND NENDO=" & JISYFDW2(0, lc) & " AND TCD=" & JISYFDW2(1, lc) & " AND HCD=" & JISYFDW2(2, lc), lc + 1)
                        ' This uses the same filter as the REC 02 lookup but selects REC 03. The
                        ' year, TCD and HCD values come from the current row and are placed into
                        ' the filter unquoted, with lc+1 passed as the last argument.
                        sData8 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016 AND REC=03 AND NENDO=" & JISYFDW2(0, lc) & " AND TCD=" & JISYFDW2(1, lc) & " AND HCD=" & JISYFDW2(2, lc), lc + 1)
                        ' This selects REC 04. Only its first element is used below, and it is
                        ' split into ten one-character flags.
                        sData9 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07016 AND REC=04 AND NENDO=" & JISYFDW2(0, lc) & " AND TCD=" & JISYFDW2(1, lc) & " AND HCD=" & JISYFDW2(2, lc), lc + 1)

                        'UPDATE
                        sql = ""
                        ' The UPDATE runs first and sets every column, key fields included.
                        ' Running the method again for the same year and insurer overwrites the
                        ' earlier record instead of adding another.
                        sql &= "UPDATE JISY083"
                        sql &= "   SET "

                        ' NENDO receives the quoted culture-formatted YY text, and TUKI is always
                        ' cleared to null.
                        sql &= "NENDO = '" & YY & "'"
                        sql &= ",TUKI = null"

                        ' Val turns the prefecture text into a number, so "13" is written as 13.
                        ' HCD is formatted "000" but appended unquoted, so the database receives a
                        ' numeric literal such as 005, which is 5. DIV is written as 00, which is
                        ' 0.
                        sql &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        sql &= ",HCD = " & Val(JISYFDW2(2, lc)).ToString("000")
                        sql &= ",DIV = 00"

                        ' Single quotes are doubled so the key cannot end the SQL string early.
                        ' The key is built only from digits and formatted numbers.
                        sql &= ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        ' J0001 is scaled down by 10^8 before it is stored. For example,
                        ' "250000000" is written as 2.5. J0193 gets the same scaling further down.
                        sql &= ",J0001 = " & Val(GDATA(0)) / 10 ^ 8
                        ' Every other figure goes through Val, which keeps the leading numeric
                        ' part and yields 0 for text that does not start with a number. For
                        ' example, "12abc" gives 12 and "" gives 0, so bad cells become zeros
                        ' rather than errors.
                        sql &= ",J0011 = " & Val(GDATA(1))
                        sql &= ",J0012 = " & Val(GDATA(2))
                        sql &= ",J0013 = " & Val(GDATA(3))
                        sql &= ",J0014 = " & Val(GDATA(4))
                        sql &= ",J0015 = " & Val(GDATA(5))
                        sql &= ",J0016 = " & Val(GDATA(6))
                        sql &= ",J0017 = " & Val(GDATA(7))
                        sql &= ",J0018 = " & Val(GDATA(8))
                        sql &= ",J0019 = " & Val(GDATA(9))
                        sql &= ",J0021 = " & Val(GDATA(10))
                        sql &= ",J0022 = " & Val(GDATA(11))
                        sql &= ",J0023 = " & Val(GDATA(12))
                        sql &= ",J0024 = " & Val(GDATA(13))
                        sql &= ",J0025 = " & Val(GDATA(14))
                        sql &= ",J0026 = " & Val(GDATA(15))
                        sql &= ",J0027 = " & Val(GDATA(16))
                        sql &= ",J0028 = " & Val(GDATA(17))
                        sql &= ",J0029 = " & Val(GDATA(18))
                        sql &= ",J0031 = " & Val(GDATA(19))
                        sql &= ",J0032 = " & Val(GDATA(20))
                        sql &= ",J0033 = " & Val(GDATA(21))
                        sql &= ",J0034 = " & Val(GDATA(22))
                        sql &= ",J0035 = " & Val(GDATA(23))
                        sql &= ",J0036 = " & Val(GDATA(24))
                        sql &= ",J0037 = " & Val(GDATA(25))
                        sql &= ",J0038 = " & Val(GDATA(26))
                        sql &= ",J0039 = " & Val(GDATA(27))
                        sql &= ",J0041 = " & Val(GDATA(28))
                        sql &= ",J0042 = " & Val(GDATA(29))
                        sql &= ",J0043 = " & Val(GDATA(30))
                        sql &= ",J0044 = " & Val(GDATA(31))
                        sql &= ",J0045 = " & Val(GDATA(32))
                        sql &= ",J0046 = " & Val(GDATA(33))
                        sql &= ",J0047 = " & Val(GDATA(34))
                        sql &= ",J0048 = " & Val(GDATA(35))
                        sql &= ",J0049 = " & Val(GDATA(36))
                        sql &= ",J0051 = " & Val(GDATA(37))
                        sql &= ",J0052 = " & Val(GDATA(38))
                        sql &= ",J0053 = " & Val(GDATA(39))
                        sql &= ",J0054 = " & Val(GDATA(40))
                        sql &= ",J0055 = " & Val(GDATA(41))
                        sql &= ",J0056 = " & Val(GDATA(42))
                        sql &= ",J0057 = " & Val(GDATA(43))
                        sql &= ",J0058 = " & Val(GDATA(44))
                        sql &= ",J0059 = " & Val(GDATA(45))
                        sql &= ",J0061 = " & Val(GDATA(46))
                        sql &= ",J0062 = " & Val(GDATA(47))
                        ' The REC 02 values fill J0071 to J0122 in order, but the column names
                        ' skip numbers such as J0074 and J0077. The element-to-column pairing
                        ' exists only through the order of these lines, and the INSERT below must
                        ' keep exactly the same order.
                        sql &= ",J0071 = " & Val(sData7(0))
                        sql &= ",J0072 = " & Val(sData7(1))
                        sql &= ",J0073 = " & Val(sData7(2))
                        sql &= ",J0075 = " & Val(sData7(3))
                        sql &= ",J0076 = " & Val(sData7(4))
                        sql &= ",J0078 = " & Val(sData7(5))
                        sql &= ",J0079 = " & Val(sData7(6))
                        sql &= ",J0081 = " & Val(sData7(7))
                        sql &= ",J0082 = " & Val(sData7(8))
                        sql &= ",J0083 = " & Val(sData7(9))
                        sql &= ",J0085 = " & Val(sData7(10))
                        sql &= ",J0086 = " & Val(sData7(11))
                        sql &= ",J0088 = " & Val(sData7(12))
                        sql &= ",J0089 = " & Val(sData7(13))
                        sql &= ",J0091 = " & Val(sData7(14))
                        sql &= ",J0092 = " & Val(sData7(15))
                        sql &= ",J0093 = " & Val(sData7(16))
                        sql &= ",J0095 = " & Val(sData7(17))
                        sql &= ",J0096 = " & Val(sData7(18))
                        sql &= ",J0098 = " & Val(sData7(19))
                        sql &= ",J0099 = " & Val(sData7(20))
                        sql &= ",J0101 = " & Val(sData7(21))
                        sql &= ",J0102 = " & Val(sData7(22))
                        sql &= ",J0103 = " & Val(sData7(23))
                        sql &= ",J0105 = " & Val(sData7(24))
                        sql &= ",J0106 = " & Val(sData7(25))
                        sql &= ",J0108 = " & Val(sData7(26))
                        sql &= ",J0109 = " & Val(sData7(27))
                        sql &= ",J0111 = " & Val(sData7(28))
                        sql &= ",J0112 = " & Val(sData7(29))
                        sql &= ",J0113 = " & Val(sData7(30))
                        sql &= ",J0115 = " & Val(sData7(31))
                        sql &= ",J0116 = " & Val(sData7(32))
                        sql &= ",J0118 = " & Val(sData7(33))
                        sql &= ",J0119 = " & Val(sData7(34))
                        sql &= ",J0121 = " & Val(sData7(35))
                        sql &= ",J0122 = " & Val(sData7(36))
                        ' The REC 03 values fill J0131 to J0193 in order. This run also skips
                        ' names, for example J0140, J0150 and J0153 to J0160, so position alone
                        ' decides which element lands in which column.
                        sql &= ",J0131 = " & Val(sData8(0))
                        sql &= ",J0132 = " & Val(sData8(1))
                        sql &= ",J0133 = " & Val(sData8(2))
                        sql &= ",J0134 = " & Val(sData8(3))
                        sql &= ",J0135 = " & Val(sData8(4))
                        sql &= ",J0136 = " & Val(sData8(5))
                        sql &= ",J0137 = " & Val(sData8(6))
                        sql &= ",J0138 = " & Val(sData8(7))
                        sql &= ",J0139 = " & Val(sData8(8))
                        sql &= ",J0141 = " & Val(sData8(9))
                        sql &= ",J0142 = " & Val(sData8(10))
                        sql &= ",J0143 = " & Val(sData8(11))
                        sql &= ",J0144 = " & Val(sData8(12))
                        sql &= ",J0145 = " & Val(sData8(13))
                        sql &= ",J0146 = " & Val(sData8(14))
                        sql &= ",J0147 = " & Val(sData8(15))
                        sql &= ",J0148 = " & Val(sData8(16))
                        sql &= ",J0149 = " & Val(sData8(17))
                        sql &= ",J0151 = " & Val(sData8(18))
                        sql &= ",J0152 = " & Val(sData8(19))
                        sql &= ",J0161 = " & Val(sData8(20))
                        sql &= ",J0162 = " & Val(sData8(21))
                        sql &= ",J0163 = " & Val(sData8(22))
                        sql &= ",J0165 = " & Val(sData8(23))
                        sql &= ",J0166 = " & Val(sData8(24))
                        sql &= ",J0167 = " & Val(sData8(25))
                        sql &= ",J0168 = " & Val(sData8(26))
                        sql &= ",J0169 = " & Val(sData8(27))
                        sql &= ",J0171 = " & Val(sData8(28))
                        sql &= ",J0172 = " & Val(sData8(29))
                        sql &= ",J0173 = " & Val(sData8(30))
                        sql &= ",J0175 = " & Val(sData8(31))
                        sql &= ",J0176 = " & Val(sData8(32))
                        sql &= ",J0177 = " & Val(sData8(33))
                        sql &= ",J0178 = " & Val(sData8(34))
                        sql &= ",J0179 = " & Val(sData8(35))
                        sql &= ",J0181 = " & Val(sData8(36))
                        sql &= ",J0182 = " & Val(sData8(37))
                        sql &= ",J0191 = " & Val(sData8(38))
                        sql &= ",J0192 = " & Val(sData8(39))
                        ' The last REC 03 value uses the same 10^8 scaling as J0001. For example,
                        ' "100000000" is stored as 1.
                        sql &= ",J0193 = " & Val(sData8(40)) / 10 ^ 8
                        ' Each of the first ten characters of the REC 04 value becomes one flag
                        ' column. For example, "1010000000" sets flags 01 and 03 to 1 and the rest
                        ' to 0. Any non-digit character yields 0.
                        sql &= ",入力フラグ01 = " & Val(sData9(0).Substring(0, 1))
                        sql &= ",入力フラグ02 = " & Val(sData9(0).Substring(1, 1))
                        sql &= ",入力フラグ03 = " & Val(sData9(0).Substring(2, 1))
                        sql &= ",入力フラグ04 = " & Val(sData9(0).Substring(3, 1))
                        sql &= ",入力フラグ05 = " & Val(sData9(0).Substring(4, 1))
                        sql &= ",入力フラグ06 = " & Val(sData9(0).Substring(5, 1))
                        sql &= ",入力フラグ07 = " & Val(sData9(0).Substring(6, 1))
                        sql &= ",入力フラグ08 = " & Val(sData9(0).Substring(7, 1))
                        sql &= ",入力フラグ09 = " & Val(sData9(0).Substring(8, 1))
                        sql &= ",入力フラグ10 = " & Val(sData9(0).Substring(9, 1))

                        ' Every written record has SEL set to 0. CDATE receives today's date as
                        ' quoted text in the current culture's format.
                        sql &= ",SEL = 0"
                        sql &= ",CDATE = '" & Date.Today & "'"

                        '条件
                        sql &= " WHERE "
                        ' The match uses CHKKEY alone, so every existing row with this key is
                        ' overwritten with the same values.
                        sql &= "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        ' The return value is treated as the number of rows changed. Zero or a
                        ' negative result means no record with this key exists yet.
                        Dim n As Integer = dbj.ExecuteSql5(sql)

                        '更新件数=0 then insert
                        If n <= 0 Then
                            ' The INSERT writes the same values as the UPDATE. Its column list and
                            ' its value list each have 144 entries that pair up by position: 6 key
                            ' fields, 48 GDATA figures, 37 REC 02 values, 41 REC 03 values, 10
                            ' flags, SEL and CDATE. Adding or removing a column means editing both
                            ' lists at the same place.
                            sql = ""
                            'insert
                            sql &= "Insert Into JISY083"
                            sql &= "  ("
                            sql &= "NENDO"
                            sql &= ",TUKI"
                            sql &= ",TCD"
                            sql &= ",HCD"
                            sql &= ",DIV"
                            sql &= ",CHKKEY"
                            sql &= ",J0001"
                            sql &= ",J0011"
                            sql &= ",J0012"
                            sql &= ",J0013"
                            sql &= ",J0014"
                            sql &= ",J0015"
                            sql &= ",J0016"
                            sql &= ",J0017"
                            sql &= ",J0018"
                            sql &= ",J0019"
                            sql &= ",J0021"
                            sql &= ",J0022"
                            sql &= ",J0023"
                            sql &= ",J0024"
                            sql &= ",J0025"
                            sql &= ",J0026"
                            sql &= ",J0027"
                            sql &= ",J0028"
                            sql &= ",J0029"
                            sql &= ",J0031"
                            sql &= ",J0032"
                            sql &= ",J0033"
                            sql &= ",J0034"
                            sql &= ",J0035"
                            sql &= ",J0036"
                            sql &= ",J0037"
                            sql &= ",J0038"
                            sql &= ",J0039"
                            sql &= ",J0041"
                            sql &= ",J0042"
                            sql &= ",J0043"
                            sql &= ",J0044"
                            sql &= ",J0045"
                            sql &= ",J0046"
                            sql &= ",J0047"
                            sql &= ",J0048"
                            sql &= ",J0049"
                            sql &= ",J0051"
                            sql &= ",J0052"
                            sql &= ",J0053"
                            sql &= ",J0054"
                            sql &= ",J0055"
                            sql &= ",J0056"
                            sql &= ",J0057"
                            sql &= ",J0058"
                            sql &= ",J0059"
                            sql &= ",J0061"
                            sql &= ",J0062"
                            sql &= ",J0071"
                            sql &= ",J0072"
                            sql &= ",J0073"
                            sql &= ",J0075"
                            sql &= ",J0076"
                            sql &= ",J0078"
                            sql &= ",J0079"
                            sql &= ",J0081"
                            sql &= ",J0082"
                            sql &= ",J0083"
                            sql &= ",J0085"
                            sql &= ",J0086"
                            sql &= ",J0088"
                            sql &= ",J0089"
                            sql &= ",J0091"
                            sql &= ",J0092"
                            sql &= ",J0093"
                            sql &= ",J0095"
                            sql &= ",J0096"
                            sql &= ",J0098"
                            sql &= ",J0099"
                            sql &= ",J0101"
                            sql &= ",J0102"
                            sql &= ",J0103"
                            sql &= ",J0105"
                            sql &= ",J0106"
                            sql &= ",J0108"
                            sql &= ",J0109"
                            sql &= ",J0111"
                            sql &= ",J0112"
                            sql &= ",J0113"
                            sql &= ",J0115"
                            sql &= ",J0116"
                            sql &= ",J0118"
                            sql &= ",J0119"
                            sql &= ",J0121"
                            sql &= ",J0122"
                            sql &= ",J0131"
                            sql &= ",J0132"
                            sql &= ",J0133"
                            sql &= ",J0134"
                            sql &= ",J0135"
                            sql &= ",J0136"
                            sql &= ",J0137"
                            sql &= ",J0138"
                            sql &= ",J0139"
                            sql &= ",J0141"
                            sql &= ",J0142"
                            sql &= ",J0143"
                            sql &= ",J0144"
                            sql &= ",J0145"
                            sql &= ",J0146"
                            sql &= ",J0147"
                            sql &= ",J0148"
                            sql &= ",J0149"
                            sql &= ",J0151"
                            sql &= ",J0152"
                            sql &= ",J0161"
                            sql &= ",J0162"
                            sql &= ",J0163"
                            sql &= ",J0165"
                            sql &= ",J0166"
                            sql &= ",J0167"
                            sql &= ",J0168"
                            sql &= ",J0169"
                            sql &= ",J0171"
                            sql &= ",J0172"
                            sql &= ",J0173"
                            sql &= ",J0175"
                            sql &= ",J0176"
                            sql &= ",J0177"
                            sql &= ",J0178"
                            sql &= ",J0179"
                            sql &= ",J0181"
                            sql &= ",J0182"
                            sql &= ",J0191"
                            sql &= ",J0192"
                            sql &= ",J0193"
                            sql &= ",入力フラグ01"
                            sql &= ",入力フラグ02"
                            sql &= ",入力フラグ03"
                            sql &= ",入力フラグ04"
                            sql &= ",入力フラグ05"
                            sql &= ",入力フラグ06"
                            sql &= ",入力フラグ07"
                            sql &= ",入力フラグ08"
                            sql &= ",入力フラグ09"
                            sql &= ",入力フラグ10"

                            sql &= ",SEL"
                            sql &= ",CDATE"
                            '値
                            sql &= ") Values  ("
                            ' The values follow the column list order above, starting with NENDO
                            ' as the quoted YY text and TUKI as null.
                            sql &= " '" & YY & "'"
                            sql &= ", " & "null"
                            ' TCD and HCD are converted the same way as in the UPDATE, so a later
                            ' UPDATE for this key finds the same values.
                            sql &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sql &= "," & Val(JISYFDW2(2, lc)).ToString("000")
                            sql &= "," & "00"

                            ' The key is quoted and escaped the same way as in the UPDATE. The
                            ' UPDATE's WHERE clause can only find this row again if the key text
                            ' is identical.
                            sql &= ",'" & CHKKEY.Replace("'", "''") & "'"

                            ' This is the same J0001 scaling as in the UPDATE, so inserted and
                            ' updated records store the same magnitude.
                            sql &= "," & Val(GDATA(0)) / 10 ^ 8
                            sql &= "," & Val(GDATA(1))
                            sql &= "," & Val(GDATA(2))
                            sql &= "," & Val(GDATA(3))
                            sql &= "," & Val(GDATA(4))
                            sql &= "," & Val(GDATA(5))
                            sql &= "," & Val(GDATA(6))
                            sql &= "," & Val(GDATA(7))
                            sql &= "," & Val(GDATA(8))
                            sql &= "," & Val(GDATA(9))
                            sql &= "," & Val(GDATA(10))
                            sql &= "," & Val(GDATA(11))
                            sql &= "," & Val(GDATA(12))
                            sql &= "," & Val(GDATA(13))
                            sql &= "," & Val(GDATA(14))
                            sql &= "," & Val(GDATA(15))
                            sql &= "," & Val(GDATA(16))
                            sql &= "," & Val(GDATA(17))
                            sql &= "," & Val(GDATA(18))
                            sql &= "," & Val(GDATA(19))
                            sql &= "," & Val(GDATA(20))
                            sql &= "," & Val(GDATA(21))
                            sql &= "," & Val(GDATA(22))
                            sql &= "," & Val(GDATA(23))
                            sql &= "," & Val(GDATA(24))
                            sql &= "," & Val(GDATA(25))
                            sql &= "," & Val(GDATA(26))
                            sql &= "," & Val(GDATA(27))
                            sql &= "," & Val(GDATA(28))
                            sql &= "," & Val(GDATA(29))
                            sql &= "," & Val(GDATA(30))
                            sql &= "," & Val(GDATA(31))
                            sql &= "," & Val(GDATA(32))
                            sql &= "," & Val(GDATA(33))
                            sql &= "," & Val(GDATA(34))
                            sql &= "," & Val(GDATA(35))
                            sql &= "," & Val(GDATA(36))
                            sql &= "," & Val(GDATA(37))
                            sql &= "," & Val(GDATA(38))
                            sql &= "," & Val(GDATA(39))
                            sql &= "," & Val(GDATA(40))
                            sql &= "," & Val(GDATA(41))
                            sql &= "," & Val(GDATA(42))
                            sql &= "," & Val(GDATA(43))
                            sql &= "," & Val(GDATA(44))
                            sql &= "," & Val(GDATA(45))
                            sql &= "," & Val(GDATA(46))
                            sql &= "," & Val(GDATA(47))
                            ' The REC 02 values start here, in the same order as the J0071 to
                            ' J0122 names in the column list.
                            sql &= "," & Val(sData7(0))
                            sql &= "," & Val(sData7(1))
                            sql &= "," & Val(sData7(2))
                            sql &= "," & Val(sData7(3))
                            sql &= "," & Val(sData7(4))
                            sql &= "," & Val(sData7(5))
                            sql &= "," & Val(sData7(6))
                            sql &= "," & Val(sData7(7))
                            sql &= "," & Val(sData7(8))
                            sql &= "," & Val(sData7(9))
                            sql &= "," & Val(sData7(10))
                            sql &= "," & Val(sData7(11))
                            sql &= "," & Val(sData7(12))
                            sql &= "," & Val(sData7(13))
                            sql &= "," & Val(sData7(14))
                            sql &= "," & Val(sData7(15))
                            sql &= "," & Val(sData7(16))
                            sql &= "," & Val(sData7(17))
                            sql &= "," & Val(sData7(18))
                            sql &= "," & Val(sData7(19))
                            sql &= "," & Val(sData7(20))
                            sql &= "," & Val(sData7(21))
                            sql &= "," & Val(sData7(22))
                            sql &= "," & Val(sData7(23))
                            sql &= "," & Val(sData7(24))
                            sql &= "," & Val(sData7(25))
                            sql &= "," & Val(sData7(26))
                            sql &= "," & Val(sData7(27))
                            sql &= "," & Val(sData7(28))
                            sql &= "," & Val(sData7(29))
                            sql &= "," & Val(sData7(30))
                            sql &= "," & Val(sData7(31))
                            sql &= "," & Val(sData7(32))
                            sql &= "," & Val(sData7(33))
                            sql &= "," & Val(sData7(34))
                            sql &= "," & Val(sData7(35))
                            sql &= "," & Val(sData7(36))
                            ' The REC 03 values start here, matching the J0131 to J0193 names in
                            ' the column list. The last one is scaled by 10^8 as in the UPDATE.
                            sql &= "," & Val(sData8(0))
                            sql &= "," & Val(sData8(1))
                            sql &= "," & Val(sData8(2))
                            sql &= "," & Val(sData8(3))
                            sql &= "," & Val(sData8(4))
                            sql &= "," & Val(sData8(5))
                            sql &= "," & Val(sData8(6))
                            sql &= "," & Val(sData8(7))
                            sql &= "," & Val(sData8(8))
                            sql &= "," & Val(sData8(9))
                            sql &= "," & Val(sData8(10))
                            sql &= "," & Val(sData8(11))
                            sql &= "," & Val(sData8(12))
                            sql &= "," & Val(sData8(13))
                            sql &= "," & Val(sData8(14))
                            sql &= "," & Val(sData8(15))
                            sql &= "," & Val(sData8(16))
                            sql &= "," & Val(sData8(17))
                            sql &= "," & Val(sData8(18))
                            sql &= "," & Val(sData8(19))
                            sql &= "," & Val(sData8(20))
                            sql &= "," & Val(sData8(21))
                            sql &= "," & Val(sData8(22))
                            sql &= "," & Val(sData8(23))
                            sql &= "," & Val(sData8(24))
                            sql &= "," & Val(sData8(25))
                            sql &= "," & Val(sData8(26))
                            sql &= "," & Val(sData8(27))
                            sql &= "," & Val(sData8(28))
                            sql &= "," & Val(sData8(29))
                            sql &= "," & Val(sData8(30))
                            sql &= "," & Val(sData8(31))
                            sql &= "," & Val(sData8(32))
                            sql &= "," & Val(sData8(33))
                            sql &= "," & Val(sData8(34))
                            sql &= "," & Val(sData8(35))
                            sql &= "," & Val(sData8(36))
                            sql &= "," & Val(sData8(37))
                            sql &= "," & Val(sData8(38))
                            sql &= "," & Val(sData8(39))
                            sql &= "," & Val(sData8(40)) / 10 ^ 8
                            ' These are the ten flag digits from the REC 04 value, in the same
                            ' order as 入力フラグ01 to 10.
                            sql &= "," & Val(sData9(0).Substring(0, 1))
                            sql &= "," & Val(sData9(0).Substring(1, 1))
                            sql &= "," & Val(sData9(0).Substring(2, 1))
                            sql &= "," & Val(sData9(0).Substring(3, 1))
                            sql &= "," & Val(sData9(0).Substring(4, 1))
                            sql &= "," & Val(sData9(0).Substring(5, 1))
                            sql &= "," & Val(sData9(0).Substring(6, 1))
                            sql &= "," & Val(sData9(0).Substring(7, 1))
                            sql &= "," & Val(sData9(0).Substring(8, 1))
                            sql &= "," & Val(sData9(0).Substring(9, 1))
                            ' SEL starts at 0, and CDATE follows with today's date, matching what
                            ' the UPDATE writes.
                            sql &= "," & "0"

                            sql &= ", '" & Date.Today & "'"


                            sql &= ")"

                            Dim nn As Integer = dbj.ExecuteSql5(sql)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The message is prefixed with the method name and the original error is kept as the
            ' inner exception. The failing row and every later row are not written.
            Throw New Exception("DJIY07016 " & ex.Message, ex)
        End Try
        ' This is reached only when the loop finishes without an exception, whether or not any row
        ' qualified.
        DJIY07016 = True

    End Function



End Class
