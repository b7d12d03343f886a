' Copies qualifying rows from the two-dimensional work array JISYFDW2 into table JISY08B, writing
' one record per matching row. DJIY08032 walks the array's rows until the first blank column-0
' cell. It keeps rows whose column 7 is Y08032, whose column 3 is 01 and whose derived year-start
' date falls between the two bounds. Each record combines columns 8 to 50 of that row with two
' companion arrays fetched by ワーク参照1, filtered on REC=02 and REC=03 and on the same NENDO, TCD and
' HCD. Each record is first updated by CHKKEY and inserted only when the update reports no
' affected row.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as text against a date string built for each row. They must
    ''' therefore use the same fixed-width form that Date-to-String conversion produces in the
    ''' current culture, for example 2025/01/01 under a Japanese culture. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into
    ''' CHKKEY as passed and into TCD through Val. The method returns False when JISYFDW2 is
    ''' Nothing, returns True when the loop finishes, and otherwise throws.
    ''' </summary>
    Public Function DJIY08032(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False until the last statement, so it turns True only after the loop
        ' runs to its end without an exception.
        DJIY08032 = False

        Try
            '帳票オブジェクトの取得
            If JISYFDW2 Is Nothing Then
                ' With no work array there is nothing to read, so nothing is written and the
                ' caller gets False instead of an exception.
                DJIY08032 = False
                Exit Function
            End If

            'ヘッダーの項目をユーザー帳票ワークにセットする
            Dim SQLtxt As String = ""
            ' GetLength(1) is the row count. The first index picks the column: 0 feeds NENDO, 1
            ' feeds TCD, 2 feeds HCD, 3 is compared with 01, 7 with Y08032, and 8 onward hold
            ' data. The second index picks the row.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The scan ends at the first row whose column 0 is Nothing or empty, so rows after
                ' such a gap are never read even if they hold data.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' strDATA(k) receives column k + 8 of the current row, covering columns 8 to 87,
                ' but only strDATA(0) to strDATA(42), that is columns 8 to 50, reach the SQL
                ' below. A new array is made for each row, so values from the previous row cannot
                ' carry over.
                Dim strDATA(79) As String
                strDATA(0) = JISYFDW2(8, i)
                strDATA(1) = JISYFDW2(9, i)
                strDATA(2) = JISYFDW2(10, i)
                strDATA(3) = JISYFDW2(11, i)
                strDATA(4) = JISYFDW2(12, i)
                strDATA(5) = JISYFDW2(13, i)
                strDATA(6) = JISYFDW2(14, i)
                strDATA(7) = JISYFDW2(15, i)
                strDATA(8) = JISYFDW2(16, i)
                strDATA(9) = JISYFDW2(17, i)
                strDATA(10) = JISYFDW2(18, i)
                strDATA(11) = JISYFDW2(19, i)
                strDATA(12) = JISYFDW2(20, i)
                strDATA(13) = JISYFDW2(21, i)
                strDATA(14) = JISYFDW2(22, i)
                strDATA(15) = JISYFDW2(23, i)
                strDATA(16) = JISYFDW2(24, i)
                strDATA(17) = JISYFDW2(25, i)
                strDATA(18) = JISYFDW2(26, i)
                strDATA(19) = JISYFDW2(27, i)
                strDATA(20) = JISYFDW2(28, i)
                strDATA(21) = JISYFDW2(29, i)
                strDATA(22) = JISYFDW2(30, i)
                strDATA(23) = JISYFDW2(31, i)
                strDATA(24) = JISYFDW2(32, i)
                strDATA(25) = JISYFDW2(33, i)
                strDATA(26) = JISYFDW2(34, i)
                strDATA(27) = JISYFDW2(35, i)
                strDATA(28) = JISYFDW2(36, i)
                strDATA(29) = JISYFDW2(37, i)
                strDATA(30) = JISYFDW2(38, i)
                strDATA(31) = JISYFDW2(39, i)
                strDATA(32) = JISYFDW2(40, i)
                strDATA(33) = JISYFDW2(41, i)
                strDATA(34) = JISYFDW2(42, i)
                strDATA(35) = JISYFDW2(43, i)
                strDATA(36) = JISYFDW2(44, i)
                strDATA(37) = JISYFDW2(45, i)
                strDATA(38) = JISYFDW2(46, i)
                strDATA(39) = JISYFDW2(47, i)
                strDATA(40) = JISYFDW2(48, i)
                strDATA(41) = JISYFDW2(49, i)
                strDATA(42) = JISYFDW2(50, i)
                strDATA(43) = JISYFDW2(51, i)
                strDATA(44) = JISYFDW2(52, i)
                strDATA(45) = JISYFDW2(53, i)
                strDATA(46) = JISYFDW2(54, i)
                strDATA(47) = JISYFDW2(55, i)
                strDATA(48) = JISYFDW2(56, i)
                strDATA(49) = JISYFDW2(57, i)
                strDATA(50) = JISYFDW2(58, i)
                strDATA(51) = JISYFDW2(59, i)
                strDATA(52) = JISYFDW2(60, i)
                strDATA(53) = JISYFDW2(61, i)
                strDATA(54) = JISYFDW2(62, i)
                strDATA(55) = JISYFDW2(63, i)
                strDATA(56) = JISYFDW2(64, i)
                strDATA(57) = JISYFDW2(65, i)
                strDATA(58) = JISYFDW2(66, i)
                strDATA(59) = JISYFDW2(67, i)
                strDATA(60) = JISYFDW2(68, i)
                strDATA(61) = JISYFDW2(69, i)
                strDATA(62) = JISYFDW2(70, i)
                strDATA(63) = JISYFDW2(71, i)
                strDATA(64) = JISYFDW2(72, i)
                strDATA(65) = JISYFDW2(73, i)
                strDATA(66) = JISYFDW2(74, i)
                strDATA(67) = JISYFDW2(75, i)
                strDATA(68) = JISYFDW2(76, i)
                strDATA(69) = JISYFDW2(77, i)
                strDATA(70) = JISYFDW2(78, i)
                strDATA(71) = JISYFDW2(79, i)
                strDATA(72) = JISYFDW2(80, i)
                strDATA(73) = JISYFDW2(81, i)
                strDATA(74) = JISYFDW2(82, i)
                strDATA(75) = JISYFDW2(83, i)
                strDATA(76) = JISYFDW2(84, i)
                strDATA(77) = JISYFDW2(85, i)
                strDATA(78) = JISYFDW2(86, i)
                strDATA(79) = JISYFDW2(87, i)

                '年度 作成年月日
                Dim w作成年月 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                ' The text built just above is January 1 of year 2000 plus column 0, in yyyyMMdd
                ' form. For example, column 0 "25" gives 2025, then "20250101", then
                ' Date.Parse("2025/01/01"). Non-numeric text gives Val 0, so such a row is dated
                ' 2000. A column 0 of 8000 or more yields a five-digit year whose substrings do
                ' not form a valid date, so Date.Parse throws and the run stops. Assigning the
                ' Date to a String turns it back into culture-formatted text, and that text is
                ' what gets compared and stored.
                Dim w作成年月日 As String = Date.Parse(w作成年月.Substring(0, 4) + "/" + w作成年月.Substring(4, 2) + "/" + w作成年月.Substring(6, 2))
                ' All four tests use And, so every one is evaluated. The two date tests are string
                ' comparisons governed by Option Compare, so they follow calendar order only when
                ' the bounds and the value share the same fixed-width format. A row that fails any
                ' test is skipped without a trace.
                If JISYFDW2(7, i) = "Y08032" _
                    And JISYFDW2(3, i) = "01" _
                    And w作成年月日 >= g開始年度 _
                    And w作成年月日 <= g終了年度 Then

                    '総括表１
                    Dim ﾄﾄﾞｳﾌｹﾝ As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' 市町村 is the constant "00", so CHKKEY always ends in 00 and the Integer.Parse
                    ' below cannot fail.
                    Dim 市町村 As String = "00"
                    ' CHKKEY is the four-digit year, then "000000", then the prefecture text as
                    ' passed, then HCD padded to three digits, then "00". For example, 2025/01/01
                    ' with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ "13" and column 2 "5" gives 2025 + 000000 + 13 + 005 +
                    ' 00 = "20250000001300500". The prefecture part is not padded, so "7" and "07"
                    ' produce different keys and therefore different JISY08B records.
                    Dim CHKKEY As String = Date.Parse(w作成年月日).ToString("yyyy") & "000000" & ﾄﾄﾞｳﾌｹﾝ & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(市町村).ToString("00")
                    ' The row is written only when ワーク有 returns True for its column 2 value
                    ' checked against 保険者マスタ by HCD with SEL=1. Otherwise the row and its 02/03
                    ' companions are left out.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' The REC=02 companion is fetched using this row's raw column 0, 1 and 2
                        ' values, placed unquoted into the filter text, and i + 1, the index just
                        ' after the current row. Its elements 0 to 36 feed J0071 to J0122.
                        Dim DATA02 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08032 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The same lookup is made for REC=03, whose elements 0 to 38 feed J0131 to
                        ' J0193. Both arrays are indexed directly below, so they must hold at
                        ' least 37 and 39 elements, or the resulting exception ends the run
                        ' through the Catch.
                        Dim DATA03 As String() = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y08032 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        'JISY08Bの更新

                        SQLtxt = ""
                        ' The UPDATE rewrites every column of the record that matches CHKKEY,
                        ' including CHKKEY itself with the same value. Running again for the same
                        ' year, prefecture and HCD therefore overwrites the record instead of
                        ' adding another. Numbers are concatenated unquoted, and Val returns 0 for
                        ' empty or non-numeric text, so blank cells are stored as 0.
                        SQLtxt += "UPDATE JISY08B"
                        SQLtxt += "   SET "
                        ' NENDO receives the culture-formatted date text built above as a quoted
                        ' literal, such as '2025/01/01' under a Japanese culture. TUKI is always
                        ' set to null.
                        SQLtxt += "NENDO = " & "'" & w作成年月日 & "'"
                        SQLtxt += ",TUKI = " & "null"
                        ' TCD comes from the parameter, not from column 1. Val drops leading
                        ' zeros, so "07" is written as 7.
                        SQLtxt += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is padded to three digits but left unquoted, so "5" arrives as the
                        ' numeric literal 005.
                        SQLtxt += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is always the unquoted literal 00.
                        SQLtxt += ",DIV = " & "00"
                        ' Doubling single quotes keeps the key a well-formed SQL string literal,
                        ' and the WHERE clause repeats the same escaping.
                        SQLtxt += ",CHKKEY = " & "'" & CHKKEY.Replace("'", "''") & "'"
                        ' J0001 is stored in units of 100,000,000, so a cell holding 250000000 is
                        ' written as 2.5. J0193 at the end is scaled the same way, and no other
                        ' column is.
                        SQLtxt += ",J0001 = " & Val(strDATA(0)) / 100000000
                        ' J0011 to J0062 take strDATA(1) to strDATA(42) in order. The column
                        ' suffixes skip those ending in 4 or 0 (J0013 is followed by J0015, J0019
                        ' by J0021), so an index cannot be turned into a column name by
                        ' arithmetic. Keep the pairs aligned by position when editing.
                        SQLtxt += ",J0011 = " & Val(strDATA(1))
                        SQLtxt += ",J0012 = " & Val(strDATA(2))
                        SQLtxt += ",J0013 = " & Val(strDATA(3))
                        SQLtxt += ",J0015 = " & Val(strDATA(4))
                        SQLtxt += ",J0016 = " & Val(strDATA(5))
                        SQLtxt += ",J0017 = " & Val(strDATA(6))
                        SQLtxt += ",J0018 = " & Val(strDATA(7))
                        SQLtxt += ",J0019 = " & Val(strDATA(8))
                        SQLtxt += ",J0021 = " & Val(strDATA(9))
                        SQLtxt += ",J0022 = " & Val(strDATA(10))
                        SQLtxt += ",J0023 = " & Val(strDATA(11))
                        SQLtxt += ",J0025 = " & Val(strDATA(12))
                        SQLtxt += ",J0026 = " & Val(strDATA(13))
                        SQLtxt += ",J0027 = " & Val(strDATA(14))
                        SQLtxt += ",J0028 = " & Val(strDATA(15))
                        SQLtxt += ",J0029 = " & Val(strDATA(16))
                        SQLtxt += ",J0031 = " & Val(strDATA(17))
                        SQLtxt += ",J0032 = " & Val(strDATA(18))
                        SQLtxt += ",J0033 = " & Val(strDATA(19))
                        SQLtxt += ",J0035 = " & Val(strDATA(20))
                        SQLtxt += ",J0036 = " & Val(strDATA(21))
                        SQLtxt += ",J0037 = " & Val(strDATA(22))
                        SQLtxt += ",J0038 = " & Val(strDATA(23))
                        SQLtxt += ",J0039 = " & Val(strDATA(24))
                        SQLtxt += ",J0041 = " & Val(strDATA(25))
                        SQLtxt += ",J0042 = " & Val(strDATA(26))
                        SQLtxt += ",J0043 = " & Val(strDATA(27))
                        SQLtxt += ",J0045 = " & Val(strDATA(28))
                        SQLtxt += ",J0046 = " & Val(strDATA(29))
                        SQLtxt += ",J0047 = " & Val(strDATA(30))
                        SQLtxt += ",J0048 = " & Val(strDATA(31))
                        SQLtxt += ",J0049 = " & Val(strDATA(32))
                        SQLtxt += ",J0051 = " & Val(strDATA(33))
                        SQLtxt += ",J0052 = " & Val(strDATA(34))
                        SQLtxt += ",J0053 = " & Val(strDATA(35))
                        SQLtxt += ",J0055 = " & Val(strDATA(36))
                        SQLtxt += ",J0056 = " & Val(strDATA(37))
                        SQLtxt += ",J0057 = " & Val(strDATA(38))
                        SQLtxt += ",J0058 = " & Val(strDATA(39))
                        SQLtxt += ",J0059 = " & Val(strDATA(40))
                        SQLtxt += ",J0061 = " & Val(strDATA(41))
                        SQLtxt += ",J0062 = " & Val(strDATA(42))
                        ' DATA02 fills J0071 to J0122, with suffixes ending in 4, 7 or 0 skipped
                        ' (J0073 is followed by J0075, J0076 by J0078, J0079 by J0081).
                        SQLtxt += ",J0071 = " & Val(DATA02(0))
                        SQLtxt += ",J0072 = " & Val(DATA02(1))
                        SQLtxt += ",J0073 = " & Val(DATA02(2))
                        SQLtxt += ",J0075 = " & Val(DATA02(3))
                        SQLtxt += ",J0076 = " & Val(DATA02(4))
                        SQLtxt += ",J0078 = " & Val(DATA02(5))
                        SQLtxt += ",J0079 = " & Val(DATA02(6))
                        SQLtxt += ",J0081 = " & Val(DATA02(7))
                        SQLtxt += ",J0082 = " & Val(DATA02(8))
                        SQLtxt += ",J0083 = " & Val(DATA02(9))
                        SQLtxt += ",J0085 = " & Val(DATA02(10))
                        SQLtxt += ",J0086 = " & Val(DATA02(11))
                        SQLtxt += ",J0088 = " & Val(DATA02(12))
                        SQLtxt += ",J0089 = " & Val(DATA02(13))
                        SQLtxt += ",J0091 = " & Val(DATA02(14))
                        SQLtxt += ",J0092 = " & Val(DATA02(15))
                        SQLtxt += ",J0093 = " & Val(DATA02(16))
                        SQLtxt += ",J0095 = " & Val(DATA02(17))
                        SQLtxt += ",J0096 = " & Val(DATA02(18))
                        SQLtxt += ",J0098 = " & Val(DATA02(19))
                        SQLtxt += ",J0099 = " & Val(DATA02(20))
                        SQLtxt += ",J0101 = " & Val(DATA02(21))
                        SQLtxt += ",J0102 = " & Val(DATA02(22))
                        SQLtxt += ",J0103 = " & Val(DATA02(23))
                        SQLtxt += ",J0105 = " & Val(DATA02(24))
                        SQLtxt += ",J0106 = " & Val(DATA02(25))
                        SQLtxt += ",J0108 = " & Val(DATA02(26))
                        SQLtxt += ",J0109 = " & Val(DATA02(27))
                        SQLtxt += ",J0111 = " & Val(DATA02(28))
                        SQLtxt += ",J0112 = " & Val(DATA02(29))
                        SQLtxt += ",J0113 = " & Val(DATA02(30))
                        SQLtxt += ",J0115 = " & Val(DATA02(31))
                        SQLtxt += ",J0116 = " & Val(DATA02(32))
                        SQLtxt += ",J0118 = " & Val(DATA02(33))
                        SQLtxt += ",J0119 = " & Val(DATA02(34))
                        SQLtxt += ",J0121 = " & Val(DATA02(35))
                        SQLtxt += ",J0122 = " & Val(DATA02(36))
                        ' DATA03 fills J0131 to J0193. Besides the skipped suffixes ending in 4 or
                        ' 0, J0152 jumps to J0161 and J0182 jumps to J0191.
                        SQLtxt += ",J0131 = " & Val(DATA03(0))
                        SQLtxt += ",J0132 = " & Val(DATA03(1))
                        SQLtxt += ",J0133 = " & Val(DATA03(2))
                        SQLtxt += ",J0135 = " & Val(DATA03(3))
                        SQLtxt += ",J0136 = " & Val(DATA03(4))
                        SQLtxt += ",J0137 = " & Val(DATA03(5))
                        SQLtxt += ",J0138 = " & Val(DATA03(6))
                        SQLtxt += ",J0139 = " & Val(DATA03(7))
                        SQLtxt += ",J0141 = " & Val(DATA03(8))
                        SQLtxt += ",J0142 = " & Val(DATA03(9))
                        SQLtxt += ",J0143 = " & Val(DATA03(10))
                        SQLtxt += ",J0145 = " & Val(DATA03(11))
                        SQLtxt += ",J0146 = " & Val(DATA03(12))
                        SQLtxt += ",J0147 = " & Val(DATA03(13))
                        SQLtxt += ",J0148 = " & Val(DATA03(14))
                        SQLtxt += ",J0149 = " & Val(DATA03(15))
                        SQLtxt += ",J0151 = " & Val(DATA03(16))
                        SQLtxt += ",J0152 = " & Val(DATA03(17))
                        SQLtxt += ",J0161 = " & Val(DATA03(18))
                        SQLtxt += ",J0162 = " & Val(DATA03(19))
                        SQLtxt += ",J0163 = " & Val(DATA03(20))
                        SQLtxt += ",J0165 = " & Val(DATA03(21))
                        SQLtxt += ",J0166 = " & Val(DATA03(22))
                        SQLtxt += ",J0167 = " & Val(DATA03(23))
                        SQLtxt += ",J0168 = " & Val(DATA03(24))
                        SQLtxt += ",J0169 = " & Val(DATA03(25))
                        SQLtxt += ",J0171 = " & Val(DATA03(26))
                        SQLtxt += ",J0172 = " & Val(DATA03(27))
                        SQLtxt += ",J0173 = " & Val(DATA03(28))
                        SQLtxt += ",J0175 = " & Val(DATA03(29))
                        SQLtxt += ",J0176 = " & Val(DATA03(30))
                        SQLtxt += ",J0177 = " & Val(DATA03(31))
                        SQLtxt += ",J0178 = " & Val(DATA03(32))
                        SQLtxt += ",J0179 = " & Val(DATA03(33))
                        SQLtxt += ",J0181 = " & Val(DATA03(34))
                        SQLtxt += ",J0182 = " & Val(DATA03(35))
                        SQLtxt += ",J0191 = " & Val(DATA03(36))
                        SQLtxt += ",J0192 = " & Val(DATA03(37))
                        ' This is the second scaled column, divided by 100,000,000 like J0001.
                        SQLtxt += ",J0193 = " & Val(DATA03(38)) / 100000000
                        ' Every write resets SEL to 0 and stamps CDATE with today's date as
                        ' quoted, culture-formatted text.
                        SQLtxt += ",SEL = " & "0"
                        SQLtxt += ",CDATE = " & "'" & Date.Today & "'"
                        ' The match uses CHKKEY alone, so only the key fields (year, prefecture
                        ' text, HCD) decide which record is replaced.
                        SQLtxt += " WHERE "
                        SQLtxt += "CHKKEY = " & "'" & CHKKEY.Replace("'", "''") & "'"
                        ' A result of 0 or less from ExecuteSql5 means the UPDATE matched nothing,
                        ' so control moves to an INSERT of the same values.
                        If dbj.ExecuteSql5(SQLtxt) <= 0 Then
                            SQLtxt = ""
                            ' The column list and the value list below must keep the same order
                            ' and count. That is 6 key columns, then 43 from strDATA, 37 from
                            ' DATA02, 39 from DATA03, then SEL and CDATE, for 127 in all. A column
                            ' added to the UPDATE needs a matching entry in both lists here.
                            SQLtxt += "Insert Into JISY08B"
                            SQLtxt += "  ("
                            SQLtxt += "NENDO"
                            SQLtxt += ",TUKI"
                            SQLtxt += ",TCD"
                            SQLtxt += ",HCD"
                            SQLtxt += ",DIV"
                            SQLtxt += ",CHKKEY"
                            SQLtxt += ",J0001"
                            SQLtxt += ",J0011"
                            SQLtxt += ",J0012"
                            SQLtxt += ",J0013"
                            SQLtxt += ",J0015"
                            SQLtxt += ",J0016"
                            SQLtxt += ",J0017"
                            SQLtxt += ",J0018"
                            SQLtxt += ",J0019"
                            SQLtxt += ",J0021"
                            SQLtxt += ",J0022"
                            SQLtxt += ",J0023"
                            SQLtxt += ",J0025"
                            SQLtxt += ",J0026"
                            SQLtxt += ",J0027"
                            SQLtxt += ",J0028"
                            SQLtxt += ",J0029"
                            SQLtxt += ",J0031"
                            SQLtxt += ",J0032"
                            SQLtxt += ",J0033"
                            SQLtxt += ",J0035"
                            SQLtxt += ",J0036"
                            SQLtxt += ",J0037"
                            SQLtxt += ",J0038"
                            SQLtxt += ",J0039"
                            SQLtxt += ",J0041"
                            SQLtxt += ",J0042"
                            SQLtxt += ",J0043"
                            SQLtxt += ",J0045"
                            SQLtxt += ",J0046"
                            SQLtxt += ",J0047"
                            SQLtxt += ",J0048"
                            SQLtxt += ",J0049"
                            SQLtxt += ",J0051"
                            SQLtxt += ",J0052"
                            SQLtxt += ",J0053"
                            SQLtxt += ",J0055"
                            SQLtxt += ",J0056"
                            SQLtxt += ",J0057"
                            SQLtxt += ",J0058"
                            SQLtxt += ",J0059"
                            SQLtxt += ",J0061"
                            SQLtxt += ",J0062"
                            SQLtxt += ",J0071"
                            SQLtxt += ",J0072"
                            SQLtxt += ",J0073"
                            SQLtxt += ",J0075"
                            SQLtxt += ",J0076"
                            SQLtxt += ",J0078"
                            SQLtxt += ",J0079"
                            SQLtxt += ",J0081"
                            SQLtxt += ",J0082"
                            SQLtxt += ",J0083"
                            SQLtxt += ",J0085"
                            SQLtxt += ",J0086"
                            SQLtxt += ",J0088"
                            SQLtxt += ",J0089"
                            SQLtxt += ",J0091"
                            SQLtxt += ",J0092"
                            SQLtxt += ",J0093"
                            SQLtxt += ",J0095"
                            SQLtxt += ",J0096"
                            SQLtxt += ",J0098"
                            SQLtxt += ",J0099"
                            SQLtxt += ",J0101"
                            SQLtxt += ",J0102"
                            SQLtxt += ",J0103"
                            SQLtxt += ",J0105"
                            SQLtxt += ",J0106"
                            SQLtxt += ",J0108"
                            SQLtxt += ",J0109"
                            SQLtxt += ",J0111"
                            SQLtxt += ",J0112"
                            SQLtxt += ",J0113"
                            SQLtxt += ",J0115"
                            SQLtxt += ",J0116"
                            SQLtxt += ",J0118"
                            SQLtxt += ",J0119"
                            SQLtxt += ",J0121"
                            SQLtxt += ",J0122"
                            SQLtxt += ",J0131"
                            SQLtxt += ",J0132"
                            SQLtxt += ",J0133"
                            SQLtxt += ",J0135"
                            SQLtxt += ",J0136"
                            SQLtxt += ",J0137"
                            SQLtxt += ",J0138"
                            SQLtxt += ",J0139"
                            SQLtxt += ",J0141"
                            SQLtxt += ",J0142"
                            SQLtxt += ",J0143"
                            SQLtxt += ",J0145"
                            SQLtxt += ",J0146"
                            SQLtxt += ",J0147"
                            SQLtxt += ",J0148"
                            SQLtxt += ",J0149"
                            SQLtxt += ",J0151"
                            SQLtxt += ",J0152"
                            SQLtxt += ",J0161"
                            SQLtxt += ",J0162"
                            SQLtxt += ",J0163"
                            SQLtxt += ",J0165"
                            SQLtxt += ",J0166"
                            SQLtxt += ",J0167"
                            SQLtxt += ",J0168"
                            SQLtxt += ",J0169"
                            SQLtxt += ",J0171"
                            SQLtxt += ",J0172"
                            SQLtxt += ",J0173"
                            SQLtxt += ",J0175"
                            SQLtxt += ",J0176"
                            SQLtxt += ",J0177"
                            SQLtxt += ",J0178"
                            SQLtxt += ",J0179"
                            SQLtxt += ",J0181"
                            SQLtxt += ",J0182"
                            SQLtxt += ",J0191"
                            SQLtxt += ",J0192"
                            SQLtxt += ",J0193"
                            SQLtxt += ",SEL"
                            SQLtxt += ",CDATE"
                            SQLtxt += ") Values  ("
                            ' Each value mirrors the UPDATE's SET expression for the same column,
                            ' including the quoted NENDO, the null TUKI and the unquoted TCD, HCD
                            ' and DIV.
                            SQLtxt += " " & "'" & w作成年月日 & "'"
                            SQLtxt += ", " & "null"
                            SQLtxt += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            SQLtxt += "," & Val(JISYFDW2(2, i)).ToString("000")
                            SQLtxt += "," & "00"
                            SQLtxt += "," & "'" & CHKKEY.Replace("'", "''") & "'"
                            ' The same 100,000,000 scaling as the UPDATE's J0001 applies here.
                            SQLtxt += "," & Val(strDATA(0)) / 100000000
                            SQLtxt += "," & Val(strDATA(1))
                            SQLtxt += "," & Val(strDATA(2))
                            SQLtxt += "," & Val(strDATA(3))
                            SQLtxt += "," & Val(strDATA(4))
                            SQLtxt += "," & Val(strDATA(5))
                            SQLtxt += "," & Val(strDATA(6))
                            SQLtxt += "," & Val(strDATA(7))
                            SQLtxt += "," & Val(strDATA(8))
                            SQLtxt += "," & Val(strDATA(9))
                            SQLtxt += "," & Val(strDATA(10))
                            SQLtxt += "," & Val(strDATA(11))
                            SQLtxt += "," & Val(strDATA(12))
                            SQLtxt += "," & Val(strDATA(13))
                            SQLtxt += "," & Val(strDATA(14))
                            SQLtxt += "," & Val(strDATA(15))
                            SQLtxt += "," & Val(strDATA(16))
                            SQLtxt += "," & Val(strDATA(17))
                            SQLtxt += "," & Val(strDATA(18))
                            SQLtxt += "," & Val(strDATA(19))
                            SQLtxt += "," & Val(strDATA(20))
                            SQLtxt += "," & Val(strDATA(21))
                            SQLtxt += "," & Val(strDATA(22))
                            SQLtxt += "," & Val(strDATA(23))
                            SQLtxt += "," & Val(strDATA(24))
                            SQLtxt += "," & Val(strDATA(25))
                            SQLtxt += "," & Val(strDATA(26))
                            SQLtxt += "," & Val(strDATA(27))
                            SQLtxt += "," & Val(strDATA(28))
                            SQLtxt += "," & Val(strDATA(29))
                            SQLtxt += "," & Val(strDATA(30))
                            SQLtxt += "," & Val(strDATA(31))
                            SQLtxt += "," & Val(strDATA(32))
                            SQLtxt += "," & Val(strDATA(33))
                            SQLtxt += "," & Val(strDATA(34))
                            SQLtxt += "," & Val(strDATA(35))
                            SQLtxt += "," & Val(strDATA(36))
                            SQLtxt += "," & Val(strDATA(37))
                            SQLtxt += "," & Val(strDATA(38))
                            SQLtxt += "," & Val(strDATA(39))
                            SQLtxt += "," & Val(strDATA(40))
                            SQLtxt += "," & Val(strDATA(41))
                            SQLtxt += "," & Val(strDATA(42))
                            SQLtxt += "," & Val(DATA02(0))
                            SQLtxt += "," & Val(DATA02(1))
                            SQLtxt += "," & Val(DATA02(2))
                            SQLtxt += "," & Val(DATA02(3))
                            SQLtxt += "," & Val(DATA02(4))
                            SQLtxt += "," & Val(DATA02(5))
                            SQLtxt += "," & Val(DATA02(6))
                            SQLtxt += "," & Val(DATA02(7))
                            SQLtxt += "," & Val(DATA02(8))
                            SQLtxt += "," & Val(DATA02(9))
                            SQLtxt += "," & Val(DATA02(10))
                            SQLtxt += "," & Val(DATA02(11))
                            SQLtxt += "," & Val(DATA02(12))
                            SQLtxt += "," & Val(DATA02(13))
                            SQLtxt += "," & Val(DATA02(14))
                            SQLtxt += "," & Val(DATA02(15))
                            SQLtxt += "," & Val(DATA02(16))
                            SQLtxt += "," & Val(DATA02(17))
                            SQLtxt += "," & Val(DATA02(18))
                            SQLtxt += "," & Val(DATA02(19))
                            SQLtxt += "," & Val(DATA02(20))
                            SQLtxt += "," & Val(DATA02(21))
                            SQLtxt += "," & Val(DATA02(22))
                            SQLtxt += "," & Val(DATA02(23))
                            SQLtxt += "," & Val(DATA02(24))
                            SQLtxt += "," & Val(DATA02(25))
                            SQLtxt += "," & Val(DATA02(26))
                            SQLtxt += "," & Val(DATA02(27))
                            SQLtxt += "," & Val(DATA02(28))
                            SQLtxt += "," & Val(DATA02(29))
                            SQLtxt += "," & Val(DATA02(30))
                            SQLtxt += "," & Val(DATA02(31))
                            SQLtxt += "," & Val(DATA02(32))
                            SQLtxt += "," & Val(DATA02(33))
                            SQLtxt += "," & Val(DATA02(34))
                            SQLtxt += "," & Val(DATA02(35))
                            SQLtxt += "," & Val(DATA02(36))
                            SQLtxt += "," & Val(DATA03(0))
                            SQLtxt += "," & Val(DATA03(1))
                            SQLtxt += "," & Val(DATA03(2))
                            SQLtxt += "," & Val(DATA03(3))
                            SQLtxt += "," & Val(DATA03(4))
                            SQLtxt += "," & Val(DATA03(5))
                            SQLtxt += "," & Val(DATA03(6))
                            SQLtxt += "," & Val(DATA03(7))
                            SQLtxt += "," & Val(DATA03(8))
                            SQLtxt += "," & Val(DATA03(9))
                            SQLtxt += "," & Val(DATA03(10))
                            SQLtxt += "," & Val(DATA03(11))
                            SQLtxt += "," & Val(DATA03(12))
                            SQLtxt += "," & Val(DATA03(13))
                            SQLtxt += "," & Val(DATA03(14))
                            SQLtxt += "," & Val(DATA03(15))
                            SQLtxt += "," & Val(DATA03(16))
                            SQLtxt += "," & Val(DATA03(17))
                            SQLtxt += "," & Val(DATA03(18))
                            SQLtxt += "," & Val(DATA03(19))
                            SQLtxt += "," & Val(DATA03(20))
                            SQLtxt += "," & Val(DATA03(21))
                            SQLtxt += "," & Val(DATA03(22))
                            SQLtxt += "," & Val(DATA03(23))
                            SQLtxt += "," & Val(DATA03(24))
                            SQLtxt += "," & Val(DATA03(25))
                            SQLtxt += "," & Val(DATA03(26))
                            SQLtxt += "," & Val(DATA03(27))
                            SQLtxt += "," & Val(DATA03(28))
                            SQLtxt += "," & Val(DATA03(29))
                            SQLtxt += "," & Val(DATA03(30))
                            SQLtxt += "," & Val(DATA03(31))
                            SQLtxt += "," & Val(DATA03(32))
                            SQLtxt += "," & Val(DATA03(33))
                            SQLtxt += "," & Val(DATA03(34))
                            SQLtxt += "," & Val(DATA03(35))
                            SQLtxt += "," & Val(DATA03(36))
                            SQLtxt += "," & Val(DATA03(37))
                            ' This scaling for J0193 matches the UPDATE's J0193.
                            SQLtxt += "," & Val(DATA03(38)) / 100000000
                            SQLtxt += "," & "0"
                            SQLtxt += ", " & "'" & Date.Today & "'"
                            SQLtxt += ")"
                            ' Whatever the INSERT returns, the loop moves on to the next row; only
                            ' an exception stops processing.
                            If dbj.ExecuteSql5(SQLtxt) > 0 Then
                            End If
                        End If
                    End If

                End If
            Next i

        Catch ex As Exception
            ' Any exception ends the whole run, whether from a date that will not parse, a
            ' companion array that is too short or a database error. The message is prefixed with
            ' the method name and the original exception is kept as InnerException. Records
            ' already written for earlier rows remain in JISY08B, because no transaction is opened
            ' here.
            Throw New Exception("DJIY08032 " & ex.Message, ex)
        End Try

        ' This line is reached only when the loop ends normally, either at the first blank
        ' column-0 cell or after the last row.
        DJIY08032 = True

    End Function


End Class
