' Copies yearly records of form Y07046 from the shared two-dimensional work array JISYFDW2 into
' table JISY0834, writing one database row for each record that qualifies. Each record is one
' column of the array, selected by the second index, and its fields are selected by the first
' index. DJIY07046 walks the records in order and keeps those whose field 7 is "Y07046" and whose
' field 3 is "01", and whose computed year date falls within the caller's bounds. For each kept
' record it fetches two companion arrays through ワーク参照1, the REC=02 and REC=03 entries with the
' same NENDO, TCD and HCD, and flattens all three sources into one column list. That list is first
' sent as an UPDATE keyed by CHKKEY and, when no row is touched, again as an INSERT, both through
' dbj.ExecuteSql5.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. Otherwise it returns True once the loop ends,
    ''' whether or not any record matched, and a failure inside surfaces as a wrapped exception
    ''' rather than as False. g開始年度 and g終了年度 are compared as text against the converted year date,
    ''' so they must use the same date text form that the current culture gives when a Date is
    ''' converted to String. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is used as text in CHKKEY and as a number in the TCD
    ''' column, so "13" and "013" write the same TCD value but build different keys.
    ''' </summary>
    Public Function DJIY07046(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The early exit below leaves this False; only the assignment after the Try block turns it
        ' True.
        DJIY07046 = False


        Try


            ' SQL is rebuilt from empty for every statement, so each UPDATE or INSERT is sent on
            ' its own and nothing carries over between records.
            Dim SQL As String

            '事業状況報告月報
            If JISYFDW2 Is Nothing Then
                ' With no work array there is nothing to copy, so the method returns before any
                ' database call.
                DJIY07046 = False
                Exit Function
            End If

            SQL = ""

            'JISYFDW件数分ループ
            For x1 As Integer = 0 To JISYFDW2.GetLength(1) - 1


                'EOF
                If JISYFDW2(0, x1) Is Nothing OrElse JISYFDW2(0, x1) = "" Then
                    ' The first record whose field 0 is Nothing or empty ends the whole scan.
                    ' Records after a blank one are never written, even if they hold data.
                    Exit For
                End If

                'レコードセット

                Dim s As String() = {JISYFDW2(8, x1), JISYFDW2(9, x1), JISYFDW2(10, x1), JISYFDW2(11, x1), JISYFDW2(12, x1), JISYFDW2(13, x1), JISYFDW2(14, x1), JISYFDW2(15, x1), JISYFDW2(16, x1), JISYFDW2(17, x1), JISYFDW2(18, x1), JISYFDW2(19, x1), JISYFDW2(20, x1), JISYFDW2(21, x1), JISYFDW2(22, x1), JISYFDW2(23, x1), JISYFDW2(24, x1), JISYFDW2(25, x1), JISYFDW2(26, x1), JISYFDW2(27, x1), JISYFDW2(28, x1), JISYFDW2(29, x1), JISYFDW2(30, x1), JISYFDW2(31, x1), JISYFDW2(32, x1), JISYFDW2(33, x1), JISYFDW2(34, x1), JISYFDW2(35, x1), JISYFDW2(36, x1), JISYFDW2(37, x1), JISYFDW2(38, x1), JISYFDW2(39, x1), JISYFDW2(40, x1), JISYFDW2(41, x1), JISYFDW2(42, x1), JISYFDW2(43, x1), JISYFDW2(44, x1), JISYFDW2(45, x1), JISYFDW2(46, x1), JISYFDW2(47, x1), JISYFDW2(48, x1), JISYFDW2(49, x1), JISYFDW2(50, x1), JISYFDW2(51, x1), JISYFDW2(52, x1), JISYFDW2(53, x1), JISYFDW2(54, x1), JISYFDW2(55, x1), JISYFDW2(56, x1), JISYFDW2(57, x1), JISYFDW2(58, x1), JISYFDW2(59, x1), JISYFDW2(60, x1), JISYFDW2(61, x1), JISYFDW2(62, x1), JISYFDW2(63, x1), JISYFDW2(64, x1), JISYFDW2(65, x1), JISYFDW2(66, x1), JISYFDW2(67, x1), JISYFDW2(68, x1), JISYFDW2(69, x1), JISYFDW2(70, x1), JISYFDW2(71, x1), JISYFDW2(72, x1), JISYFDW2(73, x1), JISYFDW2(74, x1), JISYFDW2(75, x1), JISYFDW2(76, x1), JISYFDW2(77, x1), JISYFDW2(78, x1), JISYFDW2(79, x1), JISYFDW2(80, x1), JISYFDW2(81, x1), JISYFDW2(82, x1), JISYFDW2(83, x1), JISYFDW2(84, x1), JISYFDW2(85, x1), JISYFDW2(86, x1), JISYFDW2(87, x1)}
                '2017/12/07 和暦対応
                Dim sNENDO As String = (Val(JISYFDW2(0, x1)) + 2000).ToString("0000") & "0101"

                ' Field 0 holds a year offset: Val adds 2000, so "17" gives "20170101", parsed as
                ' 2017-01-01, and a non-numeric field 0 gives Val 0 and so the year 2000.
                ' Assigning the parsed Date to a String converts it in the current culture's date
                ' format, and that text is what NENDO receives and what the bounds are compared
                ' with. Only s(0) to s(42), which are fields 8 to 50, of the 80 fields copied into
                ' s are used below.
                Dim dateSTR As String = DateTime.Parse(sNENDO.Substring(0, 4) & "/" & sNENDO.Substring(4, 2) & "/" & sNENDO.Substring(6, 2))

                ' Field 7 must be exactly "Y07046", field 3 must be exactly "01", and the date
                ' text must lie between the bounds inclusive. Because both sides are strings, the
                ' range test compares characters, not dates. For example, with yyyy/MM/dd text,
                ' "2017/01/01" falls between "2016/01/01" and "2018/01/01".
                If JISYFDW2(7, x1) = "Y07046" And JISYFDW2(3, x1) = "01" And dateSTR >= g開始年度 And dateSTR <= g終了年度 Then

                    ' TCD and DIV feed only CHKKEY. The SQL below writes the prefecture and
                    ' division again from their own expressions, Val of the argument and the
                    ' literal "00".
                    Dim TCD As String
                    TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim DIV As String
                    DIV = "00"
                    Dim CHKKEY As String
                    ' The key is the four-digit year, six zeros, the prefecture number as passed
                    ' in, the insurer from column 2 as three digits, and "00". Example: year 2017,
                    ' prefecture "13", insurer "05" gives "20170000001300500". The insurer part is
                    ' padded like the HCD column, so "5" and "005" give the same key.
                    CHKKEY = DateTime.Parse(dateSTR).ToString("yyyy") + "000000" + TCD + Val(JISYFDW2(2, x1)).ToString("000") + Integer.Parse(DIV).ToString("00")

                    Dim JD1() As String
                    Dim JD2() As String
                    ' Records whose field-2 value fails the ワーク有 check against 保険者マスタ with SEL=1
                    ' are skipped silently, with neither an UPDATE nor an INSERT.
                    If ワーク有(JISYFDW2(2, x1), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' Fetches the REC=02 values for the same NENDO, TCD and HCD, taken as raw
                        ' text from fields 0, 1 and 2, with x1 + 1, the index of the next record,
                        ' as the last argument. The filter takes TCD from field 1, whereas the
                        ' written TCD and CHKKEY use the method's prefecture argument. JD1 must
                        ' yield at least 37 entries (indices 0 to 36); a shorter or Nothing result
                        ' fails when indexed and leaves through the Catch.
                        JD1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046 AND REC=02 AND NENDO=" & JISYFDW2(0, x1) & " AND TCD=" & JISYFDW2(1, x1) & " AND HCD=" & JISYFDW2(2, x1), x1 + 1)
                        ' Same lookup for REC=03. JD2 must supply at least 39 entries, indices 0
                        ' to 38.
                        JD2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07046 AND REC=03 AND NENDO=" & JISYFDW2(0, x1) & " AND TCD=" & JISYFDW2(1, x1) & " AND HCD=" & JISYFDW2(2, x1), x1 + 1)

                        ' The UPDATE sets every column, key columns included, from the current
                        ' record, so running again over the same data rewrites the row with
                        ' identical values. A later qualifying record with the same CHKKEY
                        ' overwrites the values an earlier one wrote.
                        SQL = ""
                        SQL = SQL & "UPDATE JISY0834"
                        SQL = SQL & "   SET "
                        ' NENDO receives the culture-formatted date text in quotes, not a typed
                        ' date literal, so the database must accept that text form.
                        SQL = SQL & "NENDO = '" & dateSTR & "'"
                        SQL = SQL & ",TUKI = null"
                        SQL = SQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is formatted to three digits but left unquoted, so the statement
                        ' carries a literal such as 005. Val also drops trailing non-digits, so
                        ' "5A" is written as 005.
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, x1)).ToString("000")
                        SQL = SQL & ",DIV = " & "00"
                        ' Single quotes are doubled before quoting. The key holds digits plus the
                        ' argument text, so this matters only when gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ contains a
                        ' quote.
                        SQL = SQL & ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' J0001 is scaled down by 100,000,000, so a field-8 value of "250000000"
                        ' is written as 2.5. J0193 uses the same divisor. Every other J column
                        ' gets Val of its text, so empty or non-numeric fields become 0.
                        SQL = SQL & ",J0001 = " & Val(s(0)) / 100000000
                        ' J0011 to J0062 take s(1) to s(42) in order. The column names skip 14,
                        ' 20, 24 and so on, so index and column number follow no formula and each
                        ' pairing must be kept as written.
                        SQL = SQL & ",J0011 = " & Val(s(1))
                        SQL = SQL & ",J0012 = " & Val(s(2))
                        SQL = SQL & ",J0013 = " & Val(s(3))
                        SQL = SQL & ",J0015 = " & Val(s(4))
                        SQL = SQL & ",J0016 = " & Val(s(5))
                        SQL = SQL & ",J0017 = " & Val(s(6))
                        SQL = SQL & ",J0018 = " & Val(s(7))
                        SQL = SQL & ",J0019 = " & Val(s(8))
                        SQL = SQL & ",J0021 = " & Val(s(9))
                        SQL = SQL & ",J0022 = " & Val(s(10))
                        SQL = SQL & ",J0023 = " & Val(s(11))
                        SQL = SQL & ",J0025 = " & Val(s(12))
                        SQL = SQL & ",J0026 = " & Val(s(13))
                        SQL = SQL & ",J0027 = " & Val(s(14))
                        SQL = SQL & ",J0028 = " & Val(s(15))
                        SQL = SQL & ",J0029 = " & Val(s(16))
                        SQL = SQL & ",J0031 = " & Val(s(17))
                        SQL = SQL & ",J0032 = " & Val(s(18))
                        SQL = SQL & ",J0033 = " & Val(s(19))
                        SQL = SQL & ",J0035 = " & Val(s(20))
                        SQL = SQL & ",J0036 = " & Val(s(21))
                        SQL = SQL & ",J0037 = " & Val(s(22))
                        SQL = SQL & ",J0038 = " & Val(s(23))
                        SQL = SQL & ",J0039 = " & Val(s(24))
                        SQL = SQL & ",J0041 = " & Val(s(25))
                        SQL = SQL & ",J0042 = " & Val(s(26))
                        SQL = SQL & ",J0043 = " & Val(s(27))
                        SQL = SQL & ",J0045 = " & Val(s(28))
                        SQL = SQL & ",J0046 = " & Val(s(29))
                        SQL = SQL & ",J0047 = " & Val(s(30))
                        SQL = SQL & ",J0048 = " & Val(s(31))
                        SQL = SQL & ",J0049 = " & Val(s(32))
                        SQL = SQL & ",J0051 = " & Val(s(33))
                        SQL = SQL & ",J0052 = " & Val(s(34))
                        SQL = SQL & ",J0053 = " & Val(s(35))
                        SQL = SQL & ",J0055 = " & Val(s(36))
                        SQL = SQL & ",J0056 = " & Val(s(37))
                        SQL = SQL & ",J0057 = " & Val(s(38))
                        SQL = SQL & ",J0058 = " & Val(s(39))
                        SQL = SQL & ",J0059 = " & Val(s(40))
                        SQL = SQL & ",J0061 = " & Val(s(41))
                        SQL = SQL & ",J0062 = " & Val(s(42))
                        ' J0071 to J0122 take JD1(0) to JD1(36), the REC=02 values, in order;
                        ' their names also skip numbers such as 74 and 77.
                        SQL = SQL & ",J0071 = " & Val(JD1(0))
                        SQL = SQL & ",J0072 = " & Val(JD1(1))
                        SQL = SQL & ",J0073 = " & Val(JD1(2))
                        SQL = SQL & ",J0075 = " & Val(JD1(3))
                        SQL = SQL & ",J0076 = " & Val(JD1(4))
                        SQL = SQL & ",J0078 = " & Val(JD1(5))
                        SQL = SQL & ",J0079 = " & Val(JD1(6))
                        SQL = SQL & ",J0081 = " & Val(JD1(7))
                        SQL = SQL & ",J0082 = " & Val(JD1(8))
                        SQL = SQL & ",J0083 = " & Val(JD1(9))
                        SQL = SQL & ",J0085 = " & Val(JD1(10))
                        SQL = SQL & ",J0086 = " & Val(JD1(11))
                        SQL = SQL & ",J0088 = " & Val(JD1(12))
                        SQL = SQL & ",J0089 = " & Val(JD1(13))
                        SQL = SQL & ",J0091 = " & Val(JD1(14))
                        SQL = SQL & ",J0092 = " & Val(JD1(15))
                        SQL = SQL & ",J0093 = " & Val(JD1(16))
                        SQL = SQL & ",J0095 = " & Val(JD1(17))
                        SQL = SQL & ",J0096 = " & Val(JD1(18))
                        SQL = SQL & ",J0098 = " & Val(JD1(19))
                        SQL = SQL & ",J0099 = " & Val(JD1(20))
                        SQL = SQL & ",J0101 = " & Val(JD1(21))
                        SQL = SQL & ",J0102 = " & Val(JD1(22))
                        SQL = SQL & ",J0103 = " & Val(JD1(23))
                        SQL = SQL & ",J0105 = " & Val(JD1(24))
                        SQL = SQL & ",J0106 = " & Val(JD1(25))
                        SQL = SQL & ",J0108 = " & Val(JD1(26))
                        SQL = SQL & ",J0109 = " & Val(JD1(27))
                        SQL = SQL & ",J0111 = " & Val(JD1(28))
                        SQL = SQL & ",J0112 = " & Val(JD1(29))
                        SQL = SQL & ",J0113 = " & Val(JD1(30))
                        SQL = SQL & ",J0115 = " & Val(JD1(31))
                        SQL = SQL & ",J0116 = " & Val(JD1(32))
                        SQL = SQL & ",J0118 = " & Val(JD1(33))
                        SQL = SQL & ",J0119 = " & Val(JD1(34))
                        SQL = SQL & ",J0121 = " & Val(JD1(35))
                        SQL = SQL & ",J0122 = " & Val(JD1(36))
                        ' J0131 to J0192 take JD2(0) to JD2(37), the REC=03 values, and JD2(38)
                        ' goes to J0193 with scaling.
                        SQL = SQL & ",J0131 = " & Val(JD2(0))
                        SQL = SQL & ",J0132 = " & Val(JD2(1))
                        SQL = SQL & ",J0133 = " & Val(JD2(2))
                        SQL = SQL & ",J0135 = " & Val(JD2(3))
                        SQL = SQL & ",J0136 = " & Val(JD2(4))
                        SQL = SQL & ",J0137 = " & Val(JD2(5))
                        SQL = SQL & ",J0138 = " & Val(JD2(6))
                        SQL = SQL & ",J0139 = " & Val(JD2(7))
                        SQL = SQL & ",J0141 = " & Val(JD2(8))
                        SQL = SQL & ",J0142 = " & Val(JD2(9))
                        SQL = SQL & ",J0143 = " & Val(JD2(10))
                        SQL = SQL & ",J0145 = " & Val(JD2(11))
                        SQL = SQL & ",J0146 = " & Val(JD2(12))
                        SQL = SQL & ",J0147 = " & Val(JD2(13))
                        SQL = SQL & ",J0148 = " & Val(JD2(14))
                        SQL = SQL & ",J0149 = " & Val(JD2(15))
                        SQL = SQL & ",J0151 = " & Val(JD2(16))
                        SQL = SQL & ",J0152 = " & Val(JD2(17))
                        SQL = SQL & ",J0161 = " & Val(JD2(18))
                        SQL = SQL & ",J0162 = " & Val(JD2(19))
                        SQL = SQL & ",J0163 = " & Val(JD2(20))
                        SQL = SQL & ",J0165 = " & Val(JD2(21))
                        SQL = SQL & ",J0166 = " & Val(JD2(22))
                        SQL = SQL & ",J0167 = " & Val(JD2(23))
                        SQL = SQL & ",J0168 = " & Val(JD2(24))
                        SQL = SQL & ",J0169 = " & Val(JD2(25))
                        SQL = SQL & ",J0171 = " & Val(JD2(26))
                        SQL = SQL & ",J0172 = " & Val(JD2(27))
                        SQL = SQL & ",J0173 = " & Val(JD2(28))
                        SQL = SQL & ",J0175 = " & Val(JD2(29))
                        SQL = SQL & ",J0176 = " & Val(JD2(30))
                        SQL = SQL & ",J0177 = " & Val(JD2(31))
                        SQL = SQL & ",J0178 = " & Val(JD2(32))
                        SQL = SQL & ",J0179 = " & Val(JD2(33))
                        SQL = SQL & ",J0181 = " & Val(JD2(34))
                        SQL = SQL & ",J0182 = " & Val(JD2(35))
                        SQL = SQL & ",J0191 = " & Val(JD2(36))
                        SQL = SQL & ",J0192 = " & Val(JD2(37))
                        ' Scaled like J0001, so "100000000" is written as 1.
                        SQL = SQL & ",J0193 = " & Val(JD2(38)) / 100000000
                        ' SEL is written as 0 on every UPDATE and INSERT from this method.
                        SQL = SQL & ",SEL = " & "0"
                        ' Today's date is converted to text in the current culture and quoted, the
                        ' same way as NENDO.
                        SQL = SQL & ",CDATE = '" & CDate(Date.Today) & "'"
                        SQL = SQL & " WHERE "        'WHERE区の設定
                        ' Only a row with this exact CHKKEY is changed; the other key columns are
                        ' not part of the condition.
                        SQL = SQL & "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"

                        'UPDATE実行
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then

                            ' Runs only when CInt of ExecuteSql5's result is zero or less, which
                            ' the code takes to mean that no row had the key. If the key already
                            ' exists, nothing is inserted.
                            SQL = ""
                            ' The column list and the value list below must keep the same order
                            ' and count. That is six key columns, J0001, 42 columns from s, 37
                            ' from JD1 and 39 from JD2, then SEL and CDATE, 127 in all. Adding a
                            ' column to one list but not the other shifts every later value into
                            ' the wrong column.
                            SQL = SQL & "Insert Into JISY0834"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",CHKKEY"
                            SQL = SQL & ",J0001"
                            SQL = SQL & ",J0011"
                            SQL = SQL & ",J0012"
                            SQL = SQL & ",J0013"
                            SQL = SQL & ",J0015"
                            SQL = SQL & ",J0016"
                            SQL = SQL & ",J0017"
                            SQL = SQL & ",J0018"
                            SQL = SQL & ",J0019"
                            SQL = SQL & ",J0021"
                            SQL = SQL & ",J0022"
                            SQL = SQL & ",J0023"
                            SQL = SQL & ",J0025"
                            SQL = SQL & ",J0026"
                            SQL = SQL & ",J0027"
                            SQL = SQL & ",J0028"
                            SQL = SQL & ",J0029"
                            SQL = SQL & ",J0031"
                            SQL = SQL & ",J0032"
                            SQL = SQL & ",J0033"
                            SQL = SQL & ",J0035"
                            SQL = SQL & ",J0036"
                            SQL = SQL & ",J0037"
                            SQL = SQL & ",J0038"
                            SQL = SQL & ",J0039"
                            SQL = SQL & ",J0041"
                            SQL = SQL & ",J0042"
                            SQL = SQL & ",J0043"
                            SQL = SQL & ",J0045"
                            SQL = SQL & ",J0046"
                            SQL = SQL & ",J0047"
                            SQL = SQL & ",J0048"
                            SQL = SQL & ",J0049"
                            SQL = SQL & ",J0051"
                            SQL = SQL & ",J0052"
                            SQL = SQL & ",J0053"
                            SQL = SQL & ",J0055"
                            SQL = SQL & ",J0056"
                            SQL = SQL & ",J0057"
                            SQL = SQL & ",J0058"
                            SQL = SQL & ",J0059"
                            SQL = SQL & ",J0061"
                            SQL = SQL & ",J0062"
                            SQL = SQL & ",J0071"
                            SQL = SQL & ",J0072"
                            SQL = SQL & ",J0073"
                            SQL = SQL & ",J0075"
                            SQL = SQL & ",J0076"
                            SQL = SQL & ",J0078"
                            SQL = SQL & ",J0079"
                            SQL = SQL & ",J0081"
                            SQL = SQL & ",J0082"
                            SQL = SQL & ",J0083"
                            SQL = SQL & ",J0085"
                            SQL = SQL & ",J0086"
                            SQL = SQL & ",J0088"
                            SQL = SQL & ",J0089"
                            SQL = SQL & ",J0091"
                            SQL = SQL & ",J0092"
                            SQL = SQL & ",J0093"
                            SQL = SQL & ",J0095"
                            SQL = SQL & ",J0096"
                            SQL = SQL & ",J0098"
                            SQL = SQL & ",J0099"
                            SQL = SQL & ",J0101"
                            SQL = SQL & ",J0102"
                            SQL = SQL & ",J0103"
                            SQL = SQL & ",J0105"
                            SQL = SQL & ",J0106"
                            SQL = SQL & ",J0108"
                            SQL = SQL & ",J0109"
                            SQL = SQL & ",J0111"
                            SQL = SQL & ",J0112"
                            SQL = SQL & ",J0113"
                            SQL = SQL & ",J0115"
                            SQL = SQL & ",J0116"
                            SQL = SQL & ",J0118"
                            SQL = SQL & ",J0119"
                            SQL = SQL & ",J0121"
                            SQL = SQL & ",J0122"
                            SQL = SQL & ",J0131"
                            SQL = SQL & ",J0132"
                            SQL = SQL & ",J0133"
                            SQL = SQL & ",J0135"
                            SQL = SQL & ",J0136"
                            SQL = SQL & ",J0137"
                            SQL = SQL & ",J0138"
                            SQL = SQL & ",J0139"
                            SQL = SQL & ",J0141"
                            SQL = SQL & ",J0142"
                            SQL = SQL & ",J0143"
                            SQL = SQL & ",J0145"
                            SQL = SQL & ",J0146"
                            SQL = SQL & ",J0147"
                            SQL = SQL & ",J0148"
                            SQL = SQL & ",J0149"
                            SQL = SQL & ",J0151"
                            SQL = SQL & ",J0152"
                            SQL = SQL & ",J0161"
                            SQL = SQL & ",J0162"
                            SQL = SQL & ",J0163"
                            SQL = SQL & ",J0165"
                            SQL = SQL & ",J0166"
                            SQL = SQL & ",J0167"
                            SQL = SQL & ",J0168"
                            SQL = SQL & ",J0169"
                            SQL = SQL & ",J0171"
                            SQL = SQL & ",J0172"
                            SQL = SQL & ",J0173"
                            SQL = SQL & ",J0175"
                            SQL = SQL & ",J0176"
                            SQL = SQL & ",J0177"
                            SQL = SQL & ",J0178"
                            SQL = SQL & ",J0179"
                            SQL = SQL & ",J0181"
                            SQL = SQL & ",J0182"
                            SQL = SQL & ",J0191"
                            SQL = SQL & ",J0192"
                            SQL = SQL & ",J0193"
                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"
                            SQL = SQL & ") Values  ("               'INSERT 値設定
                            ' Values mirror the UPDATE: quoted date text for NENDO, null TUKI,
                            ' numeric TCD, three-digit HCD and "00" for DIV.
                            SQL = SQL & " '" & dateSTR & "'"
                            SQL = SQL & ", " & "null"           'TUKI
                            SQL = SQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)           'TCD
                            SQL = SQL & "," & Val(JISYFDW2(2, x1)).ToString("000")           'HCD
                            SQL = SQL & "," & "00"           'DIV
                            ' This is the same escaped key the UPDATE's WHERE clause uses, so a
                            ' later run finds this row by UPDATE instead of inserting it again.
                            SQL = SQL & ",'" & CHKKEY.Replace("'", "''") & "'"

                            ' Same scaling as J0001 in the UPDATE: the value is divided by
                            ' 100,000,000.
                            SQL = SQL & "," & Val(s(0)) / 100000000
                            SQL = SQL & "," & Val(s(1))
                            SQL = SQL & "," & Val(s(2))
                            SQL = SQL & "," & Val(s(3))
                            SQL = SQL & "," & Val(s(4))
                            SQL = SQL & "," & Val(s(5))
                            SQL = SQL & "," & Val(s(6))
                            SQL = SQL & "," & Val(s(7))
                            SQL = SQL & "," & Val(s(8))
                            SQL = SQL & "," & Val(s(9))
                            SQL = SQL & "," & Val(s(10))
                            SQL = SQL & "," & Val(s(11))
                            SQL = SQL & "," & Val(s(12))
                            SQL = SQL & "," & Val(s(13))
                            SQL = SQL & "," & Val(s(14))
                            SQL = SQL & "," & Val(s(15))
                            SQL = SQL & "," & Val(s(16))
                            SQL = SQL & "," & Val(s(17))
                            SQL = SQL & "," & Val(s(18))
                            SQL = SQL & "," & Val(s(19))
                            SQL = SQL & "," & Val(s(20))
                            SQL = SQL & "," & Val(s(21))
                            SQL = SQL & "," & Val(s(22))
                            SQL = SQL & "," & Val(s(23))
                            SQL = SQL & "," & Val(s(24))
                            SQL = SQL & "," & Val(s(25))
                            SQL = SQL & "," & Val(s(26))
                            SQL = SQL & "," & Val(s(27))
                            SQL = SQL & "," & Val(s(28))
                            SQL = SQL & "," & Val(s(29))
                            SQL = SQL & "," & Val(s(30))
                            SQL = SQL & "," & Val(s(31))
                            SQL = SQL & "," & Val(s(32))
                            SQL = SQL & "," & Val(s(33))
                            SQL = SQL & "," & Val(s(34))
                            SQL = SQL & "," & Val(s(35))
                            SQL = SQL & "," & Val(s(36))
                            SQL = SQL & "," & Val(s(37))
                            SQL = SQL & "," & Val(s(38))
                            SQL = SQL & "," & Val(s(39))
                            SQL = SQL & "," & Val(s(40))
                            SQL = SQL & "," & Val(s(41))
                            SQL = SQL & "," & Val(s(42))
                            ' JD1 values begin here, in the order of the J0071 to J0122 column
                            ' names.
                            SQL = SQL & "," & Val(JD1(0))
                            SQL = SQL & "," & Val(JD1(1))
                            SQL = SQL & "," & Val(JD1(2))
                            SQL = SQL & "," & Val(JD1(3))
                            SQL = SQL & "," & Val(JD1(4))
                            SQL = SQL & "," & Val(JD1(5))
                            SQL = SQL & "," & Val(JD1(6))
                            SQL = SQL & "," & Val(JD1(7))
                            SQL = SQL & "," & Val(JD1(8))
                            SQL = SQL & "," & Val(JD1(9))
                            SQL = SQL & "," & Val(JD1(10))
                            SQL = SQL & "," & Val(JD1(11))
                            SQL = SQL & "," & Val(JD1(12))
                            SQL = SQL & "," & Val(JD1(13))
                            SQL = SQL & "," & Val(JD1(14))
                            SQL = SQL & "," & Val(JD1(15))
                            SQL = SQL & "," & Val(JD1(16))
                            SQL = SQL & "," & Val(JD1(17))
                            SQL = SQL & "," & Val(JD1(18))
                            SQL = SQL & "," & Val(JD1(19))
                            SQL = SQL & "," & Val(JD1(20))
                            SQL = SQL & "," & Val(JD1(21))
                            SQL = SQL & "," & Val(JD1(22))
                            SQL = SQL & "," & Val(JD1(23))
                            SQL = SQL & "," & Val(JD1(24))
                            SQL = SQL & "," & Val(JD1(25))
                            SQL = SQL & "," & Val(JD1(26))
                            SQL = SQL & "," & Val(JD1(27))
                            SQL = SQL & "," & Val(JD1(28))
                            SQL = SQL & "," & Val(JD1(29))
                            SQL = SQL & "," & Val(JD1(30))
                            SQL = SQL & "," & Val(JD1(31))
                            SQL = SQL & "," & Val(JD1(32))
                            SQL = SQL & "," & Val(JD1(33))
                            SQL = SQL & "," & Val(JD1(34))
                            SQL = SQL & "," & Val(JD1(35))
                            SQL = SQL & "," & Val(JD1(36))
                            ' JD2 values begin here, matching J0131 to J0193.
                            SQL = SQL & "," & Val(JD2(0))
                            SQL = SQL & "," & Val(JD2(1))
                            SQL = SQL & "," & Val(JD2(2))
                            SQL = SQL & "," & Val(JD2(3))
                            SQL = SQL & "," & Val(JD2(4))
                            SQL = SQL & "," & Val(JD2(5))
                            SQL = SQL & "," & Val(JD2(6))
                            SQL = SQL & "," & Val(JD2(7))
                            SQL = SQL & "," & Val(JD2(8))
                            SQL = SQL & "," & Val(JD2(9))
                            SQL = SQL & "," & Val(JD2(10))
                            SQL = SQL & "," & Val(JD2(11))
                            SQL = SQL & "," & Val(JD2(12))
                            SQL = SQL & "," & Val(JD2(13))
                            SQL = SQL & "," & Val(JD2(14))
                            SQL = SQL & "," & Val(JD2(15))
                            SQL = SQL & "," & Val(JD2(16))
                            SQL = SQL & "," & Val(JD2(17))
                            SQL = SQL & "," & Val(JD2(18))
                            SQL = SQL & "," & Val(JD2(19))
                            SQL = SQL & "," & Val(JD2(20))
                            SQL = SQL & "," & Val(JD2(21))
                            SQL = SQL & "," & Val(JD2(22))
                            SQL = SQL & "," & Val(JD2(23))
                            SQL = SQL & "," & Val(JD2(24))
                            SQL = SQL & "," & Val(JD2(25))
                            SQL = SQL & "," & Val(JD2(26))
                            SQL = SQL & "," & Val(JD2(27))
                            SQL = SQL & "," & Val(JD2(28))
                            SQL = SQL & "," & Val(JD2(29))
                            SQL = SQL & "," & Val(JD2(30))
                            SQL = SQL & "," & Val(JD2(31))
                            SQL = SQL & "," & Val(JD2(32))
                            SQL = SQL & "," & Val(JD2(33))
                            SQL = SQL & "," & Val(JD2(34))
                            SQL = SQL & "," & Val(JD2(35))
                            SQL = SQL & "," & Val(JD2(36))
                            SQL = SQL & "," & Val(JD2(37))
                            ' Last J value, scaled the same way as J0193 in the UPDATE.
                            SQL = SQL & "," & Val(JD2(38)) / 100000000
                            SQL = SQL & "," & "0"           'SEL
                            ' Same culture-formatted date for today as the UPDATE's CDATE.
                            SQL = SQL & ", '" & CDate(Date.Today) & "'"           'CDATE
                            SQL = SQL & ")"

                            'INSERT実行
                            If CInt(dbj.ExecuteSql5(SQL)) > 0 Then
                            End If

                        End If

                    End If

                End If

            Next

        Catch ex As System.Exception
            ' Any error is rethrown with the method name prefixed and the original kept as the
            ' inner exception. This includes a failed date parse, a short JD1 or JD2, or a
            ' database error. Statements already executed for earlier records are not undone here.
            Throw New System.Exception("DJIY07046 " & ex.Message, ex)
        End Try

        ' Reached only when the loop finishes without an exception, including when no record
        ' passed the filters.
        DJIY07046 = True

    End Function


End Class
