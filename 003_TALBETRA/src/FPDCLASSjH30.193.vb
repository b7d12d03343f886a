' Copies qualifying records from the class's two-dimensional work array JISYFDW2 into table
' JISY08K7, writing one table row for each source record whose format, category field and year
' pass the filter. For each such record it reads the record's own fields. It then fetches the
' matching REC=02 and REC=03 continuation records through ワーク参照1 and builds one long SQL statement
' from all three sets. The statement first tries an UPDATE keyed by KBN and CHKKEY, and falls back
' to an INSERT with the same values when the update reports zero or fewer rows. JISYFDW2 and the
' dbj connection are shared class state, so the array must be filled before this method is called.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; any failure is rethrown rather than turned into
    ''' False. g開始年度 and g終了年度 bound the year range as text. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ becomes both the TCD
    ''' column and part of the check key. g様式 selects the source records and their continuation
    ''' lookups, and g区分 is written to KBN and matched in the update's WHERE clause.
    ''' </summary>
    Public Function DJIY070411(ByVal g開始年度 As String, ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String,
                               ByVal g区分 As String) As Boolean

        ' Reused for every statement; it is reset to empty before the UPDATE and again before the
        ' INSERT, so no text carries over from the previous record or statement.
        Dim sql As String
        ' Holds the result of dbj.ExecuteSql5; only the UPDATE's value is tested, where zero or
        ' less leads to the INSERT.
        Dim rc As Integer
        ' Text of the form yyyy0101 built from source field 0, so field 0 "18" gives "20180101".
        Dim 和暦年度 As String
        ' The same year parsed as a date and converted back to text, so it takes the current
        ' culture's date format; the check key later parses this text back to take the four-digit
        ' year, so both steps rely on the same culture.
        Dim 西暦年度 As String
        Dim w保険者番号 As String
        Dim w事業所番号 As String
        ' A copy of g区分 used in the WHERE clause, while SET and the INSERT take g区分 directly; both
        ' always hold the same value.
        Dim w区分 As String
        ' Used both as the CHKKEY value and in the WHERE clause, so an inserted row is found again
        ' by a later UPDATE with the same key.
        Dim wチェックキー As String

        ' Set before the Try so that the early exit for a missing work array returns False.
        DJIY070411 = False
        ' Any exception in the loop, such as a date that will not parse, a short lookup result or
        ' a database error, is wrapped with the method name and g区分 and rethrown by the Catch at
        ' the end.
        Try
            ' With no array there is nothing to copy; this is the only path that returns False.
            If JISYFDW2 Is Nothing Then Exit Function

            sql = ""
            ' The array is indexed as (field, record): the second dimension runs over records, and
            ' the first must hold at least fields 0 to 87, which this loop reads.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' Records are packed from index 0, and the first record whose field 0 is missing
                ' or empty ends the scan, so records after such a gap are never read. Field 0 also
                ' carries the year, so every processed record has one.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' Fields 8 to 87 are copied in order into w(0) to w(79), so w(n) is field n + 8;
                ' only w(0) to w(43) reach the SQL below.
                Dim w() As String
                ReDim w(79)
                ' Fields 0 to 3 and field 7 are not copied; the code reads them directly from
                ' JISYFDW2 where needed.
                w(0) = JISYFDW2(8, i)
                w(1) = JISYFDW2(9, i)
                w(2) = JISYFDW2(10, i)
                w(3) = JISYFDW2(11, i)
                w(4) = JISYFDW2(12, i)
                w(5) = JISYFDW2(13, i)
                w(6) = JISYFDW2(14, i)
                w(7) = JISYFDW2(15, i)
                w(8) = JISYFDW2(16, i)
                w(9) = JISYFDW2(17, i)
                w(10) = JISYFDW2(18, i)
                w(11) = JISYFDW2(19, i)
                w(12) = JISYFDW2(20, i)
                w(13) = JISYFDW2(21, i)
                w(14) = JISYFDW2(22, i)
                w(15) = JISYFDW2(23, i)
                w(16) = JISYFDW2(24, i)
                w(17) = JISYFDW2(25, i)
                w(18) = JISYFDW2(26, i)
                w(19) = JISYFDW2(27, i)
                w(20) = JISYFDW2(28, i)
                w(21) = JISYFDW2(29, i)
                w(22) = JISYFDW2(30, i)
                w(23) = JISYFDW2(31, i)
                w(24) = JISYFDW2(32, i)
                w(25) = JISYFDW2(33, i)
                w(26) = JISYFDW2(34, i)
                w(27) = JISYFDW2(35, i)
                w(28) = JISYFDW2(36, i)
                w(29) = JISYFDW2(37, i)
                w(30) = JISYFDW2(38, i)
                w(31) = JISYFDW2(39, i)
                w(32) = JISYFDW2(40, i)
                w(33) = JISYFDW2(41, i)
                w(34) = JISYFDW2(42, i)
                w(35) = JISYFDW2(43, i)
                w(36) = JISYFDW2(44, i)
                w(37) = JISYFDW2(45, i)
                w(38) = JISYFDW2(46, i)
                w(39) = JISYFDW2(47, i)
                w(40) = JISYFDW2(48, i)
                w(41) = JISYFDW2(49, i)
                w(42) = JISYFDW2(50, i)
                w(43) = JISYFDW2(51, i)
                w(44) = JISYFDW2(52, i)
                w(45) = JISYFDW2(53, i)
                w(46) = JISYFDW2(54, i)
                w(47) = JISYFDW2(55, i)
                w(48) = JISYFDW2(56, i)
                w(49) = JISYFDW2(57, i)
                w(50) = JISYFDW2(58, i)
                w(51) = JISYFDW2(59, i)
                w(52) = JISYFDW2(60, i)
                w(53) = JISYFDW2(61, i)
                w(54) = JISYFDW2(62, i)
                w(55) = JISYFDW2(63, i)
                w(56) = JISYFDW2(64, i)
                w(57) = JISYFDW2(65, i)
                w(58) = JISYFDW2(66, i)
                w(59) = JISYFDW2(67, i)
                w(60) = JISYFDW2(68, i)
                w(61) = JISYFDW2(69, i)
                w(62) = JISYFDW2(70, i)
                w(63) = JISYFDW2(71, i)
                w(64) = JISYFDW2(72, i)
                w(65) = JISYFDW2(73, i)
                w(66) = JISYFDW2(74, i)
                w(67) = JISYFDW2(75, i)
                w(68) = JISYFDW2(76, i)
                w(69) = JISYFDW2(77, i)
                w(70) = JISYFDW2(78, i)
                w(71) = JISYFDW2(79, i)
                w(72) = JISYFDW2(80, i)
                w(73) = JISYFDW2(81, i)
                w(74) = JISYFDW2(82, i)
                w(75) = JISYFDW2(83, i)
                w(76) = JISYFDW2(84, i)
                w(77) = JISYFDW2(85, i)
                w(78) = JISYFDW2(86, i)
                w(79) = JISYFDW2(87, i)

                和暦年度 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                西暦年度 = Date.Parse(和暦年度.Substring(0, 4) & "/" & 和暦年度.Substring(4, 2) & "/" & 和暦年度.Substring(6, 2))
                ' The year comes from adding 2000 to Val of field 0, so "18" gives 2018 and
                ' "20180101", which Date.Parse reads as 1 January 2018; text Val cannot read
                ' becomes 0, giving 2000. With Option Strict Off the Date is stored back as a
                ' string, and the range test compares that text with g開始年度 and g終了年度 as strings,
                ' so the bounds must be given in the same text form for the test to follow date
                ' order. A record also needs field 7 equal to g様式 and field 3 exactly "01".
                If JISYFDW2(7, i) = g様式 And
                   JISYFDW2(3, i) = "01" And
                   西暦年度 >= g開始年度 And
                   西暦年度 <= g終了年度 Then
                    ' The prefecture comes from the parameter, not from the record's own field 1,
                    ' which is used only to find the continuation records.
                    w保険者番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

                    ' Fixed for every record; the DIV column is likewise always written as 00.
                    w事業所番号 = "00"

                    w区分 = g区分

                    'チェックキー
                    wチェックキー = Date.Parse(西暦年度).ToString("yyyy") &
                                          "000000" & w保険者番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(w事業所番号).ToString("00")
                    ' Rows whose HCD ワーク有 does not confirm in 保険者マスタ with SEL=1 write nothing. The
                    ' check key above is built as text from the four-digit year, six zeros, the
                    ' prefecture number, the HCD as three digits and the two-digit 事業所番号. For
                    ' example, year 2018, prefecture "13" and HCD "001" give "20180000001300100".
                    ' The prefecture enters the key as stored, not padded the way the TCD column
                    ' is, so "1" and "01" give different keys.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then

                        '連続項目の分類=02
                        Dim w02() As String
                        ' Fetches the REC=02 continuation data for the same format, year field,
                        ' TCD field and HCD field as this record, passing i + 1 as the record
                        ' index. w02(0) to w02(37) are read below, so a shorter or Nothing result
                        ' throws and the whole call fails through the Catch.
                        w02 = ワーク参照1("JISYFDW2", "DATA[]",
                                        "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, i) &
                                        " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The same lookup for REC=03; here w03(0) to w03(38) are read, so at least
                        ' 39 entries are needed.
                        Dim w03() As String
                        w03 = ワーク参照1("JISYFDW2", "DATA[]",
                                          "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, i) &
                                          " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The UPDATE is tried first so that rerunning the import for the same KBN
                        ' and check key overwrites the earlier row instead of adding a second one;
                        ' two records in one run that give the same key leave only the later
                        ' record's values.
                        sql = ""
                        sql = sql & "UPDATE JISY08K7"
                        sql = sql & "   SET "
                        ' NENDO receives the culture-formatted date text from above, quoted; TUKI
                        ' is always set to null.
                        sql = sql & "NENDO = '" & 西暦年度 & "'"
                        sql = sql & ",TUKI = null"
                        ' TCD and HCD are written as unquoted numbers: Val drops any non-numeric
                        ' tail and the format pads them, so TCD "13" gives 13 and "1" gives 01,
                        ' and HCD "7" gives 007.
                        sql = sql & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                        sql = sql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sql = sql & ",DIV = " & "00"
                        ' Single quotes are doubled so that a quote inside the category or key is
                        ' stored as part of the value instead of ending the literal.
                        sql = sql & ",KBN = '" & Replace(g区分, "'", "''") & "'"
                        sql = sql & ",CHKKEY = '" & Replace(wチェックキー, "'", "''") & "'"

                        ' J0001 and J0193 are the only scaled values: the source number is divided
                        ' by 100000000, so "250000000" is written as 2.5. Every other value goes
                        ' in as Val of its text, which turns blank or non-numeric text into 0.
                        sql = sql & ",J0001 = " & Val(w(0)) / 100000000
                        ' w(1) to w(43) map in order to J0011 through J0063; the column numbers
                        ' skip some values, so the mapping depends on position in this list, not
                        ' on arithmetic with the index.
                        sql = sql & ",J0011 = " & Val(w(1))
                        sql = sql & ",J0012 = " & Val(w(2))
                        sql = sql & ",J0013 = " & Val(w(3))
                        sql = sql & ",J0015 = " & Val(w(4))
                        sql = sql & ",J0016 = " & Val(w(5))

                        sql = sql & ",J0017 = " & Val(w(6))
                        sql = sql & ",J0018 = " & Val(w(7))
                        sql = sql & ",J0019 = " & Val(w(8))
                        sql = sql & ",J0021 = " & Val(w(9))
                        sql = sql & ",J0022 = " & Val(w(10))
                        sql = sql & ",J0023 = " & Val(w(11))
                        sql = sql & ",J0025 = " & Val(w(12))
                        sql = sql & ",J0026 = " & Val(w(13))
                        sql = sql & ",J0027 = " & Val(w(14))
                        sql = sql & ",J0028 = " & Val(w(15))
                        sql = sql & ",J0029 = " & Val(w(16))

                        sql = sql & ",J0031 = " & Val(w(17))
                        sql = sql & ",J0032 = " & Val(w(18))
                        sql = sql & ",J0033 = " & Val(w(19))
                        sql = sql & ",J0035 = " & Val(w(20))
                        sql = sql & ",J0036 = " & Val(w(21))
                        sql = sql & ",J0037 = " & Val(w(22))
                        sql = sql & ",J0038 = " & Val(w(23))
                        sql = sql & ",J0039 = " & Val(w(24))
                        sql = sql & ",J0041 = " & Val(w(25))
                        sql = sql & ",J0042 = " & Val(w(26))
                        sql = sql & ",J0043 = " & Val(w(27))

                        sql = sql & ",J0045 = " & Val(w(28))
                        sql = sql & ",J0046 = " & Val(w(29))
                        sql = sql & ",J0047 = " & Val(w(30))
                        sql = sql & ",J0048 = " & Val(w(31))
                        sql = sql & ",J0049 = " & Val(w(32))
                        sql = sql & ",J0051 = " & Val(w(33))
                        sql = sql & ",J0052 = " & Val(w(34))
                        sql = sql & ",J0053 = " & Val(w(35))
                        sql = sql & ",J0055 = " & Val(w(36))
                        sql = sql & ",J0056 = " & Val(w(37))
                        sql = sql & ",J0057 = " & Val(w(38))

                        sql = sql & ",J0058 = " & Val(w(39))
                        sql = sql & ",J0059 = " & Val(w(40))
                        sql = sql & ",J0061 = " & Val(w(41))
                        sql = sql & ",J0062 = " & Val(w(42))
                        sql = sql & ",J0063 = " & Val(w(43))

                        ' The REC=02 values w02(0) to w02(37) fill J0071 through J0123 in order.
                        sql = sql & ",J0071 = " & Val(w02(0))
                        sql = sql & ",J0072 = " & Val(w02(1))
                        sql = sql & ",J0073 = " & Val(w02(2))
                        sql = sql & ",J0075 = " & Val(w02(3))
                        sql = sql & ",J0076 = " & Val(w02(4))

                        sql = sql & ",J0078 = " & Val(w02(5))
                        sql = sql & ",J0079 = " & Val(w02(6))
                        sql = sql & ",J0081 = " & Val(w02(7))
                        sql = sql & ",J0082 = " & Val(w02(8))
                        sql = sql & ",J0083 = " & Val(w02(9))
                        sql = sql & ",J0085 = " & Val(w02(10))
                        sql = sql & ",J0086 = " & Val(w02(11))
                        sql = sql & ",J0088 = " & Val(w02(12))
                        sql = sql & ",J0089 = " & Val(w02(13))
                        sql = sql & ",J0091 = " & Val(w02(14))
                        sql = sql & ",J0092 = " & Val(w02(15))
                        sql = sql & ",J0093 = " & Val(w02(16))

                        sql = sql & ",J0095 = " & Val(w02(17))
                        sql = sql & ",J0096 = " & Val(w02(18))
                        sql = sql & ",J0098 = " & Val(w02(19))
                        sql = sql & ",J0099 = " & Val(w02(20))
                        sql = sql & ",J0101 = " & Val(w02(21))
                        sql = sql & ",J0102 = " & Val(w02(22))
                        sql = sql & ",J0103 = " & Val(w02(23))
                        sql = sql & ",J0105 = " & Val(w02(24))
                        sql = sql & ",J0106 = " & Val(w02(25))
                        sql = sql & ",J0108 = " & Val(w02(26))
                        sql = sql & ",J0109 = " & Val(w02(27))
                        sql = sql & ",J0111 = " & Val(w02(28))
                        sql = sql & ",J0112 = " & Val(w02(29))
                        sql = sql & ",J0113 = " & Val(w02(30))
                        sql = sql & ",J0115 = " & Val(w02(31))
                        sql = sql & ",J0116 = " & Val(w02(32))
                        sql = sql & ",J0118 = " & Val(w02(33))
                        sql = sql & ",J0119 = " & Val(w02(34))
                        sql = sql & ",J0121 = " & Val(w02(35))
                        sql = sql & ",J0122 = " & Val(w02(36))
                        sql = sql & ",J0123 = " & Val(w02(37))
                        ' The REC=03 values w03(0) to w03(38) fill J0131 through J0193 in order,
                        ' with the last one scaled like J0001.
                        sql = sql & ",J0131 = " & Val(w03(0))
                        sql = sql & ",J0132 = " & Val(w03(1))
                        sql = sql & ",J0133 = " & Val(w03(2))

                        sql = sql & ",J0135 = " & Val(w03(3))
                        sql = sql & ",J0136 = " & Val(w03(4))
                        sql = sql & ",J0137 = " & Val(w03(5))
                        sql = sql & ",J0138 = " & Val(w03(6))
                        sql = sql & ",J0139 = " & Val(w03(7))
                        sql = sql & ",J0141 = " & Val(w03(8))
                        sql = sql & ",J0142 = " & Val(w03(9))
                        sql = sql & ",J0143 = " & Val(w03(10))
                        sql = sql & ",J0145 = " & Val(w03(11))
                        sql = sql & ",J0146 = " & Val(w03(12))
                        sql = sql & ",J0147 = " & Val(w03(13))
                        sql = sql & ",J0148 = " & Val(w03(14))
                        sql = sql & ",J0149 = " & Val(w03(15))
                        sql = sql & ",J0151 = " & Val(w03(16))
                        sql = sql & ",J0152 = " & Val(w03(17))
                        sql = sql & ",J0161 = " & Val(w03(18))
                        sql = sql & ",J0162 = " & Val(w03(19))
                        sql = sql & ",J0163 = " & Val(w03(20))
                        sql = sql & ",J0165 = " & Val(w03(21))
                        sql = sql & ",J0166 = " & Val(w03(22))
                        sql = sql & ",J0167 = " & Val(w03(23))
                        sql = sql & ",J0168 = " & Val(w03(24))
                        sql = sql & ",J0169 = " & Val(w03(25))
                        sql = sql & ",J0171 = " & Val(w03(26))
                        sql = sql & ",J0172 = " & Val(w03(27))
                        sql = sql & ",J0173 = " & Val(w03(28))
                        sql = sql & ",J0175 = " & Val(w03(29))
                        sql = sql & ",J0176 = " & Val(w03(30))
                        sql = sql & ",J0177 = " & Val(w03(31))
                        sql = sql & ",J0178 = " & Val(w03(32))
                        sql = sql & ",J0179 = " & Val(w03(33))
                        sql = sql & ",J0181 = " & Val(w03(34))
                        sql = sql & ",J0182 = " & Val(w03(35))
                        sql = sql & ",J0191 = " & Val(w03(36))
                        sql = sql & ",J0192 = " & Val(w03(37))
                        sql = sql & ",J0193 = " & Val(w03(38)) / 100000000

                        ' Every written row gets SEL reset to 0 and CDATE set to today's date as
                        ' culture-formatted text.
                        sql = sql & ",SEL = 0"
                        sql = sql & ",CDATE = '" & Date.Today & "'"

                        ' The row is matched on KBN and CHKKEY together; NENDO, TCD and HCD are
                        ' not in the WHERE clause and are found only through the key, which
                        ' already encodes year, prefecture and HCD.
                        sql = sql & " WHERE "
                        sql = sql & "KBN = '" & Replace(w区分, "'", "''") & "'"
                        sql = sql & " AND CHKKEY = '" & Replace(wチェックキー, "'", "''") & "'"

                        ' The value returned here decides whether the INSERT below runs.
                        rc = dbj.ExecuteSql5(sql)

                        ' Zero or fewer rows means no row with this KBN and key was updated, so a
                        ' new one is inserted with the same values.
                        If rc <= 0 Then
                            sql = ""
                            ' The column list and the Values list must keep exactly the same order
                            ' and length, and any column added to the UPDATE must be added to
                            ' both. Otherwise values land in the wrong columns or the statement
                            ' fails.
                            sql = sql & "Insert Into JISY08K7"
                            sql = sql & "  ("
                            sql = sql & "NENDO"
                            sql = sql & ",TUKI"
                            sql = sql & ",TCD"
                            sql = sql & ",HCD"
                            sql = sql & ",DIV"
                            sql = sql & ",KBN"
                            sql = sql & ",CHKKEY"

                            sql = sql & ",J0001"
                            sql = sql & ",J0011"
                            sql = sql & ",J0012"
                            sql = sql & ",J0013"
                            sql = sql & ",J0015"
                            sql = sql & ",J0016"

                            sql = sql & ",J0017"
                            sql = sql & ",J0018"
                            sql = sql & ",J0019"
                            sql = sql & ",J0021"
                            sql = sql & ",J0022"
                            sql = sql & ",J0023"
                            sql = sql & ",J0025"
                            sql = sql & ",J0026"
                            sql = sql & ",J0027"
                            sql = sql & ",J0028"
                            sql = sql & ",J0029"

                            sql = sql & ",J0031"
                            sql = sql & ",J0032"
                            sql = sql & ",J0033"
                            sql = sql & ",J0035"
                            sql = sql & ",J0036"
                            sql = sql & ",J0037"
                            sql = sql & ",J0038"
                            sql = sql & ",J0039"
                            sql = sql & ",J0041"
                            sql = sql & ",J0042"
                            sql = sql & ",J0043"

                            sql = sql & ",J0045"
                            sql = sql & ",J0046"
                            sql = sql & ",J0047"
                            sql = sql & ",J0048"
                            sql = sql & ",J0049"
                            sql = sql & ",J0051"
                            sql = sql & ",J0052"
                            sql = sql & ",J0053"
                            sql = sql & ",J0055"
                            sql = sql & ",J0056"
                            sql = sql & ",J0057"

                            sql = sql & ",J0058"
                            sql = sql & ",J0059"
                            sql = sql & ",J0061"
                            sql = sql & ",J0062"
                            sql = sql & ",J0063"

                            sql = sql & ",J0071"
                            sql = sql & ",J0072"
                            sql = sql & ",J0073"
                            sql = sql & ",J0075"
                            sql = sql & ",J0076"

                            sql = sql & ",J0078"
                            sql = sql & ",J0079"
                            sql = sql & ",J0081"
                            sql = sql & ",J0082"
                            sql = sql & ",J0083"
                            sql = sql & ",J0085"
                            sql = sql & ",J0086"
                            sql = sql & ",J0088"
                            sql = sql & ",J0089"
                            sql = sql & ",J0091"
                            sql = sql & ",J0092"
                            sql = sql & ",J0093"

                            sql = sql & ",J0095"
                            sql = sql & ",J0096"
                            sql = sql & ",J0098"
                            sql = sql & ",J0099"
                            sql = sql & ",J0101"
                            sql = sql & ",J0102"
                            sql = sql & ",J0103"
                            sql = sql & ",J0105"
                            sql = sql & ",J0106"
                            sql = sql & ",J0108"
                            sql = sql & ",J0109"
                            sql = sql & ",J0111"
                            sql = sql & ",J0112"
                            sql = sql & ",J0113"
                            sql = sql & ",J0115"
                            sql = sql & ",J0116"
                            sql = sql & ",J0118"
                            sql = sql & ",J0119"
                            sql = sql & ",J0121"
                            sql = sql & ",J0122"
                            sql = sql & ",J0123"
                            sql = sql & ",J0131"

                            sql = sql & ",J0132"
                            sql = sql & ",J0133"
                            sql = sql & ",J0135"
                            sql = sql & ",J0136"
                            sql = sql & ",J0137"
                            sql = sql & ",J0138"
                            sql = sql & ",J0139"
                            sql = sql & ",J0141"
                            sql = sql & ",J0142"
                            sql = sql & ",J0143"
                            sql = sql & ",J0145"
                            sql = sql & ",J0146"
                            sql = sql & ",J0147"
                            sql = sql & ",J0148"
                            sql = sql & ",J0149"
                            sql = sql & ",J0151"
                            sql = sql & ",J0152"
                            sql = sql & ",J0161"
                            sql = sql & ",J0162"
                            sql = sql & ",J0163"
                            sql = sql & ",J0165"
                            sql = sql & ",J0166"
                            sql = sql & ",J0167"
                            sql = sql & ",J0168"
                            sql = sql & ",J0169"
                            sql = sql & ",J0171"
                            sql = sql & ",J0172"
                            sql = sql & ",J0173"
                            sql = sql & ",J0175"
                            sql = sql & ",J0176"
                            sql = sql & ",J0177"
                            sql = sql & ",J0178"
                            sql = sql & ",J0179"
                            sql = sql & ",J0181"
                            sql = sql & ",J0182"
                            sql = sql & ",J0191"
                            sql = sql & ",J0192"
                            sql = sql & ",J0193"
                            sql = sql & ",SEL"
                            sql = sql & ",CDATE"

                            sql = sql & ") Values  ("
                            ' The values repeat the UPDATE's expressions one for one, including
                            ' the null TUKI and the fixed DIV of 00.
                            sql = sql & " '" & 西暦年度 & "'"
                            sql = sql & ", null"

                            ' TCD and HCD are padded and left unquoted, as in the UPDATE.
                            sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            sql = sql & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sql = sql & "," & "00"
                            sql = sql & ", '" & Replace(g区分, "'", "''") & "'"
                            sql = sql & ",'" & Replace(wチェックキー, "'", "''") & "'"

                            ' Scaled by the same divisor as the UPDATE's J0001.
                            sql = sql & "," & Val(w(0)) / 100000000
                            sql = sql & "," & Val(w(1))
                            sql = sql & "," & Val(w(2))
                            sql = sql & "," & Val(w(3))
                            sql = sql & "," & Val(w(4))
                            sql = sql & "," & Val(w(5))

                            sql = sql & "," & Val(w(6))
                            sql = sql & "," & Val(w(7))
                            sql = sql & "," & Val(w(8))
                            sql = sql & "," & Val(w(9))
                            sql = sql & "," & Val(w(10))
                            sql = sql & "," & Val(w(11))
                            sql = sql & "," & Val(w(12))
                            sql = sql & "," & Val(w(13))
                            sql = sql & "," & Val(w(14))
                            sql = sql & "," & Val(w(15))
                            sql = sql & "," & Val(w(16))

                            sql = sql & "," & Val(w(17))
                            sql = sql & "," & Val(w(18))
                            sql = sql & "," & Val(w(19))
                            sql = sql & "," & Val(w(20))
                            sql = sql & "," & Val(w(21))
                            sql = sql & "," & Val(w(22))
                            sql = sql & "," & Val(w(23))
                            sql = sql & "," & Val(w(24))
                            sql = sql & "," & Val(w(25))
                            sql = sql & "," & Val(w(26))
                            sql = sql & "," & Val(w(27))

                            sql = sql & "," & Val(w(28))
                            sql = sql & "," & Val(w(29))
                            sql = sql & "," & Val(w(30))
                            sql = sql & "," & Val(w(31))
                            sql = sql & "," & Val(w(32))
                            sql = sql & "," & Val(w(33))
                            sql = sql & "," & Val(w(34))
                            sql = sql & "," & Val(w(35))
                            sql = sql & "," & Val(w(36))
                            sql = sql & "," & Val(w(37))
                            sql = sql & "," & Val(w(38))

                            sql = sql & "," & Val(w(39))
                            sql = sql & "," & Val(w(40))
                            sql = sql & "," & Val(w(41))
                            sql = sql & "," & Val(w(42))
                            sql = sql & "," & Val(w(43))

                            ' Start of the REC=02 block, lined up with J0071 in the column list.
                            sql = sql & "," & Val(w02(0))
                            sql = sql & "," & Val(w02(1))
                            sql = sql & "," & Val(w02(2))
                            sql = sql & "," & Val(w02(3))
                            sql = sql & "," & Val(w02(4))

                            sql = sql & "," & Val(w02(5))
                            sql = sql & "," & Val(w02(6))
                            sql = sql & "," & Val(w02(7))
                            sql = sql & "," & Val(w02(8))
                            sql = sql & "," & Val(w02(9))
                            sql = sql & "," & Val(w02(10))
                            sql = sql & "," & Val(w02(11))
                            sql = sql & "," & Val(w02(12))
                            sql = sql & "," & Val(w02(13))
                            sql = sql & "," & Val(w02(14))
                            sql = sql & "," & Val(w02(15))
                            sql = sql & "," & Val(w02(16))

                            sql = sql & "," & Val(w02(17))
                            sql = sql & "," & Val(w02(18))
                            sql = sql & "," & Val(w02(19))
                            sql = sql & "," & Val(w02(20))
                            sql = sql & "," & Val(w02(21))
                            sql = sql & "," & Val(w02(22))
                            sql = sql & "," & Val(w02(23))
                            sql = sql & "," & Val(w02(24))
                            sql = sql & "," & Val(w02(25))
                            sql = sql & "," & Val(w02(26))
                            sql = sql & "," & Val(w02(27))
                            sql = sql & "," & Val(w02(28))
                            sql = sql & "," & Val(w02(29))
                            sql = sql & "," & Val(w02(30))
                            sql = sql & "," & Val(w02(31))
                            sql = sql & "," & Val(w02(32))
                            sql = sql & "," & Val(w02(33))
                            sql = sql & "," & Val(w02(34))
                            sql = sql & "," & Val(w02(35))
                            sql = sql & "," & Val(w02(36))
                            sql = sql & "," & Val(w02(37))
                            ' Start of the REC=03 block, lined up with J0131 in the column list.
                            sql = sql & "," & Val(w03(0))
                            sql = sql & "," & Val(w03(1))
                            sql = sql & "," & Val(w03(2))

                            sql = sql & "," & Val(w03(3))
                            sql = sql & "," & Val(w03(4))
                            sql = sql & "," & Val(w03(5))
                            sql = sql & "," & Val(w03(6))
                            sql = sql & "," & Val(w03(7))
                            sql = sql & "," & Val(w03(8))
                            sql = sql & "," & Val(w03(9))
                            sql = sql & "," & Val(w03(10))
                            sql = sql & "," & Val(w03(11))
                            sql = sql & "," & Val(w03(12))
                            sql = sql & "," & Val(w03(13))
                            sql = sql & "," & Val(w03(14))
                            sql = sql & "," & Val(w03(15))
                            sql = sql & "," & Val(w03(16))
                            sql = sql & "," & Val(w03(17))
                            sql = sql & "," & Val(w03(18))
                            sql = sql & "," & Val(w03(19))
                            sql = sql & "," & Val(w03(20))
                            sql = sql & "," & Val(w03(21))
                            sql = sql & "," & Val(w03(22))
                            sql = sql & "," & Val(w03(23))
                            sql = sql & "," & Val(w03(24))
                            sql = sql & "," & Val(w03(25))
                            sql = sql & "," & Val(w03(26))
                            sql = sql & "," & Val(w03(27))
                            sql = sql & "," & Val(w03(28))
                            sql = sql & "," & Val(w03(29))
                            sql = sql & "," & Val(w03(30))
                            sql = sql & "," & Val(w03(31))
                            sql = sql & "," & Val(w03(32))
                            sql = sql & "," & Val(w03(33))
                            sql = sql & "," & Val(w03(34))
                            sql = sql & "," & Val(w03(35))
                            sql = sql & "," & Val(w03(36))
                            sql = sql & "," & Val(w03(37))
                            ' The J0193 value, scaled by the same divisor as J0001.
                            sql = sql & "," & Val(w03(38)) / 100000000

                            ' SEL 0 and today's date, matching the UPDATE.
                            sql = sql & "," & "0"
                            sql = sql & ", '" & Date.Today & "'"
                            sql = sql & ")"
                            ' The INSERT's result is kept in rc but not tested; an exception
                            ' raised here still goes to the Catch below.
                            rc = dbj.ExecuteSql5(sql)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception : Throw New Exception("DJIY070411(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached after the scan stops, either at the first empty record or at the end of the
        ' array, whatever the number of records written.
        Return True
    End Function
End Class
