' Copies planned and return-trip report figures from the JISYFDW2 work array into table
' JISY08KF721. It writes one row per qualifying work column for each DIV from 19 to 36.
' DJIY070221F12 keeps the columns whose form matches, whose row 3 is "05" and whose year falls in
' range. It takes figures from the column itself, or from the matching 06, 07 or 08 records
' fetched through ワーク参照1. It then runs an UPDATE keyed on KBN and CHKKEY, and falls back to an
' INSERT with the same values when the update returns zero or less. Codes, the key and looked-up
' names are quoted through SqlEscapeF12; JISYFDW2 must be filled before the call.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' 更新(計画/里帰りの報告)
    ''' </summary>
    ''' <param name="g開始年度">開始年度</param>
    ''' <param name="g終了年度">終了年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <param name="g様式">様式</param>
    ''' <param name="g区分">区分</param>
    ''' <returns>True:成功/False:失敗</returns>
    Public Function DJIY070221F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        ' Starts as False and becomes True only after both loops finish, so an early exit through
        ' RTN reports failure.
        Dim RtnCode As Boolean = False

        ' Any exception from parsing, lookups or SQL execution is caught below and rethrown with
        ' the method name, so callers see an exception rather than a False return.
        Try
            '***** ワークから取得(計画/里帰りの報告) *****
            If JISYFDW2 Is Nothing Then GoTo RTN

            ' One buffer is reused for every statement: it is reset before the UPDATE and again
            ' before the INSERT, so text from one statement never leaks into the next.
            Dim SQLWK As String = ""        'SQL文字列退避
            ' D doubles as the DIV value written to each row, so the outer loop emits up to 18
            ' rows per qualifying column, one per DIV from 19 to 36.
            Dim D As Integer

            '***** 事業(19～36) *****
            For D = 19 To 36
                ' Work columns are scanned along the array's second dimension, and the whole scan
                ' repeats for every D. The ワーク参照1 lookups below therefore run again for each DIV.
                For J1 As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    'データ未設定なら終了
                    If JISYFDW2(0, J1) Is Nothing OrElse JISYFDW2(0, J1) = "" Then Exit For

                    ' Row 0 holds a two-digit year offset: "18" gives 2018 and DtYMD "20180101". A
                    ' non-numeric value goes through Val as 0 and gives "20000101".
                    Dim DtYMD As String = (Val(JISYFDW2(0, J1)) + 2000).ToString("0000") & "0101"                       'データ年(1～3)&主管年月
                    ' The parsed date is converted implicitly to String, so WK_NENDO holds a date
                    ' string in the current culture's short format (time omitted at midnight), not
                    ' a bare year.
                    Dim WK_NENDO As String = DateTime.Parse(DtYMD.Substring(0, 4) & "/" & DtYMD.Substring(4, 2) & "/" & DtYMD.Substring(6, 2))

                    ' The year test compares strings, so g開始年度 and g終了年度 must be in the same text
                    ' form as WK_NENDO for the range to hold. Row 7 must equal g様式 and row 3 must
                    ' be "05".
                    If JISYFDW2(7, J1) = g様式 And JISYFDW2(3, J1) = "05" And WK_NENDO >= g開始年度 And WK_NENDO <= g終了年度 Then
                        ' The prefecture number is kept as given for the key, while TCD below
                        ' stores Val of it. So "01" puts "01" into CHKKEY but 1 into TCD.
                        Dim KennaiCode As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' WK_DIV is a String, so the If chains below compare it against integers
                        ' through implicit numeric conversion.
                        Dim WK_DIV As String = D
                        ' WK_KBN and g区分 hold the same value: the SET clause writes g区分 and the
                        ' WHERE clause filters on WK_KBN.
                        Dim WK_KBN As String = g区分
                        ' Year 2018, prefecture "13", insurer "001" and DIV 19 give
                        ' "20180000001300119". The insurer code goes into the key as three digits,
                        ' so "5" and "005" give the same key.
                        Dim KeyValue As String = DateTime.Parse(WK_NENDO).ToString("yyyy") & "000000" & KennaiCode & Val(JISYFDW2(2, J1)).ToString("000") & Integer.Parse(WK_DIV).ToString("00")

                        '***** 検診の選択状態を取得する場合　*****
                        If ワーク有(JISYFDW2(2, J1), "保険者マスタ", "HCD", "SEL=1") Then
                            '***** 検診の選択状態を調べる *****
                            Dim WK_SELKEN() As String = {JISYFDW2(8, J1), JISYFDW2(9, J1), JISYFDW2(10, J1), JISYFDW2(11, J1), JISYFDW2(12, J1), JISYFDW2(13, J1), JISYFDW2(14, J1), JISYFDW2(15, J1), JISYFDW2(16, J1), JISYFDW2(17, J1), JISYFDW2(18, J1), JISYFDW2(19, J1), JISYFDW2(20, J1), JISYFDW2(21, J1), JISYFDW2(22, J1), JISYFDW2(23, J1), JISYFDW2(24, J1), JISYFDW2(25, J1), JISYFDW2(26, J1), JISYFDW2(27, J1), JISYFDW2(28, J1), JISYFDW2(29, J1), JISYFDW2(30, J1), JISYFDW2(31, J1), JISYFDW2(32, J1), JISYFDW2(33, J1), JISYFDW2(34, J1), JISYFDW2(35, J1), JISYFDW2(36, J1), JISYFDW2(37, J1), JISYFDW2(38, J1), JISYFDW2(39, J1), JISYFDW2(40, J1), JISYFDW2(41, J1), JISYFDW2(42, J1), JISYFDW2(43, J1), JISYFDW2(44, J1), JISYFDW2(45, J1), JISYFDW2(46, J1), JISYFDW2(47, J1), JISYFDW2(48, J1), JISYFDW2(49, J1), JISYFDW2(50, J1), JISYFDW2(51, J1), JISYFDW2(52, J1), JISYFDW2(53, J1), JISYFDW2(54, J1), JISYFDW2(55, J1), JISYFDW2(56, J1), JISYFDW2(57, J1), JISYFDW2(58, J1), JISYFDW2(59, J1), JISYFDW2(60, J1), JISYFDW2(61, J1), JISYFDW2(62, J1), JISYFDW2(63, J1), JISYFDW2(64, J1), JISYFDW2(65, J1), JISYFDW2(66, J1), JISYFDW2(67, J1), JISYFDW2(68, J1), JISYFDW2(69, J1), JISYFDW2(70, J1), JISYFDW2(71, J1), JISYFDW2(72, J1), JISYFDW2(73, J1), JISYFDW2(74, J1), JISYFDW2(75, J1), JISYFDW2(76, J1), JISYFDW2(77, J1), JISYFDW2(78, J1), JISYFDW2(79, J1), JISYFDW2(80, J1), JISYFDW2(81, J1), JISYFDW2(82, J1), JISYFDW2(83, J1), JISYFDW2(84, J1), JISYFDW2(85, J1), JISYFDW2(86, J1), JISYFDW2(87, J1)}
                            '***** [06]事業・検診別利用人数の取得 *****
                            Dim WK_STR06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=06 AND NENDO=" & JISYFDW2(0, J1) & " AND TCD=" & JISYFDW2(1, J1) & " AND HCD=" & JISYFDW2(2, J1), J1 + 1)
                            ' The 07 and 08 records are fetched with the same form, year, TCD and
                            ' HCD as the 06 lookup above; DIV 28 to 36 read their figures from
                            ' these.
                            Dim WK_STR07() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=07 AND NENDO=" & JISYFDW2(0, J1) & " AND TCD=" & JISYFDW2(1, J1) & " AND HCD=" & JISYFDW2(2, J1), J1 + 1)
                            ' Each source array is laid out in blocks of nine entries per DIV:
                            ' offset 0 is the code and offsets 1 to 8 feed J0011 to J0019.
                            Dim WK_STR08() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=08 AND NENDO=" & JISYFDW2(0, J1) & " AND TCD=" & JISYFDW2(1, J1) & " AND HCD=" & JISYFDW2(2, J1), J1 + 1)
                            ' The block start is (DIV - first DIV of the source) × 9. DIV 19 to 25
                            ' read WK_SELKEN, 26 to 27 read the 06 record, 28 to 34 the 07 record
                            ' and 35 to 36 the 08 record. DIV 23 takes WK_SELKEN(36), which is row
                            ' 44 of JISYFDW2; DIV 31 takes WK_STR07(27). The " " fallback is never
                            ' reached, because D only runs from 19 to 36.
                            Dim JigyoCd As String = If(WK_DIV = 19, WK_SELKEN(0), If(WK_DIV = 20, WK_SELKEN(9), If(WK_DIV = 21, WK_SELKEN(18), If(WK_DIV = 22, WK_SELKEN(27), If(WK_DIV = 23, WK_SELKEN(36), If(WK_DIV = 24, WK_SELKEN(45), If(WK_DIV = 25, WK_SELKEN(54), If(WK_DIV = 26, WK_STR06(0), If(WK_DIV = 27, WK_STR06(9), If(WK_DIV = 28, WK_STR07(0), If(WK_DIV = 29, WK_STR07(9), If(WK_DIV = 30, WK_STR07(18), If(WK_DIV = 31, WK_STR07(27), If(WK_DIV = 32, WK_STR07(36), If(WK_DIV = 33, WK_STR07(45), If(WK_DIV = 34, WK_STR07(54), If(WK_DIV = 35, WK_STR08(0), If(WK_DIV = 36, WK_STR08(9), " "))))))))))))))))))
                            SQLWK = ""
                            ' The UPDATE rewrites every column of the row matched by KBN and
                            ' CHKKEY, including those two, with the values just computed.
                            SQLWK = SQLWK & "UPDATE JISY08KF721"
                            SQLWK = SQLWK & "   SET "
                            ' NENDO is the culture-formatted date string from WK_NENDO, written
                            ' without escaping.
                            SQLWK = SQLWK & "NENDO = '" & WK_NENDO & "'"
                            ' TUKI is always written as null by this method, in both the UPDATE
                            ' and the INSERT.
                            SQLWK = SQLWK & ",TUKI = null"
                            ' TCD is numeric: Val drops leading zeros, so "013" becomes 13.
                            SQLWK = SQLWK & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is padded to three digits, so "7" becomes "007", as in the
                            ' key.
                            SQLWK = SQLWK & ",HCD = " & Val(JISYFDW2(2, J1)).ToString("000")
                            ' DIV goes in unquoted as the loop number 19 to 36.
                            SQLWK = SQLWK & ",DIV = " & WK_DIV
                            ' KBN comes from the caller, so every row written by one call shares
                            ' the same KBN.
                            SQLWK = SQLWK & ",KBN = '" & SqlEscapeF12(g区分) & "'"
                            ' CHKKEY is unique per year, prefecture, insurer and DIV, so each DIV
                            ' of a column maps to its own row.
                            SQLWK = SQLWK & ",CHKKEY = '" & SqlEscapeF12(KeyValue) & "'"
                            ' J0001 stores the trimmed code; the splits below use the untrimmed
                            ' code, so a leading space shifts the split positions.
                            SQLWK = SQLWK & ",J0001 = '" & SqlEscapeF12(JigyoCd.Trim) & "'"                   '事業コード
                            ' A non-blank code splits into three two-character parts, so "010203"
                            ' gives "01", "02" and "03". A shorter code gives shorter or empty
                            ' parts.
                            SQLWK = SQLWK & ",J0002 = '" & SqlEscapeF12(If(JigyoCd.Trim <> "", Mid(JigyoCd, 1, 2).Trim, "")) & "'"                   '大項目
                            ' Characters 3 and 4 of the code; Mid returns an empty string when the
                            ' code is shorter than three characters.
                            SQLWK = SQLWK & ",J0003 = '" & SqlEscapeF12(If(JigyoCd.Trim <> "", Mid(JigyoCd, 3, 2).Trim, "")) & "'"                   '中項目
                            ' Characters 5 and 6; a four-character code leaves this part empty.
                            SQLWK = SQLWK & ",J0004 = '" & SqlEscapeF12(If(JigyoCd.Trim <> "", Mid(JigyoCd, 5, 2).Trim, "")) & "'"                   '小項目
                            ' DtYMD always has eight characters here, so in practice only a blank
                            ' code skips the name lookup.
                            If DtYMD.Trim <> "" And JigyoCd.Trim <> "" Then
                                ' The name is looked up in 附表事業名 by year, 区分=2 and code; its
                                ' result is escaped, so a quote in the name cannot end the
                                ' literal.
                                SQLWK = SQLWK & ",J0010 = '" & SqlEscapeF12(Refer("附表事業名", "中名称", "NENDO='" & WK_NENDO & "' AND 区分=2 AND CD='" & SqlEscapeF12(JigyoCd.Trim) & "'")) & "'"                       '事業名称 
                            Else
                                ' A blank code stores an empty name rather than null.
                                SQLWK = SQLWK & ",J0010 = ''"                       '事業名称 
                            End If
                            ' J0011 to J0015 read offsets 1 to 5 of the selected block. Val turns
                            ' empty or non-numeric text into 0, so missing figures are stored as
                            ' zero.
                            SQLWK = SQLWK & ",J0011 = " & If(WK_DIV = 19, Val(WK_SELKEN(1)), If(WK_DIV = 20, Val(WK_SELKEN(10)), If(WK_DIV = 21, Val(WK_SELKEN(19)), If(WK_DIV = 22, Val(WK_SELKEN(28)), If(WK_DIV = 23, Val(WK_SELKEN(37)), If(WK_DIV = 24, Val(WK_SELKEN(46)), If(WK_DIV = 25, Val(WK_SELKEN(55)), If(WK_DIV = 26, Val(WK_STR06(1)), If(WK_DIV = 27, Val(WK_STR06(10)), If(WK_DIV = 28, Val(WK_STR07(1)), If(WK_DIV = 29, Val(WK_STR07(10)), If(WK_DIV = 30, Val(WK_STR07(19)), If(WK_DIV = 31, Val(WK_STR07(28)), If(WK_DIV = 32, Val(WK_STR07(37)), If(WK_DIV = 33, Val(WK_STR07(46)), If(WK_DIV = 34, Val(WK_STR07(55)), If(WK_DIV = 35, Val(WK_STR08(1)), If(WK_DIV = 36, Val(WK_STR08(10)), 0))))))))))))))))))     '会場
                            ' Offset 2 of the same block, e.g. DIV 20 reads WK_SELKEN(11).
                            SQLWK = SQLWK & ",J0012 = " & If(WK_DIV = 19, Val(WK_SELKEN(2)), If(WK_DIV = 20, Val(WK_SELKEN(11)), If(WK_DIV = 21, Val(WK_SELKEN(20)), If(WK_DIV = 22, Val(WK_SELKEN(29)), If(WK_DIV = 23, Val(WK_SELKEN(38)), If(WK_DIV = 24, Val(WK_SELKEN(47)), If(WK_DIV = 25, Val(WK_SELKEN(56)), If(WK_DIV = 26, Val(WK_STR06(2)), If(WK_DIV = 27, Val(WK_STR06(11)), If(WK_DIV = 28, Val(WK_STR07(2)), If(WK_DIV = 29, Val(WK_STR07(11)), If(WK_DIV = 30, Val(WK_STR07(20)), If(WK_DIV = 31, Val(WK_STR07(29)), If(WK_DIV = 32, Val(WK_STR07(38)), If(WK_DIV = 33, Val(WK_STR07(47)), If(WK_DIV = 34, Val(WK_STR07(56)), If(WK_DIV = 35, Val(WK_STR08(2)), If(WK_DIV = 36, Val(WK_STR08(11)), 0))))))))))))))))))      '国保
                            ' Offset 3 of the block, e.g. DIV 26 reads WK_STR06(3).
                            SQLWK = SQLWK & ",J0013 = " & If(WK_DIV = 19, Val(WK_SELKEN(3)), If(WK_DIV = 20, Val(WK_SELKEN(12)), If(WK_DIV = 21, Val(WK_SELKEN(21)), If(WK_DIV = 22, Val(WK_SELKEN(30)), If(WK_DIV = 23, Val(WK_SELKEN(39)), If(WK_DIV = 24, Val(WK_SELKEN(48)), If(WK_DIV = 25, Val(WK_SELKEN(57)), If(WK_DIV = 26, Val(WK_STR06(3)), If(WK_DIV = 27, Val(WK_STR06(12)), If(WK_DIV = 28, Val(WK_STR07(3)), If(WK_DIV = 29, Val(WK_STR07(12)), If(WK_DIV = 30, Val(WK_STR07(21)), If(WK_DIV = 31, Val(WK_STR07(30)), If(WK_DIV = 32, Val(WK_STR07(39)), If(WK_DIV = 33, Val(WK_STR07(48)), If(WK_DIV = 34, Val(WK_STR07(57)), If(WK_DIV = 35, Val(WK_STR08(3)), If(WK_DIV = 36, Val(WK_STR08(12)), 0))))))))))))))))))      '社保等
                            ' Offset 4 of the block, e.g. DIV 35 reads WK_STR08(4).
                            SQLWK = SQLWK & ",J0014 = " & If(WK_DIV = 19, Val(WK_SELKEN(4)), If(WK_DIV = 20, Val(WK_SELKEN(13)), If(WK_DIV = 21, Val(WK_SELKEN(22)), If(WK_DIV = 22, Val(WK_SELKEN(31)), If(WK_DIV = 23, Val(WK_SELKEN(40)), If(WK_DIV = 24, Val(WK_SELKEN(49)), If(WK_DIV = 25, Val(WK_SELKEN(58)), If(WK_DIV = 26, Val(WK_STR06(4)), If(WK_DIV = 27, Val(WK_STR06(13)), If(WK_DIV = 28, Val(WK_STR07(4)), If(WK_DIV = 29, Val(WK_STR07(13)), If(WK_DIV = 30, Val(WK_STR07(22)), If(WK_DIV = 31, Val(WK_STR07(31)), If(WK_DIV = 32, Val(WK_STR07(40)), If(WK_DIV = 33, Val(WK_STR07(49)), If(WK_DIV = 34, Val(WK_STR07(58)), If(WK_DIV = 35, Val(WK_STR08(4)), If(WK_DIV = 36, Val(WK_STR08(13)), 0))))))))))))))))))     '後期他
                            ' Offset 5 of the block, e.g. DIV 36 reads WK_STR08(14).
                            SQLWK = SQLWK & ",J0015 = " & If(WK_DIV = 19, Val(WK_SELKEN(5)), If(WK_DIV = 20, Val(WK_SELKEN(14)), If(WK_DIV = 21, Val(WK_SELKEN(23)), If(WK_DIV = 22, Val(WK_SELKEN(32)), If(WK_DIV = 23, Val(WK_SELKEN(41)), If(WK_DIV = 24, Val(WK_SELKEN(50)), If(WK_DIV = 25, Val(WK_SELKEN(59)), If(WK_DIV = 26, Val(WK_STR06(5)), If(WK_DIV = 27, Val(WK_STR06(14)), If(WK_DIV = 28, Val(WK_STR07(5)), If(WK_DIV = 29, Val(WK_STR07(14)), If(WK_DIV = 30, Val(WK_STR07(23)), If(WK_DIV = 31, Val(WK_STR07(32)), If(WK_DIV = 32, Val(WK_STR07(41)), If(WK_DIV = 33, Val(WK_STR07(50)), If(WK_DIV = 34, Val(WK_STR07(59)), If(WK_DIV = 35, Val(WK_STR08(5)), If(WK_DIV = 36, Val(WK_STR08(14)), 0))))))))))))))))))     '合算
                            ' J0016 is always 0, whatever the work data holds.
                            SQLWK = SQLWK & ",J0016 = 0"                        '負担額
                            ' Offset 6 is divided by 100000 before storing, so "250000" becomes
                            ' 2.5 and "0" or blank becomes 0.
                            SQLWK = SQLWK & ",J0017 = " & If(WK_DIV = 19, Val(WK_SELKEN(6)) / 100000, If(WK_DIV = 20, Val(WK_SELKEN(15)) / 100000, If(WK_DIV = 21, Val(WK_SELKEN(24)) / 100000, If(WK_DIV = 22, Val(WK_SELKEN(33)) / 100000, If(WK_DIV = 23, Val(WK_SELKEN(42)) / 100000, If(WK_DIV = 24, Val(WK_SELKEN(51)) / 100000, If(WK_DIV = 25, Val(WK_SELKEN(60)) / 100000, If(WK_DIV = 26, Val(WK_STR06(6)) / 100000, If(WK_DIV = 27, Val(WK_STR06(15)) / 100000, If(WK_DIV = 28, Val(WK_STR07(6)) / 100000, If(WK_DIV = 29, Val(WK_STR07(15)) / 100000, If(WK_DIV = 30, Val(WK_STR07(24)) / 100000, If(WK_DIV = 31, Val(WK_STR07(33)) / 100000, If(WK_DIV = 32, Val(WK_STR07(42)) / 100000, If(WK_DIV = 33, Val(WK_STR07(51)) / 100000, If(WK_DIV = 34, Val(WK_STR07(60)) / 100000, If(WK_DIV = 35, Val(WK_STR08(6)) / 100000, If(WK_DIV = 36, Val(WK_STR08(15)) / 100000, 0))))))))))))))))))     '負担額単価
                            ' Offset 7 of the block, e.g. DIV 19 reads WK_SELKEN(7).
                            SQLWK = SQLWK & ",J0018 = " & If(WK_DIV = 19, Val(WK_SELKEN(7)), If(WK_DIV = 20, Val(WK_SELKEN(16)), If(WK_DIV = 21, Val(WK_SELKEN(25)), If(WK_DIV = 22, Val(WK_SELKEN(34)), If(WK_DIV = 23, Val(WK_SELKEN(43)), If(WK_DIV = 24, Val(WK_SELKEN(52)), If(WK_DIV = 25, Val(WK_SELKEN(61)), If(WK_DIV = 26, Val(WK_STR06(7)), If(WK_DIV = 27, Val(WK_STR06(16)), If(WK_DIV = 28, Val(WK_STR07(7)), If(WK_DIV = 29, Val(WK_STR07(16)), If(WK_DIV = 30, Val(WK_STR07(25)), If(WK_DIV = 31, Val(WK_STR07(34)), If(WK_DIV = 32, Val(WK_STR07(43)), If(WK_DIV = 33, Val(WK_STR07(52)), If(WK_DIV = 34, Val(WK_STR07(61)), If(WK_DIV = 35, Val(WK_STR08(7)), If(WK_DIV = 36, Val(WK_STR08(16)), 0))))))))))))))))))     '必要額
                            ' Offset 8, the last of each nine-entry block; the next DIV's code
                            ' starts at offset 9.
                            SQLWK = SQLWK & ",J0019 = " & If(WK_DIV = 19, Val(WK_SELKEN(8)), If(WK_DIV = 20, Val(WK_SELKEN(17)), If(WK_DIV = 21, Val(WK_SELKEN(26)), If(WK_DIV = 22, Val(WK_SELKEN(35)), If(WK_DIV = 23, Val(WK_SELKEN(44)), If(WK_DIV = 24, Val(WK_SELKEN(53)), If(WK_DIV = 25, Val(WK_SELKEN(62)), If(WK_DIV = 26, Val(WK_STR06(8)), If(WK_DIV = 27, Val(WK_STR06(17)), If(WK_DIV = 28, Val(WK_STR07(8)), If(WK_DIV = 29, Val(WK_STR07(17)), If(WK_DIV = 30, Val(WK_STR07(26)), If(WK_DIV = 31, Val(WK_STR07(35)), If(WK_DIV = 32, Val(WK_STR07(44)), If(WK_DIV = 33, Val(WK_STR07(53)), If(WK_DIV = 34, Val(WK_STR07(62)), If(WK_DIV = 35, Val(WK_STR08(8)), If(WK_DIV = 36, Val(WK_STR08(17)), 0))))))))))))))))))     '負担額
                            ' Every row written here has SEL reset to 0.
                            SQLWK = SQLWK & ",SEL = 0"
                            ' CDATE is today's date as text in the current culture's short date
                            ' form.
                            SQLWK = SQLWK & ",CDATE = '" & Date.Today & "'"
                            'Where
                            SQLWK = SQLWK & " WHERE "
                            ' Only KBN and CHKKEY select the row, so a second run with the same
                            ' inputs overwrites the earlier rows instead of adding new ones.
                            SQLWK = SQLWK & "KBN = '" & SqlEscapeF12(WK_KBN) & "'"
                            SQLWK = SQLWK & " AND CHKKEY = '" & SqlEscapeF12(KeyValue) & "'"
                            ' A result of zero or less from the UPDATE triggers the INSERT, so the
                            ' pair of statements behaves as an upsert on KBN and CHKKEY.
                            If dbj.ExecuteSql5(SQLWK) <= 0 Then
                                SQLWK = ""
                                ' The column list must stay in the same order as the values
                                ' appended after "Values": 23 columns, from NENDO to CDATE.
                                SQLWK = SQLWK & "Insert Into JISY08KF721"
                                SQLWK = SQLWK & "  ("
                                SQLWK = SQLWK & "NENDO"
                                SQLWK = SQLWK & ",TUKI"
                                SQLWK = SQLWK & ",TCD"
                                SQLWK = SQLWK & ",HCD"
                                SQLWK = SQLWK & ",DIV"
                                SQLWK = SQLWK & ",KBN"
                                SQLWK = SQLWK & ",CHKKEY"
                                SQLWK = SQLWK & ",J0001"
                                SQLWK = SQLWK & ",J0002"
                                SQLWK = SQLWK & ",J0003"
                                SQLWK = SQLWK & ",J0004"
                                SQLWK = SQLWK & ",J0010"
                                SQLWK = SQLWK & ",J0011"
                                SQLWK = SQLWK & ",J0012"
                                SQLWK = SQLWK & ",J0013"
                                SQLWK = SQLWK & ",J0014"
                                SQLWK = SQLWK & ",J0015"
                                SQLWK = SQLWK & ",J0016"
                                SQLWK = SQLWK & ",J0017"
                                SQLWK = SQLWK & ",J0018"
                                SQLWK = SQLWK & ",J0019"
                                SQLWK = SQLWK & ",SEL"
                                SQLWK = SQLWK & ",CDATE"
                                ' Each value below repeats the expression used for the matching
                                ' SET clause; a change to one must be mirrored in the other.
                                SQLWK = SQLWK & ") Values  ("
                                'SQL ValueをSQL insertに代入
                                SQLWK = SQLWK & " '" & WK_NENDO & "'"
                                ' TUKI gets null, as in the UPDATE.
                                SQLWK = SQLWK & ", null"
                                ' TCD, with leading zeros dropped by Val.
                                SQLWK = SQLWK & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' HCD is padded to three digits, as in the key and the UPDATE.
                                SQLWK = SQLWK & "," & Val(JISYFDW2(2, J1)).ToString("000")
                                ' DIV is the current loop value.
                                SQLWK = SQLWK & "," & WK_DIV
                                ' KBN comes from WK_KBN, the same value the UPDATE's WHERE clause
                                ' used.
                                SQLWK = SQLWK & ", '" & SqlEscapeF12(WK_KBN) & "'"
                                ' The same CHKKEY as the failed UPDATE, so a later run will find
                                ' and update this row.
                                SQLWK = SQLWK & ",'" & SqlEscapeF12(KeyValue) & "'"
                                ' The trimmed code, as in J0001 of the UPDATE.
                                SQLWK = SQLWK & ", '" & SqlEscapeF12(JigyoCd.Trim) & "'"                  '事業コード
                                ' First two characters of the untrimmed code, empty when the code
                                ' is blank.
                                SQLWK = SQLWK & ",'" & SqlEscapeF12(If(JigyoCd.Trim <> "", Mid(JigyoCd, 1, 2).Trim, "")) & "'"                   '大項目
                                ' Characters 3 and 4 of the code.
                                SQLWK = SQLWK & ",'" & SqlEscapeF12(If(JigyoCd.Trim <> "", Mid(JigyoCd, 3, 2).Trim, "")) & "'"                   '中項目
                                ' Characters 5 and 6 of the code.
                                SQLWK = SQLWK & ",'" & SqlEscapeF12(If(JigyoCd.Trim <> "", Mid(JigyoCd, 5, 2).Trim, "")) & "'"                   '小項目
                                ' Same condition as the UPDATE, so both statements store the same
                                ' name.
                                If DtYMD.Trim <> "" And JigyoCd.Trim <> "" Then
                                    ' The same lookup as the UPDATE; it runs a second time when
                                    ' the INSERT path is taken.
                                    SQLWK = SQLWK & ", '" & SqlEscapeF12(Refer("附表事業名", "中名称", "NENDO='" & WK_NENDO & "' AND 区分=2 AND CD='" & SqlEscapeF12(JigyoCd.Trim) & "'")) & "'"                  '事業名称 
                                Else
                                    ' An empty name is stored when the code is blank.
                                    SQLWK = SQLWK & ",''"                       '事業名称 
                                End If
                                ' Offset 1 of the block, for J0011.
                                SQLWK = SQLWK & "," & If(WK_DIV = 19, Val(WK_SELKEN(1)), If(WK_DIV = 20, Val(WK_SELKEN(10)), If(WK_DIV = 21, Val(WK_SELKEN(19)), If(WK_DIV = 22, Val(WK_SELKEN(28)), If(WK_DIV = 23, Val(WK_SELKEN(37)), If(WK_DIV = 24, Val(WK_SELKEN(46)), If(WK_DIV = 25, Val(WK_SELKEN(55)), If(WK_DIV = 26, Val(WK_STR06(1)), If(WK_DIV = 27, Val(WK_STR06(10)), If(WK_DIV = 28, Val(WK_STR07(1)), If(WK_DIV = 29, Val(WK_STR07(10)), If(WK_DIV = 30, Val(WK_STR07(19)), If(WK_DIV = 31, Val(WK_STR07(28)), If(WK_DIV = 32, Val(WK_STR07(37)), If(WK_DIV = 33, Val(WK_STR07(46)), If(WK_DIV = 34, Val(WK_STR07(55)), If(WK_DIV = 35, Val(WK_STR08(1)), If(WK_DIV = 36, Val(WK_STR08(10)), 0))))))))))))))))))     '会場
                                ' Offset 2 of the block, for J0012.
                                SQLWK = SQLWK & "," & If(WK_DIV = 19, Val(WK_SELKEN(2)), If(WK_DIV = 20, Val(WK_SELKEN(11)), If(WK_DIV = 21, Val(WK_SELKEN(20)), If(WK_DIV = 22, Val(WK_SELKEN(29)), If(WK_DIV = 23, Val(WK_SELKEN(38)), If(WK_DIV = 24, Val(WK_SELKEN(47)), If(WK_DIV = 25, Val(WK_SELKEN(56)), If(WK_DIV = 26, Val(WK_STR06(2)), If(WK_DIV = 27, Val(WK_STR06(11)), If(WK_DIV = 28, Val(WK_STR07(2)), If(WK_DIV = 29, Val(WK_STR07(11)), If(WK_DIV = 30, Val(WK_STR07(20)), If(WK_DIV = 31, Val(WK_STR07(29)), If(WK_DIV = 32, Val(WK_STR07(38)), If(WK_DIV = 33, Val(WK_STR07(47)), If(WK_DIV = 34, Val(WK_STR07(56)), If(WK_DIV = 35, Val(WK_STR08(2)), If(WK_DIV = 36, Val(WK_STR08(11)), 0))))))))))))))))))     '国保
                                ' Offset 3 of the block, for J0013.
                                SQLWK = SQLWK & "," & If(WK_DIV = 19, Val(WK_SELKEN(3)), If(WK_DIV = 20, Val(WK_SELKEN(12)), If(WK_DIV = 21, Val(WK_SELKEN(21)), If(WK_DIV = 22, Val(WK_SELKEN(30)), If(WK_DIV = 23, Val(WK_SELKEN(39)), If(WK_DIV = 24, Val(WK_SELKEN(48)), If(WK_DIV = 25, Val(WK_SELKEN(57)), If(WK_DIV = 26, Val(WK_STR06(3)), If(WK_DIV = 27, Val(WK_STR06(12)), If(WK_DIV = 28, Val(WK_STR07(3)), If(WK_DIV = 29, Val(WK_STR07(12)), If(WK_DIV = 30, Val(WK_STR07(21)), If(WK_DIV = 31, Val(WK_STR07(30)), If(WK_DIV = 32, Val(WK_STR07(39)), If(WK_DIV = 33, Val(WK_STR07(48)), If(WK_DIV = 34, Val(WK_STR07(57)), If(WK_DIV = 35, Val(WK_STR08(3)), If(WK_DIV = 36, Val(WK_STR08(12)), 0))))))))))))))))))     '社保
                                ' Offset 4 of the block, for J0014.
                                SQLWK = SQLWK & "," & If(WK_DIV = 19, Val(WK_SELKEN(4)), If(WK_DIV = 20, Val(WK_SELKEN(13)), If(WK_DIV = 21, Val(WK_SELKEN(22)), If(WK_DIV = 22, Val(WK_SELKEN(31)), If(WK_DIV = 23, Val(WK_SELKEN(40)), If(WK_DIV = 24, Val(WK_SELKEN(49)), If(WK_DIV = 25, Val(WK_SELKEN(58)), If(WK_DIV = 26, Val(WK_STR06(4)), If(WK_DIV = 27, Val(WK_STR06(13)), If(WK_DIV = 28, Val(WK_STR07(4)), If(WK_DIV = 29, Val(WK_STR07(13)), If(WK_DIV = 30, Val(WK_STR07(22)), If(WK_DIV = 31, Val(WK_STR07(31)), If(WK_DIV = 32, Val(WK_STR07(40)), If(WK_DIV = 33, Val(WK_STR07(49)), If(WK_DIV = 34, Val(WK_STR07(58)), If(WK_DIV = 35, Val(WK_STR08(4)), If(WK_DIV = 36, Val(WK_STR08(13)), 0))))))))))))))))))       '後期
                                ' Offset 5 of the block, for J0015.
                                SQLWK = SQLWK & "," & If(WK_DIV = 19, Val(WK_SELKEN(5)), If(WK_DIV = 20, Val(WK_SELKEN(14)), If(WK_DIV = 21, Val(WK_SELKEN(23)), If(WK_DIV = 22, Val(WK_SELKEN(32)), If(WK_DIV = 23, Val(WK_SELKEN(41)), If(WK_DIV = 24, Val(WK_SELKEN(50)), If(WK_DIV = 25, Val(WK_SELKEN(59)), If(WK_DIV = 26, Val(WK_STR06(5)), If(WK_DIV = 27, Val(WK_STR06(14)), If(WK_DIV = 28, Val(WK_STR07(5)), If(WK_DIV = 29, Val(WK_STR07(14)), If(WK_DIV = 30, Val(WK_STR07(23)), If(WK_DIV = 31, Val(WK_STR07(32)), If(WK_DIV = 32, Val(WK_STR07(41)), If(WK_DIV = 33, Val(WK_STR07(50)), If(WK_DIV = 34, Val(WK_STR07(59)), If(WK_DIV = 35, Val(WK_STR08(5)), If(WK_DIV = 36, Val(WK_STR08(14)), 0))))))))))))))))))       '合算
                                ' J0016 is fixed at 0.
                                SQLWK = SQLWK & ",0"                        '負担額
                                ' Offset 6 divided by 100000, for J0017.
                                SQLWK = SQLWK & "," & If(WK_DIV = 19, Val(WK_SELKEN(6)) / 100000, If(WK_DIV = 20, Val(WK_SELKEN(15)) / 100000, If(WK_DIV = 21, Val(WK_SELKEN(24)) / 100000, If(WK_DIV = 22, Val(WK_SELKEN(33)) / 100000, If(WK_DIV = 23, Val(WK_SELKEN(42)) / 100000, If(WK_DIV = 24, Val(WK_SELKEN(51)) / 100000, If(WK_DIV = 25, Val(WK_SELKEN(60)) / 100000, If(WK_DIV = 26, Val(WK_STR06(6)) / 100000, If(WK_DIV = 27, Val(WK_STR06(15)) / 100000, If(WK_DIV = 28, Val(WK_STR07(6)) / 100000, If(WK_DIV = 29, Val(WK_STR07(15)) / 100000, If(WK_DIV = 30, Val(WK_STR07(24)) / 100000, If(WK_DIV = 31, Val(WK_STR07(33)) / 100000, If(WK_DIV = 32, Val(WK_STR07(42)) / 100000, If(WK_DIV = 33, Val(WK_STR07(51)) / 100000, If(WK_DIV = 34, Val(WK_STR07(60)) / 100000, If(WK_DIV = 35, Val(WK_STR08(6)) / 100000, If(WK_DIV = 36, Val(WK_STR08(15)) / 100000, 0))))))))))))))))))     '負担額単価
                                ' Offset 7 of the block, for J0018.
                                SQLWK = SQLWK & "," & If(WK_DIV = 19, Val(WK_SELKEN(7)), If(WK_DIV = 20, Val(WK_SELKEN(16)), If(WK_DIV = 21, Val(WK_SELKEN(25)), If(WK_DIV = 22, Val(WK_SELKEN(34)), If(WK_DIV = 23, Val(WK_SELKEN(43)), If(WK_DIV = 24, Val(WK_SELKEN(52)), If(WK_DIV = 25, Val(WK_SELKEN(61)), If(WK_DIV = 26, Val(WK_STR06(7)), If(WK_DIV = 27, Val(WK_STR06(16)), If(WK_DIV = 28, Val(WK_STR07(7)), If(WK_DIV = 29, Val(WK_STR07(16)), If(WK_DIV = 30, Val(WK_STR07(25)), If(WK_DIV = 31, Val(WK_STR07(34)), If(WK_DIV = 32, Val(WK_STR07(43)), If(WK_DIV = 33, Val(WK_STR07(52)), If(WK_DIV = 34, Val(WK_STR07(61)), If(WK_DIV = 35, Val(WK_STR08(7)), If(WK_DIV = 36, Val(WK_STR08(16)), 0))))))))))))))))))     '必要額
                                ' Offset 8 of the block, for J0019.
                                SQLWK = SQLWK & "," & If(WK_DIV = 19, Val(WK_SELKEN(8)), If(WK_DIV = 20, Val(WK_SELKEN(17)), If(WK_DIV = 21, Val(WK_SELKEN(26)), If(WK_DIV = 22, Val(WK_SELKEN(35)), If(WK_DIV = 23, Val(WK_SELKEN(44)), If(WK_DIV = 24, Val(WK_SELKEN(53)), If(WK_DIV = 25, Val(WK_SELKEN(62)), If(WK_DIV = 26, Val(WK_STR06(8)), If(WK_DIV = 27, Val(WK_STR06(17)), If(WK_DIV = 28, Val(WK_STR07(8)), If(WK_DIV = 29, Val(WK_STR07(17)), If(WK_DIV = 30, Val(WK_STR07(26)), If(WK_DIV = 31, Val(WK_STR07(35)), If(WK_DIV = 32, Val(WK_STR07(44)), If(WK_DIV = 33, Val(WK_STR07(53)), If(WK_DIV = 34, Val(WK_STR07(62)), If(WK_DIV = 35, Val(WK_STR08(8)), If(WK_DIV = 36, Val(WK_STR08(17)), 0))))))))))))))))))     '負担額
                                ' SEL starts at 0, as in the UPDATE.
                                SQLWK = SQLWK & ",0"
                                ' CDATE is today's date, in the same text form as the UPDATE.
                                SQLWK = SQLWK & ", '" & Date.Today & "'"        'CDATE
                                ' The closing parenthesis finishes the value list started at
                                ' "Values".
                                SQLWK = SQLWK & ")"
                                ' The INSERT's result does not change the return value; only an
                                ' exception makes the call fail after this point.
                                If dbj.ExecuteSql5(SQLWK) <= 0 Then
                                End If
                            End If
                        End If
                    End If
                Next J1
            Next D
        Catch ex As Exception
            ' The inner exception is kept and the message is prefixed with the method name and
            ' g区分, so the failing call can be told apart from other calls.
            Throw New Exception("DJIY070221F12(" & g区分 & ") " & ex.Message, ex)
        End Try
        ' Reached only after every D and every column has been processed without an exception.
        RtnCode = True
' The early exit for a Nothing JISYFDW2 lands here with RtnCode still False, and no SQL has run.
RTN:
        Return RtnCode
    End Function

    ''' <summary>
    ''' SQL文字列リテラル用に単一引用符を二重化する
    ''' </summary>
    Private Function SqlEscapeF12(ByVal value As String) As String
        ' Nothing becomes an empty string, so the caller's quotes produce an empty literal rather
        ' than failing.
        If value Is Nothing Then Return ""
        ' Each single quote is doubled, so "a'b" becomes "a''b" and stays inside the surrounding
        ' SQL literal.
        Return value.Replace("'", "''")
    End Function

End Class
