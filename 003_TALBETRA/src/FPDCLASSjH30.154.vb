' Copies records of form Y07026 from the two-dimensional work array JISYFDW2 into table JISY0832,
' writing one row per year, TCD and insurer. The loop walks the records held in the array's second
' dimension until it meets a blank year field. For each REC 01 record whose year lies inside the
' caller's range and whose insurer code passes ワーク有, it fetches the REC 02 and REC 03 records with
' the same year, TCD and HCD through ワーク参照1. The three value sets feed one UPDATE keyed on CHKKEY,
' and when that UPDATE's result converts to zero or less an INSERT with the same columns follows.
' JISYFDW2 must be filled before the call.
Option Strict Off

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 情報タブ　Destination編集
    ''' 福祉保険事務所別保険者状況集計表　２の２　２　市町村国保：後期高齢者連会計別内訳表
    ''' </summary>
    Public Function DJIY07026(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result starts as False and becomes True only after the whole loop finishes. An
        ' exception inside the loop is rethrown, not turned into False, so a False result means
        ' only that JISYFDW2 was Nothing.
        DJIY07026 = False

        '↓2017/2/24
        Try
            ' With no work array there is nothing to copy, so the method returns False at once and
            ' builds no statement.
            If JISYFDW2 Is Nothing Then
                DJIY07026 = False
                Exit Function
            End If
            ' One string holds the UPDATE and, when it is needed, the INSERT for each written
            ' record, and it is reset before each statement is built.
            Dim strSql As String = ""
            ' The second dimension indexes records and the first indexes fields, so GetLength(1)
            ' is the record count. Field 0 feeds the year, field 1 the TCD filter of the lookups,
            ' field 2 the insurer code, field 3 the REC type, field 7 the form ID, and fields 8 to
            ' 87 the values.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first record whose field 0 is missing or empty ends the scan, so records
                ' stored after a gap are never read. An array whose first record is blank writes
                ' nothing and still returns True.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' Copies fields 8 through 87 of the current record into an 80-element array, so
                ' row(k) is field k + 8. Only row(0) to row(42) are written below. A first
                ' dimension shorter than 88 raises an exception here, which the Catch wraps.
                Dim row As String() = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), _
                    JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), _
                    JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), _
                    JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), _
                    JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), _
                    JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), _
                    JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), _
                    JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                ' Field 0 is read as a count of years after 2000 and padded to a yyyyMMdd string
                ' on 1 January. For example, "20" gives 2020 and "20200101", while a non-numeric
                ' field gives Val 0 and "20000101".
                Dim 年度文字 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The yyyyMMdd string is cut into year, month and day, parsed as a date and turned
                ' back into text with CStr, so NENDO is in the current culture's date format. This
                ' same text is compared with the range bounds, written to the NENDO column and
                ' parsed again to get the key's year.
                Dim NENDO As String = CStr(DateTime.Parse(年度文字.Substring(0, 4) & "/" & 年度文字.Substring(4, 2) & "/" & 年度文字.Substring(6, 2)))

                ' Only the REC 01 record of form Y07026 starts a write. REC 02 and REC 03 records
                ' fail this test when the loop reaches them, and their values are reached only
                ' through the lookups below.
                If JISYFDW2(7, i) = "Y07026" And JISYFDW2(3, i) = "01" Then
                    ' The bounds are compared with NENDO as strings, not as dates, so they must
                    ' use NENDO's text format for the order to hold. For example, "2020/01/01"
                    ' passes for bounds "2019/01/01" and "2021/01/01", and both bounds are
                    ' inclusive.
                    If g開始年度 <= NENDO And NENDO <= g終了年度 Then
                        'Destination=既定値(事業所統括)
                        Dim TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 'TUKI=null(年月は固定)
                        ' TCD comes from the caller's argument, not from field 1 of the record,
                        ' which only filters the lookups below. DIV is fixed at "00". CHKKEY joins
                        ' the year, six zeros, TCD unpadded, the insurer code and DIV. For NENDO
                        ' 2020/01/01, TCD "13" and insurer "5", the key is "20200000001300500",
                        ' and a TCD of another length changes the key's length.
                        Dim DIV As String = "00" 'HCD必須
                        ' The insurer code goes into the key as three digits, so "5" and "005" give
                        ' the same key.
                        Dim CHKKEY As String = DateTime.Parse(NENDO).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(DIV).ToString("00")
                        ' A record is written only when ワーク有 returns True for its insurer code
                        ' with the arguments 保険者マスタ, HCD and SEL=1. Otherwise it is skipped
                        ' without error and the loop moves on.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' Both arrays are filled by ワーク参照1 from JISYFDW2 records with the same
                            ' form, year, TCD and HCD but REC 02 and REC 03, passing i + 1, the
                            ' position after the current record. The statements read elements 0 to
                            ' 36 of the first and 0 to 38 of the second. A shorter array, or a
                            ' Nothing result, raises an exception that the Catch wraps.
                            Dim 市町村国保加入世帯と人口_国保 As String()
                            Dim 後期高齢者連会計_後期高齢者 As String()
                            市町村国保加入世帯と人口_国保 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            後期高齢者連会計_後期高齢者 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07026 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            '○保険者
                            strSql = ""
                            'Destination
                            strSql += "UPDATE JISY0832"                                                 '福祉保険事務所別保険者状況集計表_Y07026 JISY0832
                            ' The UPDATE rewrites every column, the key columns included, of the
                            ' row whose CHKKEY matches. Running again for the same year, TCD and
                            ' insurer therefore replaces the earlier values.
                            strSql += "   SET "
                            ' NENDO is quoted text in the culture format produced above. TCD, HCD
                            ' and DIV are spliced in unquoted, so "005" and "00" reach the
                            ' database as numeric literals.
                            strSql += "NENDO = '" & NENDO & "'"
                            ' TUKI is always null for this form, in both the UPDATE and the
                            ' INSERT.
                            strSql += ",TUKI = null"
                            strSql += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is written in the same three-digit form that goes into CHKKEY,
                            ' so the column and the key agree.
                            strSql += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            strSql += ",DIV = " & "00"
                            ' The key is set to the same value it is matched on, so it never
                            ' changes through this UPDATE.
                            strSql += ",CHKKEY = '" & CHKKEY & "'"
                            ' Values are spliced in as Val results, so a blank or non-numeric
                            ' field becomes 0. The first value field is divided by 100,000,000
                            ' before writing: for example, 250000000 in the work array becomes
                            ' 2.5.
                            strSql += ",J0001 = " & Val(row(0)) / 100000000
                            ' From here, row(1) to row(42) map in order onto J0011 through J0062.
                            ' The column numbers skip values such as J0014, J0020 and J0024, so an
                            ' element's index does not follow from the column name, and any change
                            ' must keep the UPDATE and INSERT lists aligned.
                            strSql += ",J0011 = " & Val(row(1))
                            strSql += ",J0012 = " & Val(row(2))
                            strSql += ",J0013 = " & Val(row(3))
                            strSql += ",J0015 = " & Val(row(4))
                            strSql += ",J0016 = " & Val(row(5))
                            strSql += ",J0017 = " & Val(row(6))
                            strSql += ",J0018 = " & Val(row(7))
                            strSql += ",J0019 = " & Val(row(8))
                            strSql += ",J0021 = " & Val(row(9))
                            strSql += ",J0022 = " & Val(row(10))
                            strSql += ",J0023 = " & Val(row(11))
                            strSql += ",J0025 = " & Val(row(12))
                            strSql += ",J0026 = " & Val(row(13))
                            strSql += ",J0027 = " & Val(row(14))
                            strSql += ",J0028 = " & Val(row(15))
                            strSql += ",J0029 = " & Val(row(16))
                            strSql += ",J0031 = " & Val(row(17))
                            strSql += ",J0032 = " & Val(row(18))
                            strSql += ",J0033 = " & Val(row(19))
                            strSql += ",J0035 = " & Val(row(20))
                            strSql += ",J0036 = " & Val(row(21))
                            strSql += ",J0037 = " & Val(row(22))
                            strSql += ",J0038 = " & Val(row(23))
                            strSql += ",J0039 = " & Val(row(24))
                            strSql += ",J0041 = " & Val(row(25))
                            strSql += ",J0042 = " & Val(row(26))
                            strSql += ",J0043 = " & Val(row(27))
                            strSql += ",J0045 = " & Val(row(28))
                            strSql += ",J0046 = " & Val(row(29))
                            strSql += ",J0047 = " & Val(row(30))
                            strSql += ",J0048 = " & Val(row(31))
                            strSql += ",J0049 = " & Val(row(32))
                            strSql += ",J0051 = " & Val(row(33))
                            strSql += ",J0052 = " & Val(row(34))
                            strSql += ",J0053 = " & Val(row(35))
                            strSql += ",J0055 = " & Val(row(36))
                            strSql += ",J0056 = " & Val(row(37))
                            strSql += ",J0057 = " & Val(row(38))
                            strSql += ",J0058 = " & Val(row(39))
                            strSql += ",J0059 = " & Val(row(40))
                            strSql += ",J0061 = " & Val(row(41))
                            strSql += ",J0062 = " & Val(row(42))
                            ' The REC 02 values fill J0071 to J0122 in element order 0 to 36,
                            ' again with gaps in the column numbers such as J0074 and J0077.
                            strSql += ",J0071 = " & Val(市町村国保加入世帯と人口_国保(0))
                            strSql += ",J0072 = " & Val(市町村国保加入世帯と人口_国保(1))
                            strSql += ",J0073 = " & Val(市町村国保加入世帯と人口_国保(2))
                            strSql += ",J0075 = " & Val(市町村国保加入世帯と人口_国保(3))
                            strSql += ",J0076 = " & Val(市町村国保加入世帯と人口_国保(4))
                            strSql += ",J0078 = " & Val(市町村国保加入世帯と人口_国保(5))
                            strSql += ",J0079 = " & Val(市町村国保加入世帯と人口_国保(6))
                            strSql += ",J0081 = " & Val(市町村国保加入世帯と人口_国保(7))
                            strSql += ",J0082 = " & Val(市町村国保加入世帯と人口_国保(8))
                            strSql += ",J0083 = " & Val(市町村国保加入世帯と人口_国保(9))
                            strSql += ",J0085 = " & Val(市町村国保加入世帯と人口_国保(10))
                            strSql += ",J0086 = " & Val(市町村国保加入世帯と人口_国保(11))
                            strSql += ",J0088 = " & Val(市町村国保加入世帯と人口_国保(12))
                            strSql += ",J0089 = " & Val(市町村国保加入世帯と人口_国保(13))
                            strSql += ",J0091 = " & Val(市町村国保加入世帯と人口_国保(14))
                            strSql += ",J0092 = " & Val(市町村国保加入世帯と人口_国保(15))
                            strSql += ",J0093 = " & Val(市町村国保加入世帯と人口_国保(16))
                            strSql += ",J0095 = " & Val(市町村国保加入世帯と人口_国保(17))
                            strSql += ",J0096 = " & Val(市町村国保加入世帯と人口_国保(18))
                            strSql += ",J0098 = " & Val(市町村国保加入世帯と人口_国保(19))
                            strSql += ",J0099 = " & Val(市町村国保加入世帯と人口_国保(20))
                            strSql += ",J0101 = " & Val(市町村国保加入世帯と人口_国保(21))
                            strSql += ",J0102 = " & Val(市町村国保加入世帯と人口_国保(22))
                            strSql += ",J0103 = " & Val(市町村国保加入世帯と人口_国保(23))
                            strSql += ",J0105 = " & Val(市町村国保加入世帯と人口_国保(24))
                            strSql += ",J0106 = " & Val(市町村国保加入世帯と人口_国保(25))
                            strSql += ",J0108 = " & Val(市町村国保加入世帯と人口_国保(26))
                            strSql += ",J0109 = " & Val(市町村国保加入世帯と人口_国保(27))
                            strSql += ",J0111 = " & Val(市町村国保加入世帯と人口_国保(28))
                            strSql += ",J0112 = " & Val(市町村国保加入世帯と人口_国保(29))
                            strSql += ",J0113 = " & Val(市町村国保加入世帯と人口_国保(30))
                            strSql += ",J0115 = " & Val(市町村国保加入世帯と人口_国保(31))
                            strSql += ",J0116 = " & Val(市町村国保加入世帯と人口_国保(32))
                            strSql += ",J0118 = " & Val(市町村国保加入世帯と人口_国保(33))
                            strSql += ",J0119 = " & Val(市町村国保加入世帯と人口_国保(34))
                            strSql += ",J0121 = " & Val(市町村国保加入世帯と人口_国保(35))
                            strSql += ",J0122 = " & Val(市町村国保加入世帯と人口_国保(36))
                            ' The REC 03 values fill J0131 to J0193 in element order 0 to 38. The
                            ' numbering jumps from J0152 to J0161 and from J0182 to J0191, so
                            ' element 18 lands in J0161 and element 36 in J0191.
                            strSql += ",J0131 = " & Val(後期高齢者連会計_後期高齢者(0))
                            strSql += ",J0132 = " & Val(後期高齢者連会計_後期高齢者(1))
                            strSql += ",J0133 = " & Val(後期高齢者連会計_後期高齢者(2))
                            strSql += ",J0135 = " & Val(後期高齢者連会計_後期高齢者(3))
                            strSql += ",J0136 = " & Val(後期高齢者連会計_後期高齢者(4))
                            strSql += ",J0137 = " & Val(後期高齢者連会計_後期高齢者(5))
                            strSql += ",J0138 = " & Val(後期高齢者連会計_後期高齢者(6))
                            strSql += ",J0139 = " & Val(後期高齢者連会計_後期高齢者(7))
                            strSql += ",J0141 = " & Val(後期高齢者連会計_後期高齢者(8))
                            strSql += ",J0142 = " & Val(後期高齢者連会計_後期高齢者(9))
                            strSql += ",J0143 = " & Val(後期高齢者連会計_後期高齢者(10))
                            strSql += ",J0145 = " & Val(後期高齢者連会計_後期高齢者(11))
                            strSql += ",J0146 = " & Val(後期高齢者連会計_後期高齢者(12))
                            strSql += ",J0147 = " & Val(後期高齢者連会計_後期高齢者(13))
                            strSql += ",J0148 = " & Val(後期高齢者連会計_後期高齢者(14))
                            strSql += ",J0149 = " & Val(後期高齢者連会計_後期高齢者(15))
                            strSql += ",J0151 = " & Val(後期高齢者連会計_後期高齢者(16))
                            strSql += ",J0152 = " & Val(後期高齢者連会計_後期高齢者(17))
                            strSql += ",J0161 = " & Val(後期高齢者連会計_後期高齢者(18))
                            strSql += ",J0162 = " & Val(後期高齢者連会計_後期高齢者(19))
                            strSql += ",J0163 = " & Val(後期高齢者連会計_後期高齢者(20))
                            strSql += ",J0165 = " & Val(後期高齢者連会計_後期高齢者(21))
                            strSql += ",J0166 = " & Val(後期高齢者連会計_後期高齢者(22))
                            strSql += ",J0167 = " & Val(後期高齢者連会計_後期高齢者(23))
                            strSql += ",J0168 = " & Val(後期高齢者連会計_後期高齢者(24))
                            strSql += ",J0169 = " & Val(後期高齢者連会計_後期高齢者(25))
                            strSql += ",J0171 = " & Val(後期高齢者連会計_後期高齢者(26))
                            strSql += ",J0172 = " & Val(後期高齢者連会計_後期高齢者(27))
                            strSql += ",J0173 = " & Val(後期高齢者連会計_後期高齢者(28))
                            strSql += ",J0175 = " & Val(後期高齢者連会計_後期高齢者(29))
                            strSql += ",J0176 = " & Val(後期高齢者連会計_後期高齢者(30))
                            strSql += ",J0177 = " & Val(後期高齢者連会計_後期高齢者(31))
                            strSql += ",J0178 = " & Val(後期高齢者連会計_後期高齢者(32))
                            strSql += ",J0179 = " & Val(後期高齢者連会計_後期高齢者(33))
                            strSql += ",J0181 = " & Val(後期高齢者連会計_後期高齢者(34))
                            strSql += ",J0182 = " & Val(後期高齢者連会計_後期高齢者(35))
                            strSql += ",J0191 = " & Val(後期高齢者連会計_後期高齢者(36))
                            strSql += ",J0192 = " & Val(後期高齢者連会計_後期高齢者(37))
                            ' Like row(0), the last REC 03 element is divided by 100,000,000, and
                            ' the INSERT applies the same divisor so that both paths store equal
                            ' values.
                            strSql += ",J0193 = " & Val(後期高齢者連会計_後期高齢者(38)) / 100000000
                            ' SEL is reset to 0 on every write, in both the UPDATE and the INSERT.
                            strSql += ",SEL = " & 0
                            ' CDATE gets today's date as quoted text in the current culture's
                            ' format.
                            strSql += ",CDATE = '" & DateTime.Today & "'"
                            strSql += " WHERE "
                            ' The match is on CHKKEY alone, so every JISY0832 row carrying this
                            ' key is overwritten.
                            strSql += "CHKKEY = '" & CHKKEY & "'"
                            ' The result of ExecuteSql5 is converted with CInt. Only a value of
                            ' zero or less leads to the INSERT, so a key already present is
                            ' updated and not inserted twice.
                            If CInt(dbj.ExecuteSql5(strSql)) <= 0 Then

                                ' The INSERT's column list and value list must stay in the same
                                ' order and count, since each value pairs with the column at the
                                ' same position. Both must also match the UPDATE's assignments.
                                strSql = ""
                                strSql += "Insert Into JISY0832"                    '福祉保険事務所別保険者状況集計表_Y07026 JISY0832
                                ' Columns follow the order of the UPDATE's SET clause: the key
                                ' columns, CHKKEY, J0001, the 42 row columns, the 37 REC 02
                                ' columns, the 39 REC 03 columns, then SEL and CDATE.
                                strSql += "  ("
                                strSql += "NENDO"
                                strSql += ",TUKI"
                                strSql += ",TCD"
                                strSql += ",HCD"
                                strSql += ",DIV"
                                strSql += ",CHKKEY"
                                strSql += ",J0001"
                                strSql += ",J0011"
                                strSql += ",J0012"
                                strSql += ",J0013"
                                strSql += ",J0015"
                                strSql += ",J0016"
                                strSql += ",J0017"
                                strSql += ",J0018"
                                strSql += ",J0019"
                                strSql += ",J0021"
                                strSql += ",J0022"
                                strSql += ",J0023"
                                strSql += ",J0025"
                                strSql += ",J0026"
                                strSql += ",J0027"
                                strSql += ",J0028"
                                strSql += ",J0029"
                                strSql += ",J0031"
                                strSql += ",J0032"
                                strSql += ",J0033"
                                strSql += ",J0035"
                                strSql += ",J0036"
                                strSql += ",J0037"
                                strSql += ",J0038"
                                strSql += ",J0039"
                                strSql += ",J0041"
                                strSql += ",J0042"
                                strSql += ",J0043"
                                strSql += ",J0045"
                                strSql += ",J0046"
                                strSql += ",J0047"
                                strSql += ",J0048"
                                strSql += ",J0049"
                                strSql += ",J0051"
                                strSql += ",J0052"
                                strSql += ",J0053"
                                strSql += ",J0055"
                                strSql += ",J0056"
                                strSql += ",J0057"
                                strSql += ",J0058"
                                strSql += ",J0059"
                                strSql += ",J0061"
                                strSql += ",J0062"
                                ' The REC 02 columns begin here and pair with the values starting
                                ' at element 0 of the REC 02 array.
                                strSql += ",J0071"
                                strSql += ",J0072"
                                strSql += ",J0073"
                                strSql += ",J0075"
                                strSql += ",J0076"
                                strSql += ",J0078"
                                strSql += ",J0079"
                                strSql += ",J0081"
                                strSql += ",J0082"
                                strSql += ",J0083"
                                strSql += ",J0085"
                                strSql += ",J0086"
                                strSql += ",J0088"
                                strSql += ",J0089"
                                strSql += ",J0091"
                                strSql += ",J0092"
                                strSql += ",J0093"
                                strSql += ",J0095"
                                strSql += ",J0096"
                                strSql += ",J0098"
                                strSql += ",J0099"
                                strSql += ",J0101"
                                strSql += ",J0102"
                                strSql += ",J0103"
                                strSql += ",J0105"
                                strSql += ",J0106"
                                strSql += ",J0108"
                                strSql += ",J0109"
                                strSql += ",J0111"
                                strSql += ",J0112"
                                strSql += ",J0113"
                                strSql += ",J0115"
                                strSql += ",J0116"
                                strSql += ",J0118"
                                strSql += ",J0119"
                                strSql += ",J0121"
                                strSql += ",J0122"
                                ' The REC 03 columns begin here and pair with the values starting
                                ' at element 0 of the REC 03 array.
                                strSql += ",J0131"
                                strSql += ",J0132"
                                strSql += ",J0133"
                                strSql += ",J0135"
                                strSql += ",J0136"
                                strSql += ",J0137"
                                strSql += ",J0138"
                                strSql += ",J0139"
                                strSql += ",J0141"
                                strSql += ",J0142"
                                strSql += ",J0143"
                                strSql += ",J0145"
                                strSql += ",J0146"
                                strSql += ",J0147"
                                strSql += ",J0148"
                                strSql += ",J0149"
                                strSql += ",J0151"
                                strSql += ",J0152"
                                strSql += ",J0161"
                                strSql += ",J0162"
                                strSql += ",J0163"
                                strSql += ",J0165"
                                strSql += ",J0166"
                                strSql += ",J0167"
                                strSql += ",J0168"
                                strSql += ",J0169"
                                strSql += ",J0171"
                                strSql += ",J0172"
                                strSql += ",J0173"
                                strSql += ",J0175"
                                strSql += ",J0176"
                                strSql += ",J0177"
                                strSql += ",J0178"
                                strSql += ",J0179"
                                strSql += ",J0181"
                                strSql += ",J0182"
                                strSql += ",J0191"
                                strSql += ",J0192"
                                strSql += ",J0193"
                                strSql += ",SEL"
                                strSql += ",CDATE"
                                ' Values follow in column order. NENDO is quoted and TUKI is the
                                ' literal null, as in the UPDATE.
                                strSql += ") Values  ("
                                strSql += " '" & NENDO & "'"
                                strSql += ", " & "null"
                                ' As in the UPDATE, TCD is the caller's argument spliced in
                                ' unquoted, not field 1 of the record.
                                strSql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                ' This is the same three-digit insurer code used in CHKKEY and the
                                ' UPDATE.
                                strSql += "," & Val(JISYFDW2(2, i)).ToString("000")
                                strSql += "," & "00"
                                ' Storing the CHKKEY that the UPDATE searched for lets a later run
                                ' for the same year, TCD and insurer update this row rather than
                                ' insert another.
                                strSql += ",'" & CHKKEY & "'"
                                ' The first value field is scaled exactly as in the UPDATE, so
                                ' 250000000 is stored as 2.5 on either path.
                                strSql += "," & Val(row(0)) / 100000000
                                strSql += "," & Val(row(1))
                                strSql += "," & Val(row(2))
                                strSql += "," & Val(row(3))
                                strSql += "," & Val(row(4))
                                strSql += "," & Val(row(5))
                                strSql += "," & Val(row(6))
                                strSql += "," & Val(row(7))
                                strSql += "," & Val(row(8))
                                strSql += "," & Val(row(9))
                                strSql += "," & Val(row(10))
                                strSql += "," & Val(row(11))
                                strSql += "," & Val(row(12))
                                strSql += "," & Val(row(13))
                                strSql += "," & Val(row(14))
                                strSql += "," & Val(row(15))
                                strSql += "," & Val(row(16))
                                strSql += "," & Val(row(17))
                                strSql += "," & Val(row(18))
                                strSql += "," & Val(row(19))
                                strSql += "," & Val(row(20))
                                strSql += "," & Val(row(21))
                                strSql += "," & Val(row(22))
                                strSql += "," & Val(row(23))
                                strSql += "," & Val(row(24))
                                strSql += "," & Val(row(25))
                                strSql += "," & Val(row(26))
                                strSql += "," & Val(row(27))
                                strSql += "," & Val(row(28))
                                strSql += "," & Val(row(29))
                                strSql += "," & Val(row(30))
                                strSql += "," & Val(row(31))
                                strSql += "," & Val(row(32))
                                strSql += "," & Val(row(33))
                                strSql += "," & Val(row(34))
                                strSql += "," & Val(row(35))
                                strSql += "," & Val(row(36))
                                strSql += "," & Val(row(37))
                                strSql += "," & Val(row(38))
                                strSql += "," & Val(row(39))
                                strSql += "," & Val(row(40))
                                strSql += "," & Val(row(41))
                                strSql += "," & Val(row(42))
                                ' The REC 02 values begin here, element 0 pairing with J0071.
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(0))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(1))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(2))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(3))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(4))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(5))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(6))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(7))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(8))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(9))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(10))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(11))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(12))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(13))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(14))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(15))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(16))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(17))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(18))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(19))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(20))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(21))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(22))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(23))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(24))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(25))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(26))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(27))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(28))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(29))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(30))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(31))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(32))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(33))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(34))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(35))
                                strSql += "," & Val(市町村国保加入世帯と人口_国保(36))
                                ' The REC 03 values begin here, element 0 pairing with J0131.
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(0))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(1))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(2))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(3))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(4))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(5))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(6))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(7))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(8))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(9))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(10))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(11))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(12))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(13))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(14))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(15))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(16))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(17))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(18))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(19))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(20))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(21))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(22))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(23))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(24))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(25))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(26))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(27))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(28))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(29))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(30))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(31))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(32))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(33))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(34))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(35))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(36))
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(37))
                                ' This uses the same divisor as the UPDATE for element 38, so
                                ' J0193 holds the same value whichever statement writes it.
                                strSql += "," & Val(後期高齢者連会計_後期高齢者(38)) / 100000000
                                ' SEL 0 and today's date for CDATE match the UPDATE.
                                strSql += "," & "0"
                                strSql += ", '" & DateTime.Today & "'"
                                strSql += ")"
                                ' Whatever the INSERT's result, the loop goes on to the next
                                ' record; only an exception stops it.
                                If CInt(dbj.ExecuteSql5(strSql)) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure in the loop, from parsing, indexing, the lookups or the database, is
            ' rethrown with the method name prefixed and the original exception kept as the inner
            ' exception, so the caller sees which form failed.
            Throw New Exception("DJIY07026 " & ex.Message, ex)
        End Try

        ' This is reached only when the loop ends without an exception, including when no record
        ' matched the form, the year range or the insurer check.
        DJIY07026 = True '成功
        Exit Function
        ''↑2017/2/24

    End Function
End Class
