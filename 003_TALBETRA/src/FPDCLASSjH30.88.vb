' Copies result rows from the two-dimensional work array JISYFDW2 into table JISY08KF711 for one
' form code (g様式) and one 区分, limited to a range of years. For each DIV from 46 to 60, the method
' scans the columns Y of the array. It keeps a column when its row 0 gives a year in range, row 7
' equals the form, row 3 is "10" and the insurer code in row 2 passes the ワーク有 check. Each DIV
' reads its own nine-value group: DIV 46–52 from the record's rows 8 onward, DIV 53–59 from the
' matching REC=11 record and DIV 60 from the REC=12 record, both fetched through ワーク参照1. The group
' becomes one table row keyed by KBN plus CHKKEY; it is written by an UPDATE, followed by an
' INSERT when the update reports no row. The method returns False when JISYFDW2 is Nothing, True
' after a full pass, and rethrows any error with its name and 区分 prepended.
Partial Public Class FPDCLASSjH30

    '--------------------------------------------------
    '　実施計画支援システムデータ移送（実績）
    '--------------------------------------------------
    Public Function DJIY070112F14(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        ' strSQL is reused for both statements of each record and is cleared before each build, so
        ' text from the UPDATE never carries into the INSERT.
        Dim strSQL As String = ""
        '
        DJIY070112F14 = False
        '
        Try
            '
            If JISYFDW2 Is Nothing Then
                ' When no array is loaded, the table is left untouched and False is the result;
                ' every other outcome is True or a thrown exception.
                DJIY070112F14 = False
                Exit Function
            End If
            '
            Dim IX As Integer
            '
            For DIV As Integer = 46 To 60
                'レコード
                For Y As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    '存在チェック
                    If JISYFDW2(0, Y) Is Nothing OrElse JISYFDW2(0, Y) = "" Then Exit For
                    'データ判別
                    Dim wN_DATE As String = (Val(JISYFDW2(0, Y)) + 2000).ToString("0000") & "0101"
                    ' Row 0 holds a year counted from 2000: "25" gives wN_DATE "20250101", parsed
                    ' as 1 January 2025, and non-numeric text gives Val 0 and so the year 2000.
                    ' Assigning the Date to a String yields the current culture's date text. The
                    ' filter below compares that text with g開始年度 and g終了年度 as strings, so the
                    ' bounds must be in the same text form for the check to act as a date range.
                    ' The loop above stops at the first column whose row 0 is Nothing or empty, so
                    ' later columns are never read.
                    Dim wNENDO As String = DateTime.Parse(wN_DATE.Substring(0, 4) & "/" & wN_DATE.Substring(4, 2) & "/" & wN_DATE.Substring(6, 2))
                    '
                    If JISYFDW2(7, Y) = g様式 And JISYFDW2(3, Y) = "10" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then
                        '
                        Dim wﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' d is DIV as text; each If(d = 46, ...) below converts it back to a
                        ' number for the comparison. CHKKEY joins the four-digit year, six zeros,
                        ' the prefecture argument as given, the three-digit insurer code and DIV
                        ' as two digits. For example, 2025, "13", insurer 5 and DIV 46 give
                        ' "20250000001300546". Because DIV ends the key, one record yields up to
                        ' 15 distinct rows, one per DIV.
                        Dim d As String = DIV
                        ' w区分 holds the same value as g区分; SET and VALUES use one and WHERE uses
                        ' the other, so an update never changes a row's KBN.
                        Dim w区分 As String = g区分
                        ' The insurer code goes into the key as three digits, so "5" and "005" give
                        ' the same key.
                        Dim wCHKKEY As String = DateTime.Parse(wNENDO).ToString("yyyy") & "000000" & wﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & Val(JISYFDW2(2, Y)).ToString("000") & Int32.Parse(d).ToString("00")
                        ' w事業名 takes the untrimmed first value of the current DIV's group and
                        ' drives J0001 to J0004 and the J0010 lookup. Only the branch matching d
                        ' is evaluated. HIT is therefore indexed only for DIV 53–59 and CD only
                        ' for DIV 60, so a lookup result too short for its group fails only in
                        ' that DIV, and the exception then ends the whole run.
                        Dim w事業名 As String
                        '
                        '保険者マスタに存在チェック
                        If ワーク有(JISYFDW2(2, Y), "保険者マスタ", "HCD", "SEL=1") Then
                            ' wDATA copies rows 8 to 87 of column Y into 80 slots, so wDATA(i) is
                            ' JISYFDW2(i + 8, Y). DIV 46–52 read the group starting at slot (DIV −
                            ' 46) × 9; for example DIV 48 starts at wDATA(18), which is row 26. A
                            ' group's nine values feed, in order, the name, J0011–J0015, J0017,
                            ' J0018 and J0019, and no DIV reads past slot 62.
                            Dim wDATA As String()
                            '現年度
                            wDATA = {JISYFDW2(8, Y), JISYFDW2(9, Y), JISYFDW2(10, Y), JISYFDW2(11, Y), JISYFDW2(12, Y), JISYFDW2(13, Y), JISYFDW2(14, Y), JISYFDW2(15, Y), JISYFDW2(16, Y), JISYFDW2(17, Y), JISYFDW2(18, Y), JISYFDW2(19, Y), JISYFDW2(20, Y), JISYFDW2(21, Y), JISYFDW2(22, Y), JISYFDW2(23, Y), JISYFDW2(24, Y), JISYFDW2(25, Y), JISYFDW2(26, Y), JISYFDW2(27, Y), JISYFDW2(28, Y), JISYFDW2(29, Y), JISYFDW2(30, Y), JISYFDW2(31, Y), JISYFDW2(32, Y), JISYFDW2(33, Y), JISYFDW2(34, Y), JISYFDW2(35, Y), JISYFDW2(36, Y), JISYFDW2(37, Y), JISYFDW2(38, Y), JISYFDW2(39, Y), JISYFDW2(40, Y), JISYFDW2(41, Y), JISYFDW2(42, Y), JISYFDW2(43, Y), JISYFDW2(44, Y), JISYFDW2(45, Y), JISYFDW2(46, Y), JISYFDW2(47, Y), JISYFDW2(48, Y), JISYFDW2(49, Y), JISYFDW2(50, Y), JISYFDW2(51, Y), JISYFDW2(52, Y), JISYFDW2(53, Y), JISYFDW2(54, Y), JISYFDW2(55, Y), JISYFDW2(56, Y), JISYFDW2(57, Y), JISYFDW2(58, Y), JISYFDW2(59, Y), JISYFDW2(60, Y), JISYFDW2(61, Y), JISYFDW2(62, Y), JISYFDW2(63, Y), JISYFDW2(64, Y), JISYFDW2(65, Y), JISYFDW2(66, Y), JISYFDW2(67, Y), JISYFDW2(68, Y), JISYFDW2(69, Y), JISYFDW2(70, Y), JISYFDW2(71, Y), JISYFDW2(72, Y), JISYFDW2(73, Y), JISYFDW2(74, Y), JISYFDW2(75, Y), JISYFDW2(76, Y), JISYFDW2(77, Y), JISYFDW2(78, Y), JISYFDW2(79, Y), JISYFDW2(80, Y), JISYFDW2(81, Y), JISYFDW2(82, Y), JISYFDW2(83, Y), JISYFDW2(84, Y), JISYFDW2(85, Y), JISYFDW2(86, Y), JISYFDW2(87, Y)}
                            'HIT,CD,J0001～J0019取得
                            Dim HIT() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=11 AND NENDO=" & Val(JISYFDW2(0, Y)) & " AND TCD=" & Val(JISYFDW2(1, Y)) & " AND HCD=" & Val(JISYFDW2(2, Y)), Y + 1)
                            ' HIT (REC=11) and CD (REC=12) are looked up from column Y + 1 onward,
                            ' matched on the raw row-0 year, the record's own row-1 TCD and its
                            ' insurer code. The prefecture argument that is written to the table
                            ' plays no part in this match. HIT serves DIV 53–59 from slot (DIV −
                            ' 53) × 9, and CD serves DIV 60 from slots 0–8. Since the DIV loop is
                            ' outermost, these lookups and the ワーク有 check are repeated for every
                            ' DIV.
                            Dim CD() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=12 AND NENDO=" & Val(JISYFDW2(0, Y)) & " AND TCD=" & Val(JISYFDW2(1, Y)) & " AND HCD=" & Val(JISYFDW2(2, Y)), Y + 1)
                            ' CHK (REC=13) feeds only 入力フラグ, and only for DIV 52 to 54.
                            Dim CHK() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=13 AND NENDO=" & Val(JISYFDW2(0, Y)) & " AND TCD=" & Val(JISYFDW2(1, Y)) & " AND HCD=" & Val(JISYFDW2(2, Y)), Y + 1)
                            '
                            '事業名
                            w事業名 = If(d = 46, wDATA(0),
                                If(d = 47, wDATA(9),
                                If(d = 48, wDATA(18),
                                If(d = 49, wDATA(27),
                                If(d = 50, wDATA(36),
                                If(d = 51, wDATA(45),
                                If(d = 52, wDATA(54),
                                If(d = 53, HIT(0),
                                If(d = 54, HIT(9),
                                If(d = 55, HIT(18),
                                If(d = 56, HIT(27),
                                If(d = 57, HIT(36),
                                If(d = 58, HIT(45),
                                If(d = 59, HIT(54),
                                If(d = 60, CD(0), " ")))))))))))))))
                            '
                            strSQL = ""
                            ' The UPDATE sets every column, key columns included, from freshly
                            ' built values, so rerunning the same years overwrites a row instead
                            ' of adding one, as long as KBN and CHKKEY match; TUKI is always set
                            ' to null.
                            strSQL += "UPDATE JISY08KF711"
                            strSQL += "   SET "
                            ' NENDO receives the culture-formatted date text from wNENDO, not the
                            ' four-digit year that starts CHKKEY.
                            strSQL += "NENDO = " & "'" & wNENDO & "'"
                            strSQL += ",TUKI = null"
                            ' TCD is the prefecture argument as a number, while CHKKEY embeds the
                            ' same argument as raw text, so "13" and "013" give the same TCD but
                            ' different keys.
                            strSQL += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            ' HCD is formatted as three digits and appended without quotes, so it
                            ' reaches the statement as an unquoted literal such as 005.
                            strSQL += ",HCD = " & Val(JISYFDW2(2, Y)).ToString("000")
                            strSQL += ",DIV = " & DIV
                            ' Every text column below is wrapped in single quotes with embedded
                            ' quotes doubled, and every numeric column goes in unquoted after Val.
                            strSQL += ",KBN = " & "'" & Replace(g区分, "'", "''") & "'"
                            strSQL += ",CHKKEY = " & "'" & Replace(wCHKKEY, "'", "''") & "'"
                            ' J0001 is the same group value as w事業名, but trimmed before escaping.
                            strSQL += ",J0001 = " & "'" & Replace(If(d = 46, wDATA(0),
                                If(d = 47, wDATA(9),
                                If(d = 48, wDATA(18),
                                If(d = 49, wDATA(27),
                                If(d = 50, wDATA(36),
                                If(d = 51, wDATA(45),
                                If(d = 52, wDATA(54),
                                If(d = 53, HIT(0),
                                If(d = 54, HIT(9),
                                If(d = 55, HIT(18),
                                If(d = 56, HIT(27),
                                If(d = 57, HIT(36),
                                If(d = 58, HIT(45),
                                If(d = 59, HIT(54),
                                If(d = 60, CD(0), " "))))))))))))))).Trim, "'", "''") & "'"
                            ' J0002 to J0004 are the first three 2-character pieces of the name:
                            ' "010203" gives "01", "02", "03". A non-blank name shorter than 6
                            ' characters gives shorter or empty pieces.
                            strSQL += ",J0002 = " & "'" & Replace(If(w事業名.Trim <> "", Mid(w事業名, 1, 2).Trim, ""), "'", "''") & "'"
                            strSQL += ",J0003 = " & "'" & Replace(If(w事業名.Trim <> "", Mid(w事業名, 3, 2).Trim, ""), "'", "''") & "'"
                            ' Characters past the sixth reach none of J0002 to J0004, so for
                            ' "01020304" the trailing "04" appears only in J0001.
                            strSQL += ",J0004 = " & "'" & Replace(If(w事業名.Trim <> "", Mid(w事業名, 5, 2).Trim, ""), "'", "''") & "'"
                            '
                            '事業名E,事業番号が指定された場合は事業名も出力する・・・位置を戻すように
                            If wN_DATE.Trim <> "" And w事業名.Trim <> "" Then
                                ' J0010 is the 中名称 found in 附表事業名 for 区分 2, this record's NENDO
                                ' text and a CD equal to the trimmed name, and the result is
                                ' escaped again before quoting. wN_DATE always has eight
                                ' characters, so only a blank name selects the empty string below.
                                strSQL += ",J0010 = " & "'" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=" & 2 & " AND CD='" & Replace(w事業名.Trim, "'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' An empty J0010 keeps the column count the same as in the branch
                                ' with a name.
                                strSQL += ",J0010 = " & "''"
                            End If
                            ' J0011 to J0015 come from group slots 1 to 5 through Val, so blank or
                            ' non-numeric text becomes 0 and "12abc" becomes 12.
                            strSQL += ",J0011 = " & If(d = 46, Val(wDATA(1)),
                                If(d = 47, Val(wDATA(10)),
                                If(d = 48, Val(wDATA(19)),
                                If(d = 49, Val(wDATA(28)),
                                If(d = 50, Val(wDATA(37)),
                                If(d = 51, Val(wDATA(46)),
                                If(d = 52, Val(wDATA(55)),
                                If(d = 53, Val(HIT(1)),
                                If(d = 54, Val(HIT(10)),
                                If(d = 55, Val(HIT(19)),
                                If(d = 56, Val(HIT(28)),
                                If(d = 57, Val(HIT(37)),
                                If(d = 58, Val(HIT(46)),
                                If(d = 59, Val(HIT(55)),
                                If(d = 60, Val(CD(1)), 0)))))))))))))))
                            strSQL += ",J0012 = " & If(d = 46, Val(wDATA(2)),
                                If(d = 47, Val(wDATA(11)),
                                If(d = 48, Val(wDATA(20)),
                                If(d = 49, Val(wDATA(29)),
                                If(d = 50, Val(wDATA(38)),
                                If(d = 51, Val(wDATA(47)),
                                If(d = 52, Val(wDATA(56)),
                                If(d = 53, Val(HIT(2)),
                                If(d = 54, Val(HIT(11)),
                                If(d = 55, Val(HIT(20)),
                                If(d = 56, Val(HIT(29)),
                                If(d = 57, Val(HIT(38)),
                                If(d = 58, Val(HIT(47)),
                                If(d = 59, Val(HIT(56)),
                                If(d = 60, Val(CD(2)), 0)))))))))))))))
                            strSQL += ",J0013 = " & If(d = 46, Val(wDATA(3)),
                                If(d = 47, Val(wDATA(12)),
                                If(d = 48, Val(wDATA(21)),
                                If(d = 49, Val(wDATA(30)),
                                If(d = 50, Val(wDATA(39)),
                                If(d = 51, Val(wDATA(48)),
                                If(d = 52, Val(wDATA(57)),
                                If(d = 53, Val(HIT(3)),
                                If(d = 54, Val(HIT(12)),
                                If(d = 55, Val(HIT(21)),
                                If(d = 56, Val(HIT(30)),
                                If(d = 57, Val(HIT(39)),
                                If(d = 58, Val(HIT(48)),
                                If(d = 59, Val(HIT(57)),
                                If(d = 60, Val(CD(3)), 0)))))))))))))))
                            strSQL += ",J0014 = " & If(d = 46, Val(wDATA(4)),
                                If(d = 47, Val(wDATA(13)),
                                If(d = 48, Val(wDATA(22)),
                                If(d = 49, Val(wDATA(31)),
                                If(d = 50, Val(wDATA(40)),
                                If(d = 51, Val(wDATA(49)),
                                If(d = 52, Val(wDATA(58)),
                                If(d = 53, Val(HIT(4)),
                                If(d = 54, Val(HIT(13)),
                                If(d = 55, Val(HIT(22)),
                                If(d = 56, Val(HIT(31)),
                                If(d = 57, Val(HIT(40)),
                                If(d = 58, Val(HIT(49)),
                                If(d = 59, Val(HIT(58)),
                                If(d = 60, Val(CD(4)), 0)))))))))))))))
                            strSQL += ",J0015 = " & If(d = 46, Val(wDATA(5)),
                                If(d = 47, Val(wDATA(14)),
                                If(d = 48, Val(wDATA(23)),
                                If(d = 49, Val(wDATA(32)),
                                If(d = 50, Val(wDATA(41)),
                                If(d = 51, Val(wDATA(50)),
                                If(d = 52, Val(wDATA(59)),
                                If(d = 53, Val(HIT(5)),
                                If(d = 54, Val(HIT(14)),
                                If(d = 55, Val(HIT(23)),
                                If(d = 56, Val(HIT(32)),
                                If(d = 57, Val(HIT(41)),
                                If(d = 58, Val(HIT(50)),
                                If(d = 59, Val(HIT(59)),
                                If(d = 60, Val(CD(5)), 0)))))))))))))))
                            ' J0016 is written as 0 on every update and every insert.
                            strSQL += ",J0016 = " & 0
                            ' J0017 scales group slot 6 down by 100000: "250000" becomes 2.5. The
                            ' Double is appended by string conversion, so its decimal text follows
                            ' the current culture.
                            strSQL += ",J0017 = " & If(d = 46, Val(wDATA(6)) / 100000,
                                If(d = 47, Val(wDATA(15)) / 100000,
                                If(d = 48, Val(wDATA(24)) / 100000,
                                If(d = 49, Val(wDATA(33)) / 100000,
                                If(d = 50, Val(wDATA(42)) / 100000,
                                If(d = 51, Val(wDATA(51)) / 100000,
                                If(d = 52, Val(wDATA(60)) / 100000,
                                If(d = 53, Val(HIT(6)) / 100000,
                                If(d = 54, Val(HIT(15)) / 100000,
                                If(d = 55, Val(HIT(24)) / 100000,
                                If(d = 56, Val(HIT(33)) / 100000,
                                If(d = 57, Val(HIT(42)) / 100000,
                                If(d = 58, Val(HIT(51)) / 100000,
                                If(d = 59, Val(HIT(60)) / 100000,
                                If(d = 60, Val(CD(6)) / 100000, 0)))))))))))))))
                            ' J0018 and J0019 take group slots 7 and 8, changed only by Val.
                            strSQL += ",J0018 = " & If(d = 46, Val(wDATA(7)),
                                If(d = 47, Val(wDATA(16)),
                                If(d = 48, Val(wDATA(25)),
                                If(d = 49, Val(wDATA(34)),
                                If(d = 50, Val(wDATA(43)),
                                If(d = 51, Val(wDATA(52)),
                                If(d = 52, Val(wDATA(61)),
                                If(d = 53, Val(HIT(7)),
                                If(d = 54, Val(HIT(16)),
                                If(d = 55, Val(HIT(25)),
                                If(d = 56, Val(HIT(34)),
                                If(d = 57, Val(HIT(43)),
                                If(d = 58, Val(HIT(52)),
                                If(d = 59, Val(HIT(61)),
                                If(d = 60, Val(CD(7)), 0)))))))))))))))
                            strSQL += ",J0019 = " & If(d = 46, Val(wDATA(8)),
                                If(d = 47, Val(wDATA(17)),
                                If(d = 48, Val(wDATA(26)),
                                If(d = 49, Val(wDATA(35)),
                                If(d = 50, Val(wDATA(44)),
                                If(d = 51, Val(wDATA(53)),
                                If(d = 52, Val(wDATA(62)),
                                If(d = 53, Val(HIT(8)),
                                If(d = 54, Val(HIT(17)),
                                If(d = 55, Val(HIT(26)),
                                If(d = 56, Val(HIT(35)),
                                If(d = 57, Val(HIT(44)),
                                If(d = 58, Val(HIT(53)),
                                If(d = 59, Val(HIT(62)),
                                If(d = 60, Val(CD(8)), 0)))))))))))))))
                            ' 入力フラグ comes from CHK slot 9 for DIV 52, slot 10 for DIV 53 and slot
                            ' 11 for DIV 54; every other DIV writes 0.
                            strSQL += ",入力フラグ = " & If(d = 52, Val(CHK(9)),
                                If(d = 53, Val(CHK(10)),
                                If(d = 54, Val(CHK(11)), 0)))
                            ' SEL is reset to 0 on each write.
                            strSQL += ",SEL = " & 0
                            ' CDATE is today's date as culture-formatted text, the same form in
                            ' which NENDO is written.
                            strSQL += ",CDATE = " & "'" & Date.Today & "'"
                            ' Rows are matched on KBN and CHKKEY alone, so year, TCD, HCD and DIV
                            ' take part in the match only through their places in CHKKEY.
                            strSQL += " WHERE "
                            strSQL += "KBN = " & "'" & Replace(w区分, "'", "''") & "'"
                            strSQL += " AND CHKKEY = " & "'" & Replace(wCHKKEY, "'", "''") & "'"
                            '
                            IX = dbj.ExecuteSql5(strSQL)
                            ' A result of zero or below counts as "no row updated" and leads to
                            ' the INSERT; a positive result means the row already existed and was
                            ' overwritten.
                            If IX <= 0 Then
                                'INSERT文生成
                                strSQL = ""
                                ' The INSERT names the same columns in the same order as the
                                ' UPDATE sets them, so a column added to one statement must be
                                ' added to the other, and VALUES must stay aligned with this list.
                                strSQL += "Insert Into JISY08KF711"
                                strSQL += "  ("
                                strSQL += "NENDO"
                                strSQL += ",TUKI"
                                strSQL += ",TCD"
                                strSQL += ",HCD"
                                strSQL += ",DIV"
                                strSQL += ",KBN"
                                strSQL += ",CHKKEY"
                                strSQL += ",J0001"
                                strSQL += ",J0002"
                                strSQL += ",J0003"
                                strSQL += ",J0004"
                                strSQL += ",J0010"
                                strSQL += ",J0011"
                                strSQL += ",J0012"
                                strSQL += ",J0013"
                                strSQL += ",J0014"
                                strSQL += ",J0015"
                                strSQL += ",J0016"
                                strSQL += ",J0017"
                                strSQL += ",J0018"
                                strSQL += ",J0019"
                                strSQL += ",入力フラグ"
                                strSQL += ",SEL"
                                strSQL += ",CDATE"
                                strSQL += ") Values  ("
                                ' Each value repeats the matching UPDATE expression, so the first
                                ' write of a key stores exactly what a later update would.
                                strSQL += " " & "'" & wNENDO & "'"
                                strSQL += ", null"
                                strSQL += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                strSQL += "," & Val(JISYFDW2(2, Y)).ToString("000")
                                strSQL += "," & DIV
                                strSQL += ", " & "'" & Replace(g区分, "'", "''") & "'"
                                strSQL += "," & "'" & Replace(wCHKKEY, "'", "''") & "'"
                                ' As in the UPDATE, J0001 is the trimmed form of the group's first
                                ' value.
                                strSQL += ", " & "'" & Replace(If(d = 46, wDATA(0),
                                    If(d = 47, wDATA(9),
                                    If(d = 48, wDATA(18),
                                    If(d = 49, wDATA(27),
                                    If(d = 50, wDATA(36),
                                    If(d = 51, wDATA(45),
                                    If(d = 52, wDATA(54),
                                    If(d = 53, HIT(0),
                                    If(d = 54, HIT(9),
                                    If(d = 55, HIT(18),
                                    If(d = 56, HIT(27),
                                    If(d = 57, HIT(36),
                                    If(d = 58, HIT(45),
                                    If(d = 59, HIT(54),
                                    If(d = 60, CD(0), " "))))))))))))))).Trim, "'", "''") & "'"
                                ' The same three two-character name pieces as in the UPDATE fill
                                ' J0002 to J0004.
                                strSQL += "," & "'" & Replace(If(w事業名.Trim <> "", Mid(w事業名, 1, 2).Trim, ""), "'", "''") & "'"
                                strSQL += "," & "'" & Replace(If(w事業名.Trim <> "", Mid(w事業名, 3, 2).Trim, ""), "'", "''") & "'"
                                strSQL += "," & "'" & Replace(If(w事業名.Trim <> "", Mid(w事業名, 5, 2).Trim, ""), "'", "''") & "'"
                                If wN_DATE.Trim <> "" And w事業名.Trim <> "" Then
                                    ' The 附表事業名 lookup is issued again here, so an inserted row
                                    ' costs two lookups for J0010.
                                    strSQL += ", " & "'" & Replace(Refer("附表事業名", "中名称", "NENDO='" & wNENDO & "' AND 区分=" & 2 & " AND CD='" & Replace(w事業名.Trim, "'", "''") & "'"), "'", "''") & "'"
                                Else
                                    strSQL += ",''"
                                End If
                                ' The VALUES for J0011 to J0015 use the same group slots 1 to 5
                                ' and the same Val conversion as the UPDATE.
                                strSQL += "," & If(d = 46, Val(wDATA(1)),
                                    If(d = 47, Val(wDATA(10)),
                                    If(d = 48, Val(wDATA(19)),
                                    If(d = 49, Val(wDATA(28)),
                                    If(d = 50, Val(wDATA(37)),
                                    If(d = 51, Val(wDATA(46)),
                                    If(d = 52, Val(wDATA(55)),
                                    If(d = 53, Val(HIT(1)),
                                    If(d = 54, Val(HIT(10)),
                                    If(d = 55, Val(HIT(19)),
                                    If(d = 56, Val(HIT(28)),
                                    If(d = 57, Val(HIT(37)),
                                    If(d = 58, Val(HIT(46)),
                                    If(d = 59, Val(HIT(55)),
                                    If(d = 60, Val(CD(1)), 0)))))))))))))))
                                strSQL += "," & If(d = 46, Val(wDATA(2)),
                                    If(d = 47, Val(wDATA(11)),
                                    If(d = 48, Val(wDATA(20)),
                                    If(d = 49, Val(wDATA(29)),
                                    If(d = 50, Val(wDATA(38)),
                                    If(d = 51, Val(wDATA(47)),
                                    If(d = 52, Val(wDATA(56)),
                                    If(d = 53, Val(HIT(2)),
                                    If(d = 54, Val(HIT(11)),
                                    If(d = 55, Val(HIT(20)),
                                    If(d = 56, Val(HIT(29)),
                                    If(d = 57, Val(HIT(38)),
                                    If(d = 58, Val(HIT(47)),
                                    If(d = 59, Val(HIT(56)),
                                    If(d = 60, Val(CD(2)), 0)))))))))))))))
                                strSQL += "," & If(d = 46, Val(wDATA(3)),
                                    If(d = 47, Val(wDATA(12)),
                                    If(d = 48, Val(wDATA(21)),
                                    If(d = 49, Val(wDATA(30)),
                                    If(d = 50, Val(wDATA(39)),
                                    If(d = 51, Val(wDATA(48)),
                                    If(d = 52, Val(wDATA(57)),
                                    If(d = 53, Val(HIT(3)),
                                    If(d = 54, Val(HIT(12)),
                                    If(d = 55, Val(HIT(21)),
                                    If(d = 56, Val(HIT(30)),
                                    If(d = 57, Val(HIT(39)),
                                    If(d = 58, Val(HIT(48)),
                                    If(d = 59, Val(HIT(57)),
                                    If(d = 60, Val(CD(3)), 0)))))))))))))))
                                strSQL += "," & If(d = 46, Val(wDATA(4)),
                                    If(d = 47, Val(wDATA(13)),
                                    If(d = 48, Val(wDATA(22)),
                                    If(d = 49, Val(wDATA(31)),
                                    If(d = 50, Val(wDATA(40)),
                                    If(d = 51, Val(wDATA(49)),
                                    If(d = 52, Val(wDATA(58)),
                                    If(d = 53, Val(HIT(4)),
                                    If(d = 54, Val(HIT(13)),
                                    If(d = 55, Val(HIT(22)),
                                    If(d = 56, Val(HIT(31)),
                                    If(d = 57, Val(HIT(40)),
                                    If(d = 58, Val(HIT(49)),
                                    If(d = 59, Val(HIT(58)),
                                    If(d = 60, Val(CD(4)), 0)))))))))))))))
                                strSQL += "," & If(d = 46, Val(wDATA(5)),
                                    If(d = 47, Val(wDATA(14)),
                                    If(d = 48, Val(wDATA(23)),
                                    If(d = 49, Val(wDATA(32)),
                                    If(d = 50, Val(wDATA(41)),
                                    If(d = 51, Val(wDATA(50)),
                                    If(d = 52, Val(wDATA(59)),
                                    If(d = 53, Val(HIT(5)),
                                    If(d = 54, Val(HIT(14)),
                                    If(d = 55, Val(HIT(23)),
                                    If(d = 56, Val(HIT(32)),
                                    If(d = 57, Val(HIT(41)),
                                    If(d = 58, Val(HIT(50)),
                                    If(d = 59, Val(HIT(59)),
                                    If(d = 60, Val(CD(5)), 0)))))))))))))))
                                ' J0016 stays 0 on insert, matching the UPDATE.
                                strSQL += "," & "0"
                                ' J0017 is scaled by the same 100000 divisor as in the UPDATE, so
                                ' both paths store the same figure.
                                strSQL += "," & If(d = 46, Val(wDATA(6)) / 100000,
                                    If(d = 47, Val(wDATA(15)) / 100000,
                                    If(d = 48, Val(wDATA(24)) / 100000,
                                    If(d = 49, Val(wDATA(33)) / 100000,
                                    If(d = 50, Val(wDATA(42)) / 100000,
                                    If(d = 51, Val(wDATA(51)) / 100000,
                                    If(d = 52, Val(wDATA(60)) / 100000,
                                    If(d = 53, Val(HIT(6)) / 100000,
                                    If(d = 54, Val(HIT(15)) / 100000,
                                    If(d = 55, Val(HIT(24)) / 100000,
                                    If(d = 56, Val(HIT(33)) / 100000,
                                    If(d = 57, Val(HIT(42)) / 100000,
                                    If(d = 58, Val(HIT(51)) / 100000,
                                    If(d = 59, Val(HIT(60)) / 100000,
                                    If(d = 60, Val(CD(6)) / 100000, 0)))))))))))))))
                                strSQL += "," & If(d = 46, Val(wDATA(7)),
                                    If(d = 47, Val(wDATA(16)),
                                    If(d = 48, Val(wDATA(25)),
                                    If(d = 49, Val(wDATA(34)),
                                    If(d = 50, Val(wDATA(43)),
                                    If(d = 51, Val(wDATA(52)),
                                    If(d = 52, Val(wDATA(61)),
                                    If(d = 53, Val(HIT(7)),
                                    If(d = 54, Val(HIT(16)),
                                    If(d = 55, Val(HIT(25)),
                                    If(d = 56, Val(HIT(34)),
                                    If(d = 57, Val(HIT(43)),
                                    If(d = 58, Val(HIT(52)),
                                    If(d = 59, Val(HIT(61)),
                                    If(d = 60, Val(CD(7)), 0)))))))))))))))
                                strSQL += "," & If(d = 46, Val(wDATA(8)),
                                    If(d = 47, Val(wDATA(17)),
                                    If(d = 48, Val(wDATA(26)),
                                    If(d = 49, Val(wDATA(35)),
                                    If(d = 50, Val(wDATA(44)),
                                    If(d = 51, Val(wDATA(53)),
                                    If(d = 52, Val(wDATA(62)),
                                    If(d = 53, Val(HIT(8)),
                                    If(d = 54, Val(HIT(17)),
                                    If(d = 55, Val(HIT(26)),
                                    If(d = 56, Val(HIT(35)),
                                    If(d = 57, Val(HIT(44)),
                                    If(d = 58, Val(HIT(53)),
                                    If(d = 59, Val(HIT(62)),
                                    If(d = 60, Val(CD(8)), 0)))))))))))))))
                                ' 入力フラグ follows the same DIV 52 to 54 rule over CHK as in the
                                ' UPDATE.
                                strSQL += "," & If(d = 52, Val(CHK(9)),
                                    If(d = 53, Val(CHK(10)),
                                    If(d = 54, Val(CHK(11)), 0)))
                                ' A new row starts with SEL 0.
                                strSQL += "," & "0"
                                ' CDATE is today's date, in the same text form as on update.
                                strSQL += ", " & "'" & Date.Today & "'"
                                ' The INSERT's return value is kept in IX and not tested again, so
                                ' only an exception from it stops the loop.
                                strSQL += ")"
                                '
                                IX = dbj.ExecuteSql5(strSQL)
                            End If
                        End If
                    End If
                Next Y
            Next DIV
        Catch ex As Exception
            ' Any failure, such as a date parse, a lookup array too short for its DIV or a
            ' database error, is rethrown with the method name and 区分 prefixed and the original
            ' kept as the inner exception. The True result is then never set.
            Throw New Exception("DJIY070112F14(" & g区分 & ") " & ex.Message, ex)
        End Try
        '
        DJIY070112F14 = True
        '
    End Function


End Class
