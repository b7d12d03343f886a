' Copies the category blocks of form Y07022F rows from the JISYFDW2 work array into table
' JISY08F21C, one database row per source row, year and division from 19 to 36. DJIY07022F12 reads
' JISYFDW2 without changing it, so that array must be filled before the call. For each row it also
' gets the record 06, 07 and 08 arrays through ワーク参照1 and looks up an office name through Refer.
' It then writes through dbj, first as an UPDATE keyed only on CHKKEY and, when that reports no
' row, as an INSERT of the same values. Any failure inside is rethrown with the method name in
' front, so False is returned only when JISYFDW2 is Nothing.
Partial Public Class FPDCLASSjH30

    '************************************************************************************************
    '* 
    '* 機能　　　: 前処理
    '* 
    '* 返り値　　: True:正常 , False:異常
    '* 
    '************************************************************************************************
    Public Function DJIY07022F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result starts as False and stays False only on the early exit below. An exception is
        ' wrapped and rethrown rather than turned into False, and every path that completes the
        ' loops ends at the final assignment to True.
        DJIY07022F12 = False
        ' The Try covers every lookup and statement. An index error in the block arrays or a
        ' failed SQL statement therefore stops the whole run at that point, and the remaining
        ' divisions and rows are not processed.
        Try
            ' Without the work array there is nothing to read. The method returns False here
            ' before it builds or runs any SQL.
            If JISYFDW2 Is Nothing Then
                DJIY07022F12 = False
                Exit Function
            End If
            ' strSQL holds the UPDATE first and is then cleared and reused for the INSERT, so each
            ' statement must be fully built right before it runs.
            Dim strSQL As String
            Dim intDivision As Integer
            Dim strNenndo As String
            Dim strチェックキー As String
            Dim intRet As Integer
            strSQL = ""
            ' Divisions are the outer loop and rows the inner one, so every row is scanned once
            ' per division. A matching row can therefore produce up to 18 writes, one per DIV
            ' value, and the work proceeds division by division, not row by row.
            For intDivision = 19 To 36
                ' The second dimension of JISYFDW2 indexes rows, and the first indexes columns.
                ' Column 0 is the year, 1 the TCD, 2 the HCD, 3 the record kind, 7 the form id,
                ' and 8 to 87 the data values.
                For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first row with no year ends the scan for this division. Any rows after
                    ' it are never read, even if they hold data.
                    If JISYFDW2(0, i) Is Nothing = True Then : Exit For : End If
                    ' An empty year ends the scan in the same way as Nothing.
                    If JISYFDW2(0, i) = "" Then : Exit For : End If
                    ' Column 0 is treated as an offset from 2000. "15" gives 2015 and "20150101",
                    ' a non-numeric value gives Val 0 and "20000101", and a four-digit "2015"
                    ' would give "40150101".
                    Dim strTargetNendo As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is stored in a String, and VB drops a midnight time, so
                    ' strNenndo holds the short date text of the current culture. On a Japanese
                    ' culture that text is "2015/01/01". The same text is compared with the range
                    ' bounds and written to NENDO.
                    strNenndo = DateTime.Parse(strTargetNendo.Substring(0, 4) & "/" & strTargetNendo.Substring(4, 2) & "/" & strTargetNendo.Substring(6, 2))
                    ' Both range tests compare strings, not dates. The caller's bounds must
                    ' therefore use the same date text as strNenndo for the order to hold, and
                    ' both bounds are inclusive. Only rows of form Y07022F with record kind "05"
                    ' are processed here.
                    If JISYFDW2(7, i) = "Y07022F" And JISYFDW2(3, i) = "05" And _
                       strNenndo >= g開始年度 And strNenndo <= g終了年度 Then

                        '都道府県コード･事業所番号の先頭2桁を別途持つ
                        '----------------------------------------------

                        Dim ken As String
                        ' The division is kept as text. The If chains below compare it with
                        ' numbers, which converts it back, and the check key parses it again to
                        ' pad it to two digits.
                        Dim s施設名Cd As String

                        ' The prefecture part of the key and the TCD column both come from the
                        ' caller, not from the row. The row's own column 1 is used only in the 06,
                        ' 07 and 08 filters.
                        ken = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ       '都道府県コード
                        ' The division number from the outer loop becomes text here. For example,
                        ' 19 becomes "19".
                        s施設名Cd = intDivision
                        ' For example, 2015, "40", "123" and 19 give "20150000004012319". It is the
                        ' only condition of the update, so changing any part of it leaves existing
                        ' rows unmatched and inserts new ones. The insurer code goes into the key as
                        ' three digits, so "5" and "005" give the same key.
                        strチェックキー = DateTime.Parse(strNenndo).ToString("yyyy") & "000000" & ken & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(s施設名Cd).ToString("00")

                        '介護労働者確保 表16-7(1)～7(2) 参照テーブル
                        Dim str様式() As String
                        '2015/04/14 ADD 保険者マスタ参照仕様統一対応 ---------->>>>>
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                            ' Holds the row's columns 8 to 87, which is 80 values. Indexes 0 to 62
                            ' are used as seven blocks of nine values, and these serve divisions
                            ' 19 to 25.
                            str様式 = { _
                                JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), _
                                JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), _
                                JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), _
                                JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), _
                                JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), _
                                JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), _
                                JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), _
                                JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), _
                                JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), _
                                JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), _
                                JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), _
                                JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), _
                                JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), _
                                JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), _
                                JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), _
                                JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i) _
                            }
                            ' Divisions 26 and 27 take their blocks from this array, at indexes 0
                            ' and 9.
                            Dim str様式06() As String
                            ' Divisions 28 to 34 take their blocks from this array, at indexes 0,
                            ' 9, 18, 27, 36, 45 and 54.
                            Dim str様式07() As String
                            ' Divisions 35 and 36 take their blocks from this array, at indexes 0
                            ' and 9.
                            Dim str様式08() As String
                            ' The filter asks for record 06 with the same year, TCD and HCD as the
                            ' current row, and i + 1 passes the position after it. The three
                            ' lookups run inside the division loop, so they are repeated for each
                            ' of the 18 divisions.
                            str様式06 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' The record 07 lookup uses the same filter fields, and its array
                            ' supplies seven blocks for divisions 28 to 34.
                            str様式07 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND REC=07 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' The record 08 lookup uses the same filter fields, and its array
                            ' supplies two blocks for divisions 35 and 36.
                            str様式08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' Every If chain below picks the same nine-value block. The base is
                            ' 9*(d-19) in str様式 for divisions 19-25, 9*(d-26) in str様式06 for
                            ' 26-27, 9*(d-28) in str様式07 for 28-34, and 9*(d-35) in str様式08 for
                            ' 35-36. Offsets 1 to 8 feed J0011-J0015, J0017, J0018 and J0019, so
                            ' division 30 reads its code at str様式07(18) and J0011 at str様式07(19).
                            ' VB's If operator evaluates only the chosen branch, so an array is
                            ' indexed only for its own divisions.
                            Dim str附表 As String
                            ' str附表 is the category's office code, the first value of its block.
                            ' J0001 stores it whole and trimmed, and J0002 to J0004 store
                            ' characters 1-2, 3-4 and 5-6, so "401234" gives "40", "12" and "34".
                            ' A non-blank code shorter than 6 characters gives shorter or empty
                            ' parts, and a blank code yields empty parts.
                            str附表 = _
                                If(s施設名Cd = 19, str様式(0), _
                                If(s施設名Cd = 20, str様式(9), _
                                If(s施設名Cd = 21, str様式(18), _
                                If(s施設名Cd = 22, str様式(27), _
                                If(s施設名Cd = 23, str様式(36), _
                                If(s施設名Cd = 24, str様式(45), _
                                If(s施設名Cd = 25, str様式(54), _
                                If(s施設名Cd = 26, str様式06(0), _
                                If(s施設名Cd = 27, str様式06(9), _
                                If(s施設名Cd = 28, str様式07(0), _
                                If(s施設名Cd = 29, str様式07(9), _
                                If(s施設名Cd = 30, str様式07(18), _
                                If(s施設名Cd = 31, str様式07(27), _
                                If(s施設名Cd = 32, str様式07(36), _
                                If(s施設名Cd = 33, str様式07(45), _
                                If(s施設名Cd = 34, str様式07(54), _
                                If(s施設名Cd = 35, str様式08(0), _
                                If(s施設名Cd = 36, str様式08(9), " "))))))))))))))))))
                            ' The UPDATE is tried first, and whether to insert depends on its
                            ' result. Each numeric column goes through Val, so blank or
                            ' non-numeric text is written as 0. J0017 is the block's seventh value
                            ' divided by 100000, so "250000" is written as 2.5.
                            strSQL = ""
                            strSQL = strSQL & "UPDATE JISY08F21C"
                            strSQL = strSQL & "   SET "
                            ' NENDO receives the quoted date text from strNenndo, not a plain
                            ' year, so it matches what the range check compared.
                            strSQL = strSQL & "NENDO = '" & strNenndo & "'"
                            ' This method always writes TUKI as null, in both the UPDATE and the
                            ' INSERT.
                            strSQL = strSQL & ",TUKI = null"
                            ' TCD is written as an unquoted number while the key keeps the
                            ' caller's text. For example, "04" becomes 4 in TCD but stays "04"
                            ' inside CHKKEY.
                            strSQL = strSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is padded to three digits, so "7" gives 007, as in the check
                            ' key.
                            strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV receives the loop value 19 to 36, which is the same number that
                            ' ends the check key.
                            strSQL = strSQL & ",DIV = " & intDivision
                            ' Quotes are doubled before embedding. The key is made of digits and
                            ' the caller's prefecture text, so only quotes in that text are
                            ' affected.
                            strSQL = strSQL & ",CHKKEY = '" & strチェックキー.Replace("'", "''") & "'"
                            'U0001(NO1)      施設所在都道府県
                            strSQL = strSQL & ",J0001 = '" & _
                                If(s施設名Cd = 19, str様式(0), _
                                If(s施設名Cd = 20, str様式(9), _
                                If(s施設名Cd = 21, str様式(18), _
                                If(s施設名Cd = 22, str様式(27), _
                                If(s施設名Cd = 23, str様式(36), _
                                If(s施設名Cd = 24, str様式(45), _
                                If(s施設名Cd = 25, str様式(54), _
                                If(s施設名Cd = 26, str様式06(0), _
                                If(s施設名Cd = 27, str様式06(9), _
                                If(s施設名Cd = 28, str様式07(0), _
                                If(s施設名Cd = 29, str様式07(9), _
                                If(s施設名Cd = 30, str様式07(18), _
                                If(s施設名Cd = 31, str様式07(27), _
                                If(s施設名Cd = 32, str様式07(36), _
                                If(s施設名Cd = 33, str様式07(45), _
                                If(s施設名Cd = 34, str様式07(54), _
                                If(s施設名Cd = 35, str様式08(0), _
                                If(s施設名Cd = 36, str様式08(9), " ")))))))))))))))))).Trim().Replace("'", "''") & "'"

                            'U0002(NO2-1)    事業所コード 1桁目
                            strSQL = strSQL & ",J0002 = '" & If(str附表.Trim() <> "", Mid(str附表, 1, 2).Trim(), "").Replace("'", "''") & "'"
                            'U0003(NO2-2)    事業所コード 2桁目
                            strSQL = strSQL & ",J0003 = '" & If(str附表.Trim() <> "", Mid(str附表, 3, 2).Trim(), "").Replace("'", "''") & "'"
                            'U0004(NO2-3)    事業所コード 3桁目
                            strSQL = strSQL & ",J0004 = '" & If(str附表.Trim() <> "", Mid(str附表, 5, 2).Trim(), "").Replace("'", "''") & "'"
                            'U0010         "NO2-3"項目 九州運輸局コードに紐づいている事業所名
                            If strTargetNendo.Trim() <> "" And str附表.Trim() <> "" Then
                                ' The office name is looked up by the year text, 区分 2 and the
                                ' trimmed code. strTargetNendo always has 8 characters here,
                                ' so only a blank code selects the empty name.
                                strSQL = strSQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & strNenndo & "' AND 区分=2 AND CD='" & str附表.Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' With a blank office code no lookup is made, and the name is
                                ' written as an empty string.
                                strSQL = strSQL & ",J0010 = ''"
                            End If

                            'U0011(NO3)      算定額
                            strSQL = strSQL & ",J0011 = " & CStr( _
                                If(s施設名Cd = 19, Val(str様式(1)), _
                                If(s施設名Cd = 20, Val(str様式(10)), _
                                If(s施設名Cd = 21, Val(str様式(19)), _
                                If(s施設名Cd = 22, Val(str様式(28)), _
                                If(s施設名Cd = 23, Val(str様式(37)), _
                                If(s施設名Cd = 24, Val(str様式(46)), _
                                If(s施設名Cd = 25, Val(str様式(55)), _
                                If(s施設名Cd = 26, Val(str様式06(1)), _
                                If(s施設名Cd = 27, Val(str様式06(10)), _
                                If(s施設名Cd = 28, Val(str様式07(1)), _
                                If(s施設名Cd = 29, Val(str様式07(10)), _
                                If(s施設名Cd = 30, Val(str様式07(19)), _
                                If(s施設名Cd = 31, Val(str様式07(28)), _
                                If(s施設名Cd = 32, Val(str様式07(37)), _
                                If(s施設名Cd = 33, Val(str様式07(46)), _
                                If(s施設名Cd = 34, Val(str様式07(55)), _
                                If(s施設名Cd = 35, Val(str様式08(1)), _
                                If(s施設名Cd = 36, Val(str様式08(10)), 0)))))))))))))))))))
                            'U0012(NO4)      加算額
                            strSQL = strSQL & ",J0012 = " & CStr( _
                                If(s施設名Cd = 19, Val(str様式(2)), _
                                If(s施設名Cd = 20, Val(str様式(11)), _
                                If(s施設名Cd = 21, Val(str様式(20)), _
                                If(s施設名Cd = 22, Val(str様式(29)), _
                                If(s施設名Cd = 23, Val(str様式(38)), _
                                If(s施設名Cd = 24, Val(str様式(47)), _
                                If(s施設名Cd = 25, Val(str様式(56)), _
                                If(s施設名Cd = 26, Val(str様式06(2)), _
                                If(s施設名Cd = 27, Val(str様式06(11)), _
                                If(s施設名Cd = 28, Val(str様式07(2)), _
                                If(s施設名Cd = 29, Val(str様式07(11)), _
                                If(s施設名Cd = 30, Val(str様式07(20)), _
                                If(s施設名Cd = 31, Val(str様式07(29)), _
                                If(s施設名Cd = 32, Val(str様式07(38)), _
                                If(s施設名Cd = 33, Val(str様式07(47)), _
                                If(s施設名Cd = 34, Val(str様式07(56)), _
                                If(s施設名Cd = 35, Val(str様式08(2)), _
                                If(s施設名Cd = 36, Val(str様式08(11)), 0)))))))))))))))))))
                            'U0013(NO5)      上乗せ額
                            strSQL = strSQL & ",J0013 = " & CStr( _
                                If(s施設名Cd = 19, Val(str様式(3)), _
                                If(s施設名Cd = 20, Val(str様式(12)), _
                                If(s施設名Cd = 21, Val(str様式(21)), _
                                If(s施設名Cd = 22, Val(str様式(30)), _
                                If(s施設名Cd = 23, Val(str様式(39)), _
                                If(s施設名Cd = 24, Val(str様式(48)), _
                                If(s施設名Cd = 25, Val(str様式(57)), _
                                If(s施設名Cd = 26, Val(str様式06(3)), _
                                If(s施設名Cd = 27, Val(str様式06(12)), _
                                If(s施設名Cd = 28, Val(str様式07(3)), _
                                If(s施設名Cd = 29, Val(str様式07(12)), _
                                If(s施設名Cd = 30, Val(str様式07(21)), _
                                If(s施設名Cd = 31, Val(str様式07(30)), _
                                If(s施設名Cd = 32, Val(str様式07(39)), _
                                If(s施設名Cd = 33, Val(str様式07(48)), _
                                If(s施設名Cd = 34, Val(str様式07(57)), _
                                If(s施設名Cd = 35, Val(str様式08(3)), _
                                If(s施設名Cd = 36, Val(str様式08(12)), 0)))))))))))))))))))
                            'U0014(NO6)      合計額
                            strSQL = strSQL & ",J0014 = " & CStr( _
                                If(s施設名Cd = 19, Val(str様式(4)), _
                                If(s施設名Cd = 20, Val(str様式(13)), _
                                If(s施設名Cd = 21, Val(str様式(22)), _
                                If(s施設名Cd = 22, Val(str様式(31)), _
                                If(s施設名Cd = 23, Val(str様式(40)), _
                                If(s施設名Cd = 24, Val(str様式(49)), _
                                If(s施設名Cd = 25, Val(str様式(58)), _
                                If(s施設名Cd = 26, Val(str様式06(4)), _
                                If(s施設名Cd = 27, Val(str様式06(13)), _
                                If(s施設名Cd = 28, Val(str様式07(4)), _
                                If(s施設名Cd = 29, Val(str様式07(13)), _
                                If(s施設名Cd = 30, Val(str様式07(22)), _
                                If(s施設名Cd = 31, Val(str様式07(31)), _
                                If(s施設名Cd = 32, Val(str様式07(40)), _
                                If(s施設名Cd = 33, Val(str様式07(49)), _
                                If(s施設名Cd = 34, Val(str様式07(58)), _
                                If(s施設名Cd = 35, Val(str様式08(4)), _
                                If(s施設名Cd = 36, Val(str様式08(13)), 0)))))))))))))))))))
                            'U0015(NO7)      支払額
                            strSQL = strSQL & ",J0015 = " & CStr( _
                                If(s施設名Cd = 19, Val(str様式(5)), _
                                If(s施設名Cd = 20, Val(str様式(14)), _
                                If(s施設名Cd = 21, Val(str様式(23)), _
                                If(s施設名Cd = 22, Val(str様式(32)), _
                                If(s施設名Cd = 23, Val(str様式(41)), _
                                If(s施設名Cd = 24, Val(str様式(50)), _
                                If(s施設名Cd = 25, Val(str様式(59)), _
                                If(s施設名Cd = 26, Val(str様式06(5)), _
                                If(s施設名Cd = 27, Val(str様式06(14)), _
                                If(s施設名Cd = 28, Val(str様式07(5)), _
                                If(s施設名Cd = 29, Val(str様式07(14)), _
                                If(s施設名Cd = 30, Val(str様式07(23)), _
                                If(s施設名Cd = 31, Val(str様式07(32)), _
                                If(s施設名Cd = 32, Val(str様式07(41)), _
                                If(s施設名Cd = 33, Val(str様式07(50)), _
                                If(s施設名Cd = 34, Val(str様式07(59)), _
                                If(s施設名Cd = 35, Val(str様式08(5)), _
                                If(s施設名Cd = 36, Val(str様式08(14)), 0)))))))))))))))))))
                            'U0016(NO8)      不足 はレスポンス時に計算する
                            strSQL = strSQL & ",J0016 = 0"
                            'U0017(NO9)      単位数
                            strSQL = strSQL & ",J0017 = " & CStr( _
                                If(s施設名Cd = 19, Val(str様式(6)) / 100000, _
                                If(s施設名Cd = 20, Val(str様式(15)) / 100000, _
                                If(s施設名Cd = 21, Val(str様式(24)) / 100000, _
                                If(s施設名Cd = 22, Val(str様式(33)) / 100000, _
                                If(s施設名Cd = 23, Val(str様式(42)) / 100000, _
                                If(s施設名Cd = 24, Val(str様式(51)) / 100000, _
                                If(s施設名Cd = 25, Val(str様式(60)) / 100000, _
                                If(s施設名Cd = 26, Val(str様式06(6)) / 100000, _
                                If(s施設名Cd = 27, Val(str様式06(15)) / 100000, _
                                If(s施設名Cd = 28, Val(str様式07(6)) / 100000, _
                                If(s施設名Cd = 29, Val(str様式07(15)) / 100000, _
                                If(s施設名Cd = 30, Val(str様式07(24)) / 100000, _
                                If(s施設名Cd = 31, Val(str様式07(33)) / 100000, _
                                If(s施設名Cd = 32, Val(str様式07(42)) / 100000, _
                                If(s施設名Cd = 33, Val(str様式07(51)) / 100000, _
                                If(s施設名Cd = 34, Val(str様式07(60)) / 100000, _
                                If(s施設名Cd = 35, Val(str様式08(6)) / 100000, _
                                If(s施設名Cd = 36, Val(str様式08(15)) / 100000, 0)))))))))))))))))))
                            'U0018(NO10)     処遇区分加算Ⅰ
                            strSQL = strSQL & ",J0018 = " & CStr( _
                                If(s施設名Cd = 19, Val(str様式(7)), _
                                If(s施設名Cd = 20, Val(str様式(16)), _
                                If(s施設名Cd = 21, Val(str様式(25)), _
                                If(s施設名Cd = 22, Val(str様式(34)), _
                                If(s施設名Cd = 23, Val(str様式(43)), _
                                If(s施設名Cd = 24, Val(str様式(52)), _
                                If(s施設名Cd = 25, Val(str様式(61)), _
                                If(s施設名Cd = 26, Val(str様式06(7)), _
                                If(s施設名Cd = 27, Val(str様式06(16)), _
                                If(s施設名Cd = 28, Val(str様式07(7)), _
                                If(s施設名Cd = 29, Val(str様式07(16)), _
                                If(s施設名Cd = 30, Val(str様式07(25)), _
                                If(s施設名Cd = 31, Val(str様式07(34)), _
                                If(s施設名Cd = 32, Val(str様式07(43)), _
                                If(s施設名Cd = 33, Val(str様式07(52)), _
                                If(s施設名Cd = 34, Val(str様式07(61)), _
                                If(s施設名Cd = 35, Val(str様式08(7)), _
                                If(s施設名Cd = 36, Val(str様式08(16)), 0)))))))))))))))))))
                            'U0019(NO11)     処遇区分加算Ⅱ
                            strSQL = strSQL & ",J0019 = " & CStr( _
                                If(s施設名Cd = 19, Val(str様式(8)), _
                                If(s施設名Cd = 20, Val(str様式(17)), _
                                If(s施設名Cd = 21, Val(str様式(26)), _
                                If(s施設名Cd = 22, Val(str様式(35)), _
                                If(s施設名Cd = 23, Val(str様式(44)), _
                                If(s施設名Cd = 24, Val(str様式(53)), _
                                If(s施設名Cd = 25, Val(str様式(62)), _
                                If(s施設名Cd = 26, Val(str様式06(8)), _
                                If(s施設名Cd = 27, Val(str様式06(17)), _
                                If(s施設名Cd = 28, Val(str様式07(8)), _
                                If(s施設名Cd = 29, Val(str様式07(17)), _
                                If(s施設名Cd = 30, Val(str様式07(26)), _
                                If(s施設名Cd = 31, Val(str様式07(35)), _
                                If(s施設名Cd = 32, Val(str様式07(44)), _
                                If(s施設名Cd = 33, Val(str様式07(53)), _
                                If(s施設名Cd = 34, Val(str様式07(62)), _
                                If(s施設名Cd = 35, Val(str様式08(8)), _
                                If(s施設名Cd = 36, Val(str様式08(17)), 0)))))))))))))))))))
                            ' Every write from this method sets SEL to 0, whether the row is
                            ' updated or inserted.
                            strSQL = strSQL & ",SEL = 0"
                            ' Date.Today is joined as text, so CDATE receives the current
                            ' culture's short date with no time. The date is taken again at each
                            ' statement, so a run that passes midnight stores two different dates.
                            strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                            ' The WHERE clause uses only CHKKEY. Every existing row with that key
                            ' is overwritten, and the year, TCD, HCD and DIV columns are reset
                            ' from the new values.
                            strSQL = strSQL & " WHERE "
                            ' The key is escaped here in the same way as in the SET list, so the
                            ' UPDATE matches the stored text exactly.
                            strSQL = strSQL & "CHKKEY = '" & strチェックキー.Replace("'", "''") & "'"

                            ' A result of zero or less, once converted to Integer, is taken to
                            ' mean no row was matched, and an INSERT follows. A result that CInt
                            ' cannot convert raises an exception, which the Catch below rethrows.
                            If CInt(dbj.ExecuteSql5(strSQL)) <= 0 Then
                                strSQL = ""
                                ' The column list and the Values list are built in parallel. A
                                ' column added to one must be added at the same position in the
                                ' other, or values shift into the wrong columns.
                                strSQL = strSQL & "Insert Into JISY08F21C"
                                strSQL = strSQL & "  ("
                                strSQL = strSQL & "NENDO"
                                strSQL = strSQL & ",TUKI"
                                strSQL = strSQL & ",TCD"
                                strSQL = strSQL & ",HCD"
                                strSQL = strSQL & ",DIV"
                                ' CHKKEY is stored on insert so that the next run of the same
                                ' year, prefecture, insurer and division finds this row through
                                ' the UPDATE.
                                strSQL = strSQL & ",CHKKEY"
                                'U0001(NO1)      施設所在都道府県
                                strSQL = strSQL & ",J0001"
                                'U0002(NO2-1)    事業所コード 1桁目
                                strSQL = strSQL & ",J0002"
                                'U0003(NO2-2)    事業所コード 2桁目
                                strSQL = strSQL & ",J0003"
                                'U0004(NO2-3)    事業所コード 3桁目
                                strSQL = strSQL & ",J0004"
                                'U0010         "NO2-3"項目 九州運輸局コードに紐づいている事業所名
                                strSQL = strSQL & ",J0010"
                                'U0011(NO3)      算定額
                                strSQL = strSQL & ",J0011"
                                'U0012(NO4)      加算額
                                strSQL = strSQL & ",J0012"
                                'U0013(NO5)      上乗せ額
                                strSQL = strSQL & ",J0013"
                                'U0014(NO6)      合計額
                                strSQL = strSQL & ",J0014"
                                'U0015(NO7)      支払額
                                strSQL = strSQL & ",J0015"
                                'U0016(NO8)      不足額（レスポンス時に計算する)
                                strSQL = strSQL & ",J0016"
                                'U0017(NO9)      単位数
                                strSQL = strSQL & ",J0017"
                                'U0018(NO10)     処遇区分加算Ⅰ
                                strSQL = strSQL & ",J0018"
                                'U0019(NO11)     処遇区分加算Ⅱ
                                strSQL = strSQL & ",J0019"
                                ' SEL is paired with the literal 0 near the end of the Values
                                ' list.
                                strSQL = strSQL & ",SEL"
                                ' CDATE is paired with today's date as the last value.
                                strSQL = strSQL & ",CDATE"
                                ' The values that follow use the same expressions as the SET
                                ' clauses above. A change to one chain must be repeated in the
                                ' other, or updated and inserted rows will differ.
                                strSQL = strSQL & ") Values  ("
                                ' The year is quoted with the same date text as in the UPDATE.
                                strSQL = strSQL & " '" & strNenndo & "'"
                                ' TUKI is written as null here, as it is in the UPDATE.
                                strSQL = strSQL & ", null"
                                ' The prefecture code is written unquoted through Val, as in the
                                ' UPDATE.
                                strSQL = strSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                ' Val followed by ToString("000") pads short codes but does not
                                ' cut long ones. For example, 1234 stays "1234", and the check key
                                ' then grows by one character.
                                strSQL = strSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                                ' The division number becomes the DIV value, the same number that
                                ' ends the check key.
                                strSQL = strSQL & "," & intDivision
                                ' The same escaped key is used as in the UPDATE's WHERE clause.
                                strSQL = strSQL & ",'" & strチェックキー.Replace("'", "''") & "'"
                                'U0001(NO1)      施設所在都道府県
                                strSQL = strSQL & ", '" & _
                                    If(s施設名Cd = 19, str様式(0), _
                                    If(s施設名Cd = 20, str様式(9), _
                                    If(s施設名Cd = 21, str様式(18), _
                                    If(s施設名Cd = 22, str様式(27), _
                                    If(s施設名Cd = 23, str様式(36), _
                                    If(s施設名Cd = 24, str様式(45), _
                                    If(s施設名Cd = 25, str様式(54), _
                                    If(s施設名Cd = 26, str様式06(0), _
                                    If(s施設名Cd = 27, str様式06(9), _
                                    If(s施設名Cd = 28, str様式07(0), _
                                    If(s施設名Cd = 29, str様式07(9), _
                                    If(s施設名Cd = 30, str様式07(18), _
                                    If(s施設名Cd = 31, str様式07(27), _
                                    If(s施設名Cd = 32, str様式07(36), _
                                    If(s施設名Cd = 33, str様式07(45), _
                                    If(s施設名Cd = 34, str様式07(54), _
                                    If(s施設名Cd = 35, str様式08(0), _
                                    If(s施設名Cd = 36, str様式08(9), " ")))))))))))))))))).Trim().Replace("'", "''") & "'"
                                'U0002(NO2-1)    事業所コード 1桁目
                                strSQL = strSQL & ",'" & If(str附表.Trim() <> "", Mid(str附表, 1, 2).Trim(), "").Replace("'", "''") & "'"
                                'U0003(NO2-2)    事業所コード 2桁目
                                strSQL = strSQL & ",'" & If(str附表.Trim() <> "", Mid(str附表, 3, 2).Trim(), "").Replace("'", "''") & "'"
                                'U0004(NO2-3)    事業所コード 3桁目
                                strSQL = strSQL & ",'" & If(str附表.Trim() <> "", Mid(str附表, 5, 2).Trim(), "").Replace("'", "''") & "'"
                                'U0010         "NO2-3"項目 九州運輸局コードに紐づいている事業所名
                                If strTargetNendo.Trim() <> "" And str附表.Trim() <> "" Then
                                    ' This is the same name lookup as in the UPDATE branch, so a
                                    ' row that ends up inserted triggers Refer twice.
                                    strSQL = strSQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & strNenndo & "' AND 区分=2 AND CD='" & str附表.Trim().Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' A blank office code inserts an empty name, matching the
                                    ' UPDATE branch.
                                    strSQL = strSQL & ",''"
                                End If

                                'U0011(NO3)      算定額
                                strSQL = strSQL & "," & CStr( _
                                    If(s施設名Cd = 19, Val(str様式(1)), _
                                    If(s施設名Cd = 20, Val(str様式(10)), _
                                    If(s施設名Cd = 21, Val(str様式(19)), _
                                    If(s施設名Cd = 22, Val(str様式(28)), _
                                    If(s施設名Cd = 23, Val(str様式(37)), _
                                    If(s施設名Cd = 24, Val(str様式(46)), _
                                    If(s施設名Cd = 25, Val(str様式(55)), _
                                    If(s施設名Cd = 26, Val(str様式06(1)), _
                                    If(s施設名Cd = 27, Val(str様式06(10)), _
                                    If(s施設名Cd = 28, Val(str様式07(1)), _
                                    If(s施設名Cd = 29, Val(str様式07(10)), _
                                    If(s施設名Cd = 30, Val(str様式07(19)), _
                                    If(s施設名Cd = 31, Val(str様式07(28)), _
                                    If(s施設名Cd = 32, Val(str様式07(37)), _
                                    If(s施設名Cd = 33, Val(str様式07(46)), _
                                    If(s施設名Cd = 34, Val(str様式07(55)), _
                                    If(s施設名Cd = 35, Val(str様式08(1)), _
                                    If(s施設名Cd = 36, Val(str様式08(10)), 0)))))))))))))))))))
                                'U0012(NO4)      加算額
                                strSQL = strSQL & "," & CStr( _
                                    If(s施設名Cd = 19, Val(str様式(2)), _
                                    If(s施設名Cd = 20, Val(str様式(11)), _
                                    If(s施設名Cd = 21, Val(str様式(20)), _
                                    If(s施設名Cd = 22, Val(str様式(29)), _
                                    If(s施設名Cd = 23, Val(str様式(38)), _
                                    If(s施設名Cd = 24, Val(str様式(47)), _
                                    If(s施設名Cd = 25, Val(str様式(56)), _
                                    If(s施設名Cd = 26, Val(str様式06(2)), _
                                    If(s施設名Cd = 27, Val(str様式06(11)), _
                                    If(s施設名Cd = 28, Val(str様式07(2)), _
                                    If(s施設名Cd = 29, Val(str様式07(11)), _
                                    If(s施設名Cd = 30, Val(str様式07(20)), _
                                    If(s施設名Cd = 31, Val(str様式07(29)), _
                                    If(s施設名Cd = 32, Val(str様式07(38)), _
                                    If(s施設名Cd = 33, Val(str様式07(47)), _
                                    If(s施設名Cd = 34, Val(str様式07(56)), _
                                    If(s施設名Cd = 35, Val(str様式08(2)), _
                                    If(s施設名Cd = 36, Val(str様式08(11)), 0)))))))))))))))))))
                                'U0013(NO5)      上乗せ額
                                strSQL = strSQL & "," & CStr( _
                                    If(s施設名Cd = 19, Val(str様式(3)), _
                                    If(s施設名Cd = 20, Val(str様式(12)), _
                                    If(s施設名Cd = 21, Val(str様式(21)), _
                                    If(s施設名Cd = 22, Val(str様式(30)), _
                                    If(s施設名Cd = 23, Val(str様式(39)), _
                                    If(s施設名Cd = 24, Val(str様式(48)), _
                                    If(s施設名Cd = 25, Val(str様式(57)), _
                                    If(s施設名Cd = 26, Val(str様式06(3)), _
                                    If(s施設名Cd = 27, Val(str様式06(12)), _
                                    If(s施設名Cd = 28, Val(str様式07(3)), _
                                    If(s施設名Cd = 29, Val(str様式07(12)), _
                                    If(s施設名Cd = 30, Val(str様式07(21)), _
                                    If(s施設名Cd = 31, Val(str様式07(30)), _
                                    If(s施設名Cd = 32, Val(str様式07(39)), _
                                    If(s施設名Cd = 33, Val(str様式07(48)), _
                                    If(s施設名Cd = 34, Val(str様式07(57)), _
                                    If(s施設名Cd = 35, Val(str様式08(3)), _
                                    If(s施設名Cd = 36, Val(str様式08(12)), 0)))))))))))))))))))
                                'U0014(NO6)      合計額
                                strSQL = strSQL & "," & CStr( _
                                    If(s施設名Cd = 19, Val(str様式(4)), _
                                    If(s施設名Cd = 20, Val(str様式(13)), _
                                    If(s施設名Cd = 21, Val(str様式(22)), _
                                    If(s施設名Cd = 22, Val(str様式(31)), _
                                    If(s施設名Cd = 23, Val(str様式(40)), _
                                    If(s施設名Cd = 24, Val(str様式(49)), _
                                    If(s施設名Cd = 25, Val(str様式(58)), _
                                    If(s施設名Cd = 26, Val(str様式06(4)), _
                                    If(s施設名Cd = 27, Val(str様式06(13)), _
                                    If(s施設名Cd = 28, Val(str様式07(4)), _
                                    If(s施設名Cd = 29, Val(str様式07(13)), _
                                    If(s施設名Cd = 30, Val(str様式07(22)), _
                                    If(s施設名Cd = 31, Val(str様式07(31)), _
                                    If(s施設名Cd = 32, Val(str様式07(40)), _
                                    If(s施設名Cd = 33, Val(str様式07(49)), _
                                    If(s施設名Cd = 34, Val(str様式07(58)), _
                                    If(s施設名Cd = 35, Val(str様式08(4)), _
                                    If(s施設名Cd = 36, Val(str様式08(13)), 0)))))))))))))))))))
                                'U0015(NO7)      支払額
                                strSQL = strSQL & "," & CStr( _
                                    If(s施設名Cd = 19, Val(str様式(5)), _
                                    If(s施設名Cd = 20, Val(str様式(14)), _
                                    If(s施設名Cd = 21, Val(str様式(23)), _
                                    If(s施設名Cd = 22, Val(str様式(32)), _
                                    If(s施設名Cd = 23, Val(str様式(41)), _
                                    If(s施設名Cd = 24, Val(str様式(50)), _
                                    If(s施設名Cd = 25, Val(str様式(59)), _
                                    If(s施設名Cd = 26, Val(str様式06(5)), _
                                    If(s施設名Cd = 27, Val(str様式06(14)), _
                                    If(s施設名Cd = 28, Val(str様式07(5)), _
                                    If(s施設名Cd = 29, Val(str様式07(14)), _
                                    If(s施設名Cd = 30, Val(str様式07(23)), _
                                    If(s施設名Cd = 31, Val(str様式07(32)), _
                                    If(s施設名Cd = 32, Val(str様式07(41)), _
                                    If(s施設名Cd = 33, Val(str様式07(50)), _
                                    If(s施設名Cd = 34, Val(str様式07(59)), _
                                    If(s施設名Cd = 35, Val(str様式08(5)), _
                                    If(s施設名Cd = 36, Val(str様式08(14)), 0)))))))))))))))))))
                                'U0016(NO8)      不足 はレスポンス時に計算する
                                strSQL = strSQL & "," & "0"
                                'U0017(NO9)      単位数
                                strSQL = strSQL & "," & CStr( _
                                    If(s施設名Cd = 19, Val(str様式(6)) / 100000, _
                                    If(s施設名Cd = 20, Val(str様式(15)) / 100000, _
                                    If(s施設名Cd = 21, Val(str様式(24)) / 100000, _
                                    If(s施設名Cd = 22, Val(str様式(33)) / 100000, _
                                    If(s施設名Cd = 23, Val(str様式(42)) / 100000, _
                                    If(s施設名Cd = 24, Val(str様式(51)) / 100000, _
                                    If(s施設名Cd = 25, Val(str様式(60)) / 100000, _
                                    If(s施設名Cd = 26, Val(str様式06(6)) / 100000, _
                                    If(s施設名Cd = 27, Val(str様式06(15)) / 100000, _
                                    If(s施設名Cd = 28, Val(str様式07(6)) / 100000, _
                                    If(s施設名Cd = 29, Val(str様式07(15)) / 100000, _
                                    If(s施設名Cd = 30, Val(str様式07(24)) / 100000, _
                                    If(s施設名Cd = 31, Val(str様式07(33)) / 100000, _
                                    If(s施設名Cd = 32, Val(str様式07(42)) / 100000, _
                                    If(s施設名Cd = 33, Val(str様式07(51)) / 100000, _
                                    If(s施設名Cd = 34, Val(str様式07(60)) / 100000, _
                                    If(s施設名Cd = 35, Val(str様式08(6)) / 100000, _
                                    If(s施設名Cd = 36, Val(str様式08(15)) / 100000, 0)))))))))))))))))))
                                'U0018(NO10)     処遇区分加算Ⅰ
                                strSQL = strSQL & "," & CStr( _
                                    If(s施設名Cd = 19, Val(str様式(7)), _
                                    If(s施設名Cd = 20, Val(str様式(16)), _
                                    If(s施設名Cd = 21, Val(str様式(25)), _
                                    If(s施設名Cd = 22, Val(str様式(34)), _
                                    If(s施設名Cd = 23, Val(str様式(43)), _
                                    If(s施設名Cd = 24, Val(str様式(52)), _
                                    If(s施設名Cd = 25, Val(str様式(61)), _
                                    If(s施設名Cd = 26, Val(str様式06(7)), _
                                    If(s施設名Cd = 27, Val(str様式06(16)), _
                                    If(s施設名Cd = 28, Val(str様式07(7)), _
                                    If(s施設名Cd = 29, Val(str様式07(16)), _
                                    If(s施設名Cd = 30, Val(str様式07(25)), _
                                    If(s施設名Cd = 31, Val(str様式07(34)), _
                                    If(s施設名Cd = 32, Val(str様式07(43)), _
                                    If(s施設名Cd = 33, Val(str様式07(52)), _
                                    If(s施設名Cd = 34, Val(str様式07(61)), _
                                    If(s施設名Cd = 35, Val(str様式08(7)), _
                                    If(s施設名Cd = 36, Val(str様式08(16)), 0)))))))))))))))))))
                                'U0019(NO11)     処遇区分加算Ⅱ
                                strSQL = strSQL & "," & CStr( _
                                    If(s施設名Cd = 19, Val(str様式(8)), _
                                    If(s施設名Cd = 20, Val(str様式(17)), _
                                    If(s施設名Cd = 21, Val(str様式(26)), _
                                    If(s施設名Cd = 22, Val(str様式(35)), _
                                    If(s施設名Cd = 23, Val(str様式(44)), _
                                    If(s施設名Cd = 24, Val(str様式(53)), _
                                    If(s施設名Cd = 25, Val(str様式(62)), _
                                    If(s施設名Cd = 26, Val(str様式06(8)), _
                                    If(s施設名Cd = 27, Val(str様式06(17)), _
                                    If(s施設名Cd = 28, Val(str様式07(8)), _
                                    If(s施設名Cd = 29, Val(str様式07(17)), _
                                    If(s施設名Cd = 30, Val(str様式07(26)), _
                                    If(s施設名Cd = 31, Val(str様式07(35)), _
                                    If(s施設名Cd = 32, Val(str様式07(44)), _
                                    If(s施設名Cd = 33, Val(str様式07(53)), _
                                    If(s施設名Cd = 34, Val(str様式07(62)), _
                                    If(s施設名Cd = 35, Val(str様式08(8)), _
                                    If(s施設名Cd = 36, Val(str様式08(17)), 0)))))))))))))))))))
                                ' This 0 goes into SEL and must stay after the J0019 value.
                                strSQL = strSQL & "," & "0"
                                ' The date is taken again here rather than reused from the UPDATE.
                                strSQL = strSQL & ", '" & Date.Today & "'"
                                strSQL = strSQL & ")"
                                ' The INSERT is run only after the UPDATE reported no match.
                                intRet = dbj.ExecuteSql5(strSQL)
                            End If
                        End If
                        '2015/04/14 ADD 保険者マスタ参照仕様統一対応 ----------<<<<<
                    End If
                Next
            Next
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message gains the
            ' method name. Statements that already ran before the failure are not undone by this
            ' method.
            Throw New Exception("DJIY07022F12 " & ex.Message, ex)
        End Try
        ' True is returned even when no row matched the form, kind or year range, or when no
        ' insurer check passed, so it means only that no exception occurred.
        DJIY07022F12 = True
    End Function
End Class
