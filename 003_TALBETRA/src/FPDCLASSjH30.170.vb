' Copies per-insurer figures from the shared two-dimensional work array JISYFDW2 into table
' JISY08K7 for one form (g様式), one year range and one division code (g区分). DJIY070321 walks the
' array record by record and keeps only rows of the requested form whose column 3 is "01" and
' whose year falls inside the range. For each kept row whose insurer code passes the ワーク有 check
' against 保険者マスタ, it fetches two companion arrays through ワーク参照1 using the same year, prefecture
' and insurer. It then builds one UPDATE keyed on KBN and CHKKEY, and runs an INSERT only when
' that UPDATE reports no affected row. DJIY070321_SqlText doubles single quotes in the text values
' placed inside quoted SQL literals.
Partial Public Class FPDCLASSjH30

    '********************************************************************************************
    '　機能:      レセプト別NDBレセプト（様式２－３）情報設定用
    '　戻値:      True:成功 False:失敗
    '********************************************************************************************
    Public Function DJIY070321(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        ' The result starts as False and becomes True only after the whole loop finishes without
        ' an exception; the early exit for a missing array leaves it False.
        Dim iRet As Boolean = False
        Dim strSQL As String = ""
        Try
            ' When the work array was never filled, the method returns False without touching the
            ' database and without raising an error, so callers must check the return value.
            If JISYFDW2 Is Nothing Then
                iRet = False
                GoTo DJIY070321_End
            End If

            ' The second dimension indexes records and the first indexes fields, so GetLength(1)
            ' is the record count and JISYFDW2(field, i) reads one field of record i.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record with an empty or Nothing column 0 ends the scan, so records
                ' must be packed from index 0; anything stored after a blank record is never read.
                If JISYFDW2(0, i) Is Nothing = True OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' REC01(k) is field k + 8 of the current record, so REC01(0) is column 8 and
                ' REC01(43) is column 51; only indices 0 to 43 are written to the table below.
                Dim REC01() As String = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i),
                                         JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i),
                                         JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i),
                                         JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i),
                                         JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i),
                                         JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i),
                                         JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i),
                                         JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}
                ' REC02 and REC03 are assigned only inside the insurer check, and every read of
                ' them happens in that same branch.
                Dim REC02() As String
                Dim REC03() As String

                ' Column 0 holds a two-digit year offset; for example "18" gives Val 18, plus 2000
                ' is 2018, formatted "2018" and followed by "0101" to make "20180101". Blank or
                ' non-numeric text would give Val 0, but the check above has already skipped blank
                ' records.
                Dim 処理年 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The eight-digit text is split into "2018/01/01" and parsed, then CStr turns the
                ' Date back into text using the current culture's short date format, so the exact
                ' string depends on the machine's regional settings.
                Dim 処理年月 As String = CStr(Date.Parse(処理年.Substring(0, 4) & "/" & 処理年.Substring(4, 2) & "/" & 処理年.Substring(6, 2)))

                ' The year test compares strings, not dates, so g開始年度 and g終了年度 must be in the
                ' same text format that CStr produced above for the ordering to hold. All four
                ' conditions must be true; records for other forms or with a column 3 other than
                ' "01" are skipped entirely.
                If JISYFDW2(7, i) = g様式 And JISYFDW2(3, i) = "01" And 処理年月 >= g開始年度 And 処理年月 <= g終了年度 Then
                    ' The stored prefecture code and the key come from the parameter, not from
                    ' column 1 of the record; column 1 is used only to filter the companion
                    ' lookups below.
                    Dim KEY_TCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Integer.Parse("00") gives 0, which ToString("00") turns back into "00" at
                    ' the end of CHKKEY, so every key generated here ends in "00".
                    Dim KEY_HCD As String = "00"
                    Dim KEY_KBN As String = g区分
                    ' With year 2018, prefecture "13" and insurer "001" the key is
                    ' "20180000001300100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim KEY_CHKKEY As String = Date.Parse(処理年月).ToString("yyyy") & "000000" & KEY_TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(KEY_HCD).ToString("00")
                    ' Nothing is written for a record unless ワーク有 returns True for its insurer
                    ' code (column 2) against 保険者マスタ, field HCD, with the condition SEL=1; other
                    ' records pass silently without any error.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' The filter is built from the record's raw text for NENDO, TCD and HCD,
                        ' and the search is given i + 1 as its starting point. The returned array
                        ' must have at least 38 entries (indices 0 to 37 are read); a shorter
                        ' array raises an index error that the Catch block rethrows.
                        REC02 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' Same lookup for the third record set; at least 39 entries are needed
                        ' because indices 0 to 38 are read.
                        REC03 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        '----- JISY08K7 更新 ------------------------------------------------
                        strSQL = ""
                        ' The UPDATE runs first and the INSERT only when it changes nothing, so
                        ' running the method twice for the same data rewrites the same row instead
                        ' of adding a duplicate, as long as KBN and CHKKEY stay the same.
                        strSQL = strSQL & "UPDATE JISY08K7"
                        strSQL = strSQL & "   SET "
                        ' NENDO receives the culture-formatted date text built above, quoted as a
                        ' string literal.
                        strSQL = strSQL & "NENDO = '" & 処理年月 & "'"
                        strSQL = strSQL & ",TUKI = null"
                        ' Val drops leading zeros and writes the prefecture unquoted, so "05" is
                        ' stored as 5, while CHKKEY keeps the original text "05".
                        strSQL = strSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The insurer code is zero-padded to three digits and written unquoted,
                        ' for example "5" becomes 005.
                        strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV is a fixed literal for every row this method writes; the INSERT path
                        ' uses the same value.
                        strSQL = strSQL & ",DIV = 00"
                        ' KBN is set to the same division code used in the WHERE clause, so the
                        ' updated row still matches its own key afterwards.
                        strSQL = strSQL & ",KBN = '" & DJIY070321_SqlText(g区分) & "'"
                        strSQL = strSQL & ",CHKKEY = '" & DJIY070321_SqlText(KEY_CHKKEY) & "'"
                        ' Val turns blank or non-numeric text into 0 and the result is divided by
                        ' 100000000; for example "250000000" becomes 2.5. J0193 is scaled the same
                        ' way, and all the other figures are written unscaled.
                        strSQL = strSQL & ",J0001 = " & Val(REC01(0)) / 100000000
                        ' Each J column takes Val of one field, so a blank field becomes 0 and
                        ' text such as "12abc" becomes 12; no value is quoted.
                        strSQL = strSQL & ",J0011 = " & Val(REC01(1))
                        strSQL = strSQL & ",J0012 = " & Val(REC01(2))
                        strSQL = strSQL & ",J0013 = " & Val(REC01(3))
                        strSQL = strSQL & ",J0015 = " & Val(REC01(4))
                        strSQL = strSQL & ",J0016 = " & Val(REC01(5))
                        strSQL = strSQL & ",J0017 = " & Val(REC01(6))
                        strSQL = strSQL & ",J0018 = " & Val(REC01(7))
                        strSQL = strSQL & ",J0019 = " & Val(REC01(8))
                        strSQL = strSQL & ",J0021 = " & Val(REC01(9))
                        strSQL = strSQL & ",J0022 = " & Val(REC01(10))
                        strSQL = strSQL & ",J0023 = " & Val(REC01(11))
                        strSQL = strSQL & ",J0025 = " & Val(REC01(12))
                        strSQL = strSQL & ",J0026 = " & Val(REC01(13))
                        strSQL = strSQL & ",J0027 = " & Val(REC01(14))
                        strSQL = strSQL & ",J0028 = " & Val(REC01(15))
                        strSQL = strSQL & ",J0029 = " & Val(REC01(16))
                        strSQL = strSQL & ",J0031 = " & Val(REC01(17))
                        strSQL = strSQL & ",J0032 = " & Val(REC01(18))
                        strSQL = strSQL & ",J0033 = " & Val(REC01(19))
                        strSQL = strSQL & ",J0035 = " & Val(REC01(20))
                        strSQL = strSQL & ",J0036 = " & Val(REC01(21))
                        strSQL = strSQL & ",J0037 = " & Val(REC01(22))
                        strSQL = strSQL & ",J0038 = " & Val(REC01(23))
                        strSQL = strSQL & ",J0039 = " & Val(REC01(24))
                        strSQL = strSQL & ",J0041 = " & Val(REC01(25))
                        strSQL = strSQL & ",J0042 = " & Val(REC01(26))
                        strSQL = strSQL & ",J0043 = " & Val(REC01(27))
                        strSQL = strSQL & ",J0045 = " & Val(REC01(28))
                        strSQL = strSQL & ",J0046 = " & Val(REC01(29))
                        strSQL = strSQL & ",J0047 = " & Val(REC01(30))
                        strSQL = strSQL & ",J0048 = " & Val(REC01(31))
                        strSQL = strSQL & ",J0049 = " & Val(REC01(32))
                        strSQL = strSQL & ",J0051 = " & Val(REC01(33))
                        strSQL = strSQL & ",J0052 = " & Val(REC01(34))
                        strSQL = strSQL & ",J0053 = " & Val(REC01(35))
                        strSQL = strSQL & ",J0055 = " & Val(REC01(36))
                        strSQL = strSQL & ",J0056 = " & Val(REC01(37))
                        strSQL = strSQL & ",J0057 = " & Val(REC01(38))
                        strSQL = strSQL & ",J0058 = " & Val(REC01(39))
                        strSQL = strSQL & ",J0059 = " & Val(REC01(40))
                        strSQL = strSQL & ",J0061 = " & Val(REC01(41))
                        strSQL = strSQL & ",J0062 = " & Val(REC01(42))
                        strSQL = strSQL & ",J0063 = " & Val(REC01(43))
                        ' REC02 indices 0 to 37 map in order onto the J0071 to J0123 columns. The
                        ' column numbers skip some values, so the index and the column number do
                        ' not follow a fixed offset.
                        strSQL = strSQL & ",J0071 = " & Val(REC02(0))
                        strSQL = strSQL & ",J0072 = " & Val(REC02(1))
                        strSQL = strSQL & ",J0073 = " & Val(REC02(2))
                        strSQL = strSQL & ",J0075 = " & Val(REC02(3))
                        strSQL = strSQL & ",J0076 = " & Val(REC02(4))
                        strSQL = strSQL & ",J0078 = " & Val(REC02(5))
                        strSQL = strSQL & ",J0079 = " & Val(REC02(6))
                        strSQL = strSQL & ",J0081 = " & Val(REC02(7))
                        strSQL = strSQL & ",J0082 = " & Val(REC02(8))
                        strSQL = strSQL & ",J0083 = " & Val(REC02(9))
                        strSQL = strSQL & ",J0085 = " & Val(REC02(10))
                        strSQL = strSQL & ",J0086 = " & Val(REC02(11))
                        strSQL = strSQL & ",J0088 = " & Val(REC02(12))
                        strSQL = strSQL & ",J0089 = " & Val(REC02(13))
                        strSQL = strSQL & ",J0091 = " & Val(REC02(14))
                        strSQL = strSQL & ",J0092 = " & Val(REC02(15))
                        strSQL = strSQL & ",J0093 = " & Val(REC02(16))
                        strSQL = strSQL & ",J0095 = " & Val(REC02(17))
                        strSQL = strSQL & ",J0096 = " & Val(REC02(18))
                        strSQL = strSQL & ",J0098 = " & Val(REC02(19))
                        strSQL = strSQL & ",J0099 = " & Val(REC02(20))
                        strSQL = strSQL & ",J0101 = " & Val(REC02(21))
                        strSQL = strSQL & ",J0102 = " & Val(REC02(22))
                        strSQL = strSQL & ",J0103 = " & Val(REC02(23))
                        strSQL = strSQL & ",J0105 = " & Val(REC02(24))
                        strSQL = strSQL & ",J0106 = " & Val(REC02(25))
                        strSQL = strSQL & ",J0108 = " & Val(REC02(26))
                        strSQL = strSQL & ",J0109 = " & Val(REC02(27))
                        strSQL = strSQL & ",J0111 = " & Val(REC02(28))
                        strSQL = strSQL & ",J0112 = " & Val(REC02(29))
                        strSQL = strSQL & ",J0113 = " & Val(REC02(30))
                        strSQL = strSQL & ",J0115 = " & Val(REC02(31))
                        strSQL = strSQL & ",J0116 = " & Val(REC02(32))
                        strSQL = strSQL & ",J0118 = " & Val(REC02(33))
                        strSQL = strSQL & ",J0119 = " & Val(REC02(34))
                        strSQL = strSQL & ",J0121 = " & Val(REC02(35))
                        strSQL = strSQL & ",J0122 = " & Val(REC02(36))
                        strSQL = strSQL & ",J0123 = " & Val(REC02(37))
                        ' REC03 indices 0 to 38 map in order onto J0131 to J0193, again with gaps
                        ' in the column numbers.
                        strSQL = strSQL & ",J0131 = " & Val(REC03(0))
                        strSQL = strSQL & ",J0132 = " & Val(REC03(1))
                        strSQL = strSQL & ",J0133 = " & Val(REC03(2))
                        strSQL = strSQL & ",J0135 = " & Val(REC03(3))
                        strSQL = strSQL & ",J0136 = " & Val(REC03(4))
                        strSQL = strSQL & ",J0137 = " & Val(REC03(5))
                        strSQL = strSQL & ",J0138 = " & Val(REC03(6))
                        strSQL = strSQL & ",J0139 = " & Val(REC03(7))
                        strSQL = strSQL & ",J0141 = " & Val(REC03(8))
                        strSQL = strSQL & ",J0142 = " & Val(REC03(9))
                        strSQL = strSQL & ",J0143 = " & Val(REC03(10))
                        strSQL = strSQL & ",J0145 = " & Val(REC03(11))
                        strSQL = strSQL & ",J0146 = " & Val(REC03(12))
                        strSQL = strSQL & ",J0147 = " & Val(REC03(13))
                        strSQL = strSQL & ",J0148 = " & Val(REC03(14))
                        strSQL = strSQL & ",J0149 = " & Val(REC03(15))
                        strSQL = strSQL & ",J0151 = " & Val(REC03(16))
                        strSQL = strSQL & ",J0152 = " & Val(REC03(17))
                        strSQL = strSQL & ",J0161 = " & Val(REC03(18))
                        strSQL = strSQL & ",J0162 = " & Val(REC03(19))
                        strSQL = strSQL & ",J0163 = " & Val(REC03(20))
                        strSQL = strSQL & ",J0165 = " & Val(REC03(21))
                        strSQL = strSQL & ",J0166 = " & Val(REC03(22))
                        strSQL = strSQL & ",J0167 = " & Val(REC03(23))
                        strSQL = strSQL & ",J0168 = " & Val(REC03(24))
                        strSQL = strSQL & ",J0169 = " & Val(REC03(25))
                        strSQL = strSQL & ",J0171 = " & Val(REC03(26))
                        strSQL = strSQL & ",J0172 = " & Val(REC03(27))
                        strSQL = strSQL & ",J0173 = " & Val(REC03(28))
                        strSQL = strSQL & ",J0175 = " & Val(REC03(29))
                        strSQL = strSQL & ",J0176 = " & Val(REC03(30))
                        strSQL = strSQL & ",J0177 = " & Val(REC03(31))
                        strSQL = strSQL & ",J0178 = " & Val(REC03(32))
                        strSQL = strSQL & ",J0179 = " & Val(REC03(33))
                        strSQL = strSQL & ",J0181 = " & Val(REC03(34))
                        strSQL = strSQL & ",J0182 = " & Val(REC03(35))
                        strSQL = strSQL & ",J0191 = " & Val(REC03(36))
                        strSQL = strSQL & ",J0192 = " & Val(REC03(37))
                        ' This is the second scaled column; for example "150000000" becomes 1.5.
                        strSQL = strSQL & ",J0193 = " & Val(REC03(38)) / 100000000
                        ' Every written row gets SEL reset to 0, both on UPDATE and on INSERT.
                        strSQL = strSQL & ",SEL = 0"
                        ' Today's date is embedded as culture-formatted text inside quotes, like
                        ' NENDO.
                        strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                        strSQL = strSQL & " WHERE "
                        ' KBN together with CHKKEY identifies the row. Since CHKKEY encodes the
                        ' year, the prefecture and the three-digit insurer, each division gets one
                        ' row per year, prefecture and insurer.
                        strSQL = strSQL & "KBN = '" & DJIY070321_SqlText(KEY_KBN) & "'"
                        strSQL = strSQL & " AND CHKKEY = '" & DJIY070321_SqlText(KEY_CHKKEY) & "'"
                        ' CInt converts whatever ExecuteSql5 returns; a count of zero or less
                        ' means no existing row matched, so the INSERT branch builds a new row. A
                        ' return value that cannot be converted throws and ends the whole run
                        ' through the Catch block.
                        If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                            '----- JISY08K7 作成 ------------------------------------------------
                            strSQL = ""
                            ' The column list here and the value list starting at the Values
                            ' clause must stay in the same order and have the same length. Adding
                            ' or removing a column means editing the UPDATE, this list and the
                            ' value list together.
                            strSQL = strSQL & "Insert Into JISY08K7"
                            strSQL = strSQL & "  ("
                            strSQL = strSQL & "NENDO"
                            strSQL = strSQL & ",TUKI"
                            strSQL = strSQL & ",TCD"
                            strSQL = strSQL & ",HCD"
                            strSQL = strSQL & ",DIV"
                            strSQL = strSQL & ",KBN"
                            strSQL = strSQL & ",CHKKEY"
                            strSQL = strSQL & ",J0001"
                            strSQL = strSQL & ",J0011"
                            strSQL = strSQL & ",J0012"
                            strSQL = strSQL & ",J0013"
                            strSQL = strSQL & ",J0015"
                            strSQL = strSQL & ",J0016"
                            strSQL = strSQL & ",J0017"
                            strSQL = strSQL & ",J0018"
                            strSQL = strSQL & ",J0019"
                            strSQL = strSQL & ",J0021"
                            strSQL = strSQL & ",J0022"
                            strSQL = strSQL & ",J0023"
                            strSQL = strSQL & ",J0025"
                            strSQL = strSQL & ",J0026"
                            strSQL = strSQL & ",J0027"
                            strSQL = strSQL & ",J0028"
                            strSQL = strSQL & ",J0029"
                            strSQL = strSQL & ",J0031"
                            strSQL = strSQL & ",J0032"
                            strSQL = strSQL & ",J0033"
                            strSQL = strSQL & ",J0035"
                            strSQL = strSQL & ",J0036"
                            strSQL = strSQL & ",J0037"
                            strSQL = strSQL & ",J0038"
                            strSQL = strSQL & ",J0039"
                            strSQL = strSQL & ",J0041"
                            strSQL = strSQL & ",J0042"
                            strSQL = strSQL & ",J0043"
                            strSQL = strSQL & ",J0045"
                            strSQL = strSQL & ",J0046"
                            strSQL = strSQL & ",J0047"
                            strSQL = strSQL & ",J0048"
                            strSQL = strSQL & ",J0049"
                            strSQL = strSQL & ",J0051"
                            strSQL = strSQL & ",J0052"
                            strSQL = strSQL & ",J0053"
                            strSQL = strSQL & ",J0055"
                            strSQL = strSQL & ",J0056"
                            strSQL = strSQL & ",J0057"
                            strSQL = strSQL & ",J0058"
                            strSQL = strSQL & ",J0059"
                            strSQL = strSQL & ",J0061"
                            strSQL = strSQL & ",J0062"
                            strSQL = strSQL & ",J0063"
                            strSQL = strSQL & ",J0071"
                            strSQL = strSQL & ",J0072"
                            strSQL = strSQL & ",J0073"
                            strSQL = strSQL & ",J0075"
                            strSQL = strSQL & ",J0076"
                            strSQL = strSQL & ",J0078"
                            strSQL = strSQL & ",J0079"
                            strSQL = strSQL & ",J0081"
                            strSQL = strSQL & ",J0082"
                            strSQL = strSQL & ",J0083"
                            strSQL = strSQL & ",J0085"
                            strSQL = strSQL & ",J0086"
                            strSQL = strSQL & ",J0088"
                            strSQL = strSQL & ",J0089"
                            strSQL = strSQL & ",J0091"
                            strSQL = strSQL & ",J0092"
                            strSQL = strSQL & ",J0093"
                            strSQL = strSQL & ",J0095"
                            strSQL = strSQL & ",J0096"
                            strSQL = strSQL & ",J0098"
                            strSQL = strSQL & ",J0099"
                            strSQL = strSQL & ",J0101"
                            strSQL = strSQL & ",J0102"
                            strSQL = strSQL & ",J0103"
                            strSQL = strSQL & ",J0105"
                            strSQL = strSQL & ",J0106"
                            strSQL = strSQL & ",J0108"
                            strSQL = strSQL & ",J0109"
                            strSQL = strSQL & ",J0111"
                            strSQL = strSQL & ",J0112"
                            strSQL = strSQL & ",J0113"
                            strSQL = strSQL & ",J0115"
                            strSQL = strSQL & ",J0116"
                            strSQL = strSQL & ",J0118"
                            strSQL = strSQL & ",J0119"
                            strSQL = strSQL & ",J0121"
                            strSQL = strSQL & ",J0122"
                            strSQL = strSQL & ",J0123"
                            strSQL = strSQL & ",J0131"
                            strSQL = strSQL & ",J0132"
                            strSQL = strSQL & ",J0133"
                            strSQL = strSQL & ",J0135"
                            strSQL = strSQL & ",J0136"
                            strSQL = strSQL & ",J0137"
                            strSQL = strSQL & ",J0138"
                            strSQL = strSQL & ",J0139"
                            strSQL = strSQL & ",J0141"
                            strSQL = strSQL & ",J0142"
                            strSQL = strSQL & ",J0143"
                            strSQL = strSQL & ",J0145"
                            strSQL = strSQL & ",J0146"
                            strSQL = strSQL & ",J0147"
                            strSQL = strSQL & ",J0148"
                            strSQL = strSQL & ",J0149"
                            strSQL = strSQL & ",J0151"
                            strSQL = strSQL & ",J0152"
                            strSQL = strSQL & ",J0161"
                            strSQL = strSQL & ",J0162"
                            strSQL = strSQL & ",J0163"
                            strSQL = strSQL & ",J0165"
                            strSQL = strSQL & ",J0166"
                            strSQL = strSQL & ",J0167"
                            strSQL = strSQL & ",J0168"
                            strSQL = strSQL & ",J0169"
                            strSQL = strSQL & ",J0171"
                            strSQL = strSQL & ",J0172"
                            strSQL = strSQL & ",J0173"
                            strSQL = strSQL & ",J0175"
                            strSQL = strSQL & ",J0176"
                            strSQL = strSQL & ",J0177"
                            strSQL = strSQL & ",J0178"
                            strSQL = strSQL & ",J0179"
                            strSQL = strSQL & ",J0181"
                            strSQL = strSQL & ",J0182"
                            strSQL = strSQL & ",J0191"
                            strSQL = strSQL & ",J0192"
                            strSQL = strSQL & ",J0193"
                            strSQL = strSQL & ",SEL"
                            strSQL = strSQL & ",CDATE"
                            strSQL = strSQL & ") Values  ("
                            ' The values repeat the UPDATE's expressions in the same order: NENDO
                            ' text, a null TUKI, the prefecture, the padded insurer code, DIV, KBN
                            ' and CHKKEY.
                            strSQL = strSQL & " '" & 処理年月 & "'"
                            strSQL = strSQL & ", " & "null"
                            strSQL = strSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            strSQL = strSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV is written as the same unquoted literal the UPDATE uses.
                            strSQL = strSQL & "," & "00"
                            strSQL = strSQL & ", '" & DJIY070321_SqlText(g区分) & "'"
                            strSQL = strSQL & ",'" & DJIY070321_SqlText(KEY_CHKKEY) & "'"
                            ' J0001 uses the same 100000000 scaling as in the UPDATE, so both
                            ' paths store the same value.
                            strSQL = strSQL & "," & Val(REC01(0)) / 100000000
                            strSQL = strSQL & "," & Val(REC01(1))
                            strSQL = strSQL & "," & Val(REC01(2))
                            strSQL = strSQL & "," & Val(REC01(3))
                            strSQL = strSQL & "," & Val(REC01(4))
                            strSQL = strSQL & "," & Val(REC01(5))
                            strSQL = strSQL & "," & Val(REC01(6))
                            strSQL = strSQL & "," & Val(REC01(7))
                            strSQL = strSQL & "," & Val(REC01(8))
                            strSQL = strSQL & "," & Val(REC01(9))
                            strSQL = strSQL & "," & Val(REC01(10))
                            strSQL = strSQL & "," & Val(REC01(11))
                            strSQL = strSQL & "," & Val(REC01(12))
                            strSQL = strSQL & "," & Val(REC01(13))
                            strSQL = strSQL & "," & Val(REC01(14))
                            strSQL = strSQL & "," & Val(REC01(15))
                            strSQL = strSQL & "," & Val(REC01(16))
                            strSQL = strSQL & "," & Val(REC01(17))
                            strSQL = strSQL & "," & Val(REC01(18))
                            strSQL = strSQL & "," & Val(REC01(19))
                            strSQL = strSQL & "," & Val(REC01(20))
                            strSQL = strSQL & "," & Val(REC01(21))
                            strSQL = strSQL & "," & Val(REC01(22))
                            strSQL = strSQL & "," & Val(REC01(23))
                            strSQL = strSQL & "," & Val(REC01(24))
                            strSQL = strSQL & "," & Val(REC01(25))
                            strSQL = strSQL & "," & Val(REC01(26))
                            strSQL = strSQL & "," & Val(REC01(27))
                            strSQL = strSQL & "," & Val(REC01(28))
                            strSQL = strSQL & "," & Val(REC01(29))
                            strSQL = strSQL & "," & Val(REC01(30))
                            strSQL = strSQL & "," & Val(REC01(31))
                            strSQL = strSQL & "," & Val(REC01(32))
                            strSQL = strSQL & "," & Val(REC01(33))
                            strSQL = strSQL & "," & Val(REC01(34))
                            strSQL = strSQL & "," & Val(REC01(35))
                            strSQL = strSQL & "," & Val(REC01(36))
                            strSQL = strSQL & "," & Val(REC01(37))
                            strSQL = strSQL & "," & Val(REC01(38))
                            strSQL = strSQL & "," & Val(REC01(39))
                            strSQL = strSQL & "," & Val(REC01(40))
                            strSQL = strSQL & "," & Val(REC01(41))
                            strSQL = strSQL & "," & Val(REC01(42))
                            strSQL = strSQL & "," & Val(REC01(43))
                            ' REC02 values follow directly after REC01(43), in the same order as
                            ' J0071 to J0123 in the column list.
                            strSQL = strSQL & "," & Val(REC02(0))
                            strSQL = strSQL & "," & Val(REC02(1))
                            strSQL = strSQL & "," & Val(REC02(2))
                            strSQL = strSQL & "," & Val(REC02(3))
                            strSQL = strSQL & "," & Val(REC02(4))
                            strSQL = strSQL & "," & Val(REC02(5))
                            strSQL = strSQL & "," & Val(REC02(6))
                            strSQL = strSQL & "," & Val(REC02(7))
                            strSQL = strSQL & "," & Val(REC02(8))
                            strSQL = strSQL & "," & Val(REC02(9))
                            strSQL = strSQL & "," & Val(REC02(10))
                            strSQL = strSQL & "," & Val(REC02(11))
                            strSQL = strSQL & "," & Val(REC02(12))
                            strSQL = strSQL & "," & Val(REC02(13))
                            strSQL = strSQL & "," & Val(REC02(14))
                            strSQL = strSQL & "," & Val(REC02(15))
                            strSQL = strSQL & "," & Val(REC02(16))
                            strSQL = strSQL & "," & Val(REC02(17))
                            strSQL = strSQL & "," & Val(REC02(18))
                            strSQL = strSQL & "," & Val(REC02(19))
                            strSQL = strSQL & "," & Val(REC02(20))
                            strSQL = strSQL & "," & Val(REC02(21))
                            strSQL = strSQL & "," & Val(REC02(22))
                            strSQL = strSQL & "," & Val(REC02(23))
                            strSQL = strSQL & "," & Val(REC02(24))
                            strSQL = strSQL & "," & Val(REC02(25))
                            strSQL = strSQL & "," & Val(REC02(26))
                            strSQL = strSQL & "," & Val(REC02(27))
                            strSQL = strSQL & "," & Val(REC02(28))
                            strSQL = strSQL & "," & Val(REC02(29))
                            strSQL = strSQL & "," & Val(REC02(30))
                            strSQL = strSQL & "," & Val(REC02(31))
                            strSQL = strSQL & "," & Val(REC02(32))
                            strSQL = strSQL & "," & Val(REC02(33))
                            strSQL = strSQL & "," & Val(REC02(34))
                            strSQL = strSQL & "," & Val(REC02(35))
                            strSQL = strSQL & "," & Val(REC02(36))
                            strSQL = strSQL & "," & Val(REC02(37))
                            ' REC03 values follow after REC02(37), in the same order as J0131 to
                            ' J0193.
                            strSQL = strSQL & "," & Val(REC03(0))
                            strSQL = strSQL & "," & Val(REC03(1))
                            strSQL = strSQL & "," & Val(REC03(2))
                            strSQL = strSQL & "," & Val(REC03(3))
                            strSQL = strSQL & "," & Val(REC03(4))
                            strSQL = strSQL & "," & Val(REC03(5))
                            strSQL = strSQL & "," & Val(REC03(6))
                            strSQL = strSQL & "," & Val(REC03(7))
                            strSQL = strSQL & "," & Val(REC03(8))
                            strSQL = strSQL & "," & Val(REC03(9))
                            strSQL = strSQL & "," & Val(REC03(10))
                            strSQL = strSQL & "," & Val(REC03(11))
                            strSQL = strSQL & "," & Val(REC03(12))
                            strSQL = strSQL & "," & Val(REC03(13))
                            strSQL = strSQL & "," & Val(REC03(14))
                            strSQL = strSQL & "," & Val(REC03(15))
                            strSQL = strSQL & "," & Val(REC03(16))
                            strSQL = strSQL & "," & Val(REC03(17))
                            strSQL = strSQL & "," & Val(REC03(18))
                            strSQL = strSQL & "," & Val(REC03(19))
                            strSQL = strSQL & "," & Val(REC03(20))
                            strSQL = strSQL & "," & Val(REC03(21))
                            strSQL = strSQL & "," & Val(REC03(22))
                            strSQL = strSQL & "," & Val(REC03(23))
                            strSQL = strSQL & "," & Val(REC03(24))
                            strSQL = strSQL & "," & Val(REC03(25))
                            strSQL = strSQL & "," & Val(REC03(26))
                            strSQL = strSQL & "," & Val(REC03(27))
                            strSQL = strSQL & "," & Val(REC03(28))
                            strSQL = strSQL & "," & Val(REC03(29))
                            strSQL = strSQL & "," & Val(REC03(30))
                            strSQL = strSQL & "," & Val(REC03(31))
                            strSQL = strSQL & "," & Val(REC03(32))
                            strSQL = strSQL & "," & Val(REC03(33))
                            strSQL = strSQL & "," & Val(REC03(34))
                            strSQL = strSQL & "," & Val(REC03(35))
                            strSQL = strSQL & "," & Val(REC03(36))
                            strSQL = strSQL & "," & Val(REC03(37))
                            ' J0193 is scaled here exactly as it is in the UPDATE.
                            strSQL = strSQL & "," & Val(REC03(38)) / 100000000
                            ' SEL starts at 0 on insert, matching the UPDATE.
                            strSQL = strSQL & "," & "0"
                            strSQL = strSQL & ", '" & Date.Today & "'"
                            strSQL = strSQL & ")"
                            ' The INSERT's return value is ignored; a failing statement surfaces
                            ' only if ExecuteSql5 throws.
                            dbj.ExecuteSql5(strSQL)
                        End If

                    End If

                End If

            Next
        Catch ex As Exception
            ' Any error is rethrown with the division code in the message, for example
            ' "DJIY070321(1) ...", and the original exception kept as the inner exception. Rows
            ' already written before the failure are not undone here.
            Throw New Exception("DJIY070321(" & g区分 & ") " & ex.Message, ex)
        End Try
        ' This is reached only after the loop ends normally, either at the first blank record or
        ' at the last array index.
        iRet = True
DJIY070321_End:
        ' Both the normal path and the GoTo from the missing-array check meet here, so the
        ' function has a single exit point.
        Return iRet
    End Function

    ''' <summary>
    ''' Makes text safe to place between single quotes by doubling each quote, so "O'X" becomes
    ''' "O''X"; Nothing becomes an empty string, so no exception is raised for a missing value.
    ''' </summary>
    Private Shared Function DJIY070321_SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

End Class
