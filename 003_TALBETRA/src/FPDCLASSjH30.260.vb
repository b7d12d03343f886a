' Loads entries from the shared two-dimensional array JISYFDW2 into table JISY102 for one
' prefecture code and a range of years. DJIY09021 and DJIY09022 follow the same path. Each walks
' the array's second dimension until the first empty year slot and keeps entries whose slot 7
' carries its own code and whose year lies in the range. It builds a key from year, prefecture,
' insurer and division, runs an UPDATE on that key, and falls back to an INSERT when the UPDATE
' reports nothing. The two differ in the division they write (00 or 01) and in which J columns
' receive slots 8 onward. 引用符二重化 escapes the key for the SQL literals, and both methods need
' JISYFDW2 filled and dbj ready before they are called.
Partial Public Class FPDCLASSjH30

    ' 年度	保険者番号	項　目		県全体
    'A	B(3ｹﾀ)	C	D(2ｹﾀ)	E	F	G	H	I	J		値
    '㊤年	保険者	保健指導法		受診券発行者数	8	1	支援法積	4	0		8
    'ＫＥＹ：年度 ,保険者
    Public Function DJIY09021(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Returns False only when JISYFDW2 has never been created. Otherwise it returns True after
        ' the scan, or throws. Entries with another code, a year outside the range, or an insurer
        ' rejected by ワーク有 are skipped silently rather than reported.
        Dim stDIYFD As String
        Try
            ' An array that exists but whose first year slot is empty writes nothing and still
            ' returns True.
            If JISYFDW2 Is Nothing Then
                Return False
            End If
            stDIYFD = ""
            '年度 保険者 保健指導法
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The scan stops at the first entry with no year, so entries after a gap in slot 0
                ' are never read, even if they hold data.
                If JISYFDW2(0, i) Is Nothing Then
                    Exit For
                ElseIf JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                '年度処理
                Dim ws年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The year becomes January 1 of that year, turned back into a string in the
                ' current culture's date format. This string is compared as text with the start
                ' and end parameters and is written to NENDO, so those parameters must use the
                ' same format for the comparison to order correctly.
                Dim w年度 As String = CStr(DateTime.Parse(ws年度.Substring(0, 4) & "/" & ws年度.Substring(4, 2) & "/" & ws年度.Substring(6, 2)))
                Dim ws保険者 As String
                Dim ws区分 As String
                ' Both bounds are inclusive. Only entries tagged Y09021 in slot 7 are taken here;
                ' Y09022 entries are left for DJIY09022.
                If JISYFDW2(7, i) = "Y09021" And w年度 >= g開始年度 And w年度 <= g終了年度 Then
                    ws保険者 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Division 00 marks this method's rows. DJIY09022 uses 01, so the two methods
                    ' write separate JISY102 rows for the same year and insurer.
                    ws区分 = "00"
                    Dim wCHK年度保険者 As String
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    wCHK年度保険者 = DateTime.Parse(w年度).ToString("yyyy") & "000000" & ws保険者 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(ws区分).ToString("00")
                    ' Rows are written only when ワーク有 returns True. It is given the insurer number
                    ' from slot 2, the master 保険者マスタ, column HCD, and a filter on this prefecture
                    ' with SEL=1.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") = True Then
                        'UPDATE
                        stDIYFD = ""
                        ' The UPDATE comes first and overwrites an existing row with the same
                        ' CHKKEY in full. NENDO, TCD, HCD and DIV are rewritten with the same
                        ' values the key was built from.
                        stDIYFD = stDIYFD & "UPDATE JISY102"
                        stDIYFD = stDIYFD & "   SET "
                        stDIYFD = stDIYFD & "NENDO = '" & w年度 & "'"
                        stDIYFD = stDIYFD & ",TUKI = " & "null"
                        stDIYFD = stDIYFD & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        stDIYFD = stDIYFD & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        stDIYFD = stDIYFD & ",DIV = " & "00"
                        stDIYFD = stDIYFD & ",CHKKEY = '" & 引用符二重化(wCHK年度保険者) & "'"
                        ' Slots 8 to 37 fill six groups, J01 through J06, in order. Each group
                        ' takes five slots in the order x11, x21, x31, x32, x33.
                        stDIYFD = stDIYFD & ",J0111 = " & Val(JISYFDW2(8, i))
                        stDIYFD = stDIYFD & ",J0121 = " & Val(JISYFDW2(9, i))
                        stDIYFD = stDIYFD & ",J0131 = " & Val(JISYFDW2(10, i))
                        ' The x32 item of each group is divided by 100000000 before it is written:
                        ' a slot holding "250000000" is stored as 2.5. The quotient is a Double
                        ' and becomes text through string concatenation.
                        stDIYFD = stDIYFD & ",J0132 = " & Val(JISYFDW2(11, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0133 = " & Val(JISYFDW2(12, i))
                        stDIYFD = stDIYFD & ",J0211 = " & Val(JISYFDW2(13, i))
                        stDIYFD = stDIYFD & ",J0221 = " & Val(JISYFDW2(14, i))
                        stDIYFD = stDIYFD & ",J0231 = " & Val(JISYFDW2(15, i))
                        stDIYFD = stDIYFD & ",J0232 = " & Val(JISYFDW2(16, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0233 = " & Val(JISYFDW2(17, i))
                        stDIYFD = stDIYFD & ",J0311 = " & Val(JISYFDW2(18, i))
                        stDIYFD = stDIYFD & ",J0321 = " & Val(JISYFDW2(19, i))
                        stDIYFD = stDIYFD & ",J0331 = " & Val(JISYFDW2(20, i))
                        stDIYFD = stDIYFD & ",J0332 = " & Val(JISYFDW2(21, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0333 = " & Val(JISYFDW2(22, i))
                        stDIYFD = stDIYFD & ",J0411 = " & Val(JISYFDW2(23, i))
                        stDIYFD = stDIYFD & ",J0421 = " & Val(JISYFDW2(24, i))
                        stDIYFD = stDIYFD & ",J0431 = " & Val(JISYFDW2(25, i))
                        stDIYFD = stDIYFD & ",J0432 = " & Val(JISYFDW2(26, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0433 = " & Val(JISYFDW2(27, i))
                        stDIYFD = stDIYFD & ",J0511 = " & Val(JISYFDW2(28, i))
                        stDIYFD = stDIYFD & ",J0521 = " & Val(JISYFDW2(29, i))
                        stDIYFD = stDIYFD & ",J0531 = " & Val(JISYFDW2(30, i))
                        stDIYFD = stDIYFD & ",J0532 = " & Val(JISYFDW2(31, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0533 = " & Val(JISYFDW2(32, i))
                        stDIYFD = stDIYFD & ",J0611 = " & Val(JISYFDW2(33, i))
                        stDIYFD = stDIYFD & ",J0621 = " & Val(JISYFDW2(34, i))
                        stDIYFD = stDIYFD & ",J0631 = " & Val(JISYFDW2(35, i))
                        stDIYFD = stDIYFD & ",J0632 = " & Val(JISYFDW2(36, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0633 = " & Val(JISYFDW2(37, i))
                        ' SEL is set to 0 on every write, both here and in the INSERT.
                        stDIYFD = stDIYFD & ",SEL = 0"
                        ' CDATE records today's date, formatted by the current culture and quoted
                        ' as a literal.
                        stDIYFD = stDIYFD & ",CDATE = '" & CDate(Date.Today) & "'"
                        stDIYFD = stDIYFD & " WHERE "
                        ' The WHERE clause uses the same escaped key that is written to CHKKEY, so
                        ' the update targets the row the INSERT below would create.
                        stDIYFD = stDIYFD & "CHKKEY = '" & 引用符二重化(wCHK年度保険者) & "'"
                        ' When ExecuteSql5's result, converted to an integer, is zero or less, no
                        ' row is taken to hold this key, and the same values are inserted instead.
                        If CInt(dbj.ExecuteSql5(stDIYFD)) <= 0 Then
                            'INSERT
                            stDIYFD = ""
                            ' The column list and the VALUES list must stay in the same order.
                            ' Adding or removing a J column means changing both lists and the
                            ' UPDATE above.
                            stDIYFD = stDIYFD & "Insert Into JISY102"
                            stDIYFD = stDIYFD & "  ("
                            stDIYFD = stDIYFD & "NENDO"
                            stDIYFD = stDIYFD & ",TUKI"
                            stDIYFD = stDIYFD & ",TCD"
                            stDIYFD = stDIYFD & ",HCD"
                            stDIYFD = stDIYFD & ",DIV"
                            stDIYFD = stDIYFD & ",CHKKEY"
                            stDIYFD = stDIYFD & ",J0111"
                            stDIYFD = stDIYFD & ",J0121"
                            stDIYFD = stDIYFD & ",J0131"
                            stDIYFD = stDIYFD & ",J0132"
                            stDIYFD = stDIYFD & ",J0133"
                            stDIYFD = stDIYFD & ",J0211"
                            stDIYFD = stDIYFD & ",J0221"
                            stDIYFD = stDIYFD & ",J0231"
                            stDIYFD = stDIYFD & ",J0232"
                            stDIYFD = stDIYFD & ",J0233"
                            stDIYFD = stDIYFD & ",J0311"
                            stDIYFD = stDIYFD & ",J0321"
                            stDIYFD = stDIYFD & ",J0331"
                            stDIYFD = stDIYFD & ",J0332"
                            stDIYFD = stDIYFD & ",J0333"
                            stDIYFD = stDIYFD & ",J0411"
                            stDIYFD = stDIYFD & ",J0421"
                            stDIYFD = stDIYFD & ",J0431"
                            stDIYFD = stDIYFD & ",J0432"
                            stDIYFD = stDIYFD & ",J0433"
                            stDIYFD = stDIYFD & ",J0511"
                            stDIYFD = stDIYFD & ",J0521"
                            stDIYFD = stDIYFD & ",J0531"
                            stDIYFD = stDIYFD & ",J0532"
                            stDIYFD = stDIYFD & ",J0533"
                            stDIYFD = stDIYFD & ",J0611"
                            stDIYFD = stDIYFD & ",J0621"
                            stDIYFD = stDIYFD & ",J0631"
                            stDIYFD = stDIYFD & ",J0632"
                            stDIYFD = stDIYFD & ",J0633"
                            stDIYFD = stDIYFD & ",SEL"
                            stDIYFD = stDIYFD & ",CDATE"
                            stDIYFD = stDIYFD & ") Values  ("
                            ' NENDO is quoted as text. TCD and HCD are written unquoted, with HCD
                            ' as the three-digit string, such as 005.
                            stDIYFD = stDIYFD & " '" & w年度 & "'"
                            stDIYFD = stDIYFD & ", " & "null" & ""
                            stDIYFD = stDIYFD & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ""
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(2, i)).ToString("000") & ""
                            stDIYFD = stDIYFD & "," & "00" & ""
                            stDIYFD = stDIYFD & ",'" & 引用符二重化(wCHK年度保険者) & "'"
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(8, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(9, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(10, i))
                            ' Same x32 scaling as in the UPDATE. Both statements must apply it, or
                            ' updated and inserted rows would hold values of different scale.
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(11, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(12, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(13, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(14, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(15, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(16, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(17, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(18, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(19, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(20, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(21, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(22, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(23, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(24, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(25, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(26, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(27, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(28, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(29, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(30, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(31, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(32, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(33, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(34, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(35, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(36, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(37, i))
                            stDIYFD = stDIYFD & "," & "0" & ""
                            stDIYFD = stDIYFD & ", '" & CDate(Date.Today) & "'"
                            stDIYFD = stDIYFD & ")"
                            ' The insert's result is not examined, and the loop moves on to the
                            ' next entry either way.
                            Dim w件数 As Integer = CInt(dbj.ExecuteSql5(stDIYFD))
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any error aborts the remaining entries, for example a year that cannot be parsed or
            ' a failing statement. It is rethrown with the method name before the message and the
            ' original as the inner exception. Rows written before the failure are not undone by
            ' this method.
            Throw New System.Exception("DJIY09021 " & ex.Message, ex)
        End Try
        ' Reaching here means every entry up to the first empty year slot was examined.
        Return True
    End Function
    ' 年度	保険者番号	項　目		県全体
    'A	B(3ｹﾀ)	C	D(2ｹﾀ)	E	F	G	H	I	J		値
    '㊤年	保険者	保健指導誘奨法		受診券発行者数	1	意欲なし　脱落　　　中断に血行	1	1	積上げ	1	0		1
    'ＫＥＹ：年度 ,保険者
    Public Function DJIY09022(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow as DJIY09021, but for entries tagged Y09022 and with division 01. The column
        ' map is narrower: slots 8 to 27 fill only groups J02, J03, J05 and J06.
        Dim stDIYFD As String
        Try
            If JISYFDW2 Is Nothing Then
                Return False
            End If
            stDIYFD = ""
            '年度 保険者 保健指導誘奨法
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, i) Is Nothing Then
                    Exit For
                ElseIf JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                '年度処理
                Dim ws年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                Dim w年度 As String = CStr(DateTime.Parse(ws年度.Substring(0, 4) & "/" & ws年度.Substring(4, 2) & "/" & ws年度.Substring(6, 2)))
                Dim ws保険者 As String
                Dim ws区分 As String
                ' Y09021 entries are skipped here, so each tagged entry is written by at most one
                ' of the two methods.
                If JISYFDW2(7, i) = "Y09022" And w年度 >= g開始年度 And w年度 <= g終了年度 Then
                    ws保険者 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The integer 1 becomes the string "1". In the key, Integer.Parse and the "00"
                    ' format turn it into "01", while DIV below is written as the bare number 1.
                    ws区分 = 1
                    Dim wCHK年度保険者 As String
                    ' Year 2020, prefecture "13" and insurer "5" give "20200000001300501", which
                    ' differs from DJIY09021's key only in the last two digits.
                    wCHK年度保険者 = DateTime.Parse(w年度).ToString("yyyy") & "000000" & ws保険者 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(ws区分).ToString("00")
                    ' The insurer check is the same as in DJIY09021, so an insurer rejected there
                    ' is rejected here too.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") = True Then
                        'UPDATE
                        stDIYFD = ""
                        stDIYFD = stDIYFD & "UPDATE JISY102"
                        stDIYFD = stDIYFD & "   SET "
                        stDIYFD = stDIYFD & "NENDO = '" & w年度 & "'"
                        stDIYFD = stDIYFD & ",TUKI = " & "null"
                        stDIYFD = stDIYFD & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        stDIYFD = stDIYFD & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' DIV 1 pairs with the "01" suffix of the key; changing one without the
                        ' other splits the key from the stored division.
                        stDIYFD = stDIYFD & ",DIV = " & 1
                        stDIYFD = stDIYFD & ",CHKKEY = '" & 引用符二重化(wCHK年度保険者) & "'"
                        ' Slot 8 starts at J0211 here, not J0111. The same slot number therefore
                        ' lands in a different column in each method, so the two maps must be
                        ' edited separately.
                        stDIYFD = stDIYFD & ",J0211 = " & Val(JISYFDW2(8, i))
                        stDIYFD = stDIYFD & ",J0221 = " & Val(JISYFDW2(9, i))
                        stDIYFD = stDIYFD & ",J0231 = " & Val(JISYFDW2(10, i))
                        ' Scaled as in DJIY09021: a slot holding "50000000" is stored as 0.5.
                        stDIYFD = stDIYFD & ",J0232 = " & Val(JISYFDW2(11, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0233 = " & Val(JISYFDW2(12, i))
                        stDIYFD = stDIYFD & ",J0311 = " & Val(JISYFDW2(13, i))
                        stDIYFD = stDIYFD & ",J0321 = " & Val(JISYFDW2(14, i))
                        stDIYFD = stDIYFD & ",J0331 = " & Val(JISYFDW2(15, i))
                        stDIYFD = stDIYFD & ",J0332 = " & Val(JISYFDW2(16, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0333 = " & Val(JISYFDW2(17, i))
                        stDIYFD = stDIYFD & ",J0511 = " & Val(JISYFDW2(18, i))
                        stDIYFD = stDIYFD & ",J0521 = " & Val(JISYFDW2(19, i))
                        stDIYFD = stDIYFD & ",J0531 = " & Val(JISYFDW2(20, i))
                        stDIYFD = stDIYFD & ",J0532 = " & Val(JISYFDW2(21, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0533 = " & Val(JISYFDW2(22, i))
                        stDIYFD = stDIYFD & ",J0611 = " & Val(JISYFDW2(23, i))
                        stDIYFD = stDIYFD & ",J0621 = " & Val(JISYFDW2(24, i))
                        stDIYFD = stDIYFD & ",J0631 = " & Val(JISYFDW2(25, i))
                        stDIYFD = stDIYFD & ",J0632 = " & Val(JISYFDW2(26, i)) / 100000000
                        stDIYFD = stDIYFD & ",J0633 = " & Val(JISYFDW2(27, i))
                        ' J01 and J04 columns are absent from the SET list, so an UPDATE leaves
                        ' whatever those columns already hold on the row.
                        stDIYFD = stDIYFD & ",SEL = 0"
                        stDIYFD = stDIYFD & ",CDATE = '" & CDate(Date.Today) & "'"
                        stDIYFD = stDIYFD & " WHERE "
                        stDIYFD = stDIYFD & "CHKKEY = '" & 引用符二重化(wCHK年度保険者) & "'"
                        ' The fallback to INSERT follows the same rule as in DJIY09021: a result
                        ' of zero or less from the UPDATE.
                        If CInt(dbj.ExecuteSql5(stDIYFD)) <= 0 Then
                            'INSERT
                            stDIYFD = ""
                            stDIYFD = stDIYFD & "Insert Into JISY102"
                            stDIYFD = stDIYFD & "  ("
                            stDIYFD = stDIYFD & "NENDO"
                            stDIYFD = stDIYFD & ",TUKI"
                            stDIYFD = stDIYFD & ",TCD"
                            stDIYFD = stDIYFD & ",HCD"
                            stDIYFD = stDIYFD & ",DIV"
                            stDIYFD = stDIYFD & ",CHKKEY"
                            ' The INSERT omits the J01 and J04 columns too, so this statement
                            ' gives them no value.
                            stDIYFD = stDIYFD & ",J0211"
                            stDIYFD = stDIYFD & ",J0221"
                            stDIYFD = stDIYFD & ",J0231"
                            stDIYFD = stDIYFD & ",J0232"
                            stDIYFD = stDIYFD & ",J0233"
                            stDIYFD = stDIYFD & ",J0311"
                            stDIYFD = stDIYFD & ",J0321"
                            stDIYFD = stDIYFD & ",J0331"
                            stDIYFD = stDIYFD & ",J0332"
                            stDIYFD = stDIYFD & ",J0333"
                            stDIYFD = stDIYFD & ",J0511"
                            stDIYFD = stDIYFD & ",J0521"
                            stDIYFD = stDIYFD & ",J0531"
                            stDIYFD = stDIYFD & ",J0532"
                            stDIYFD = stDIYFD & ",J0533"
                            stDIYFD = stDIYFD & ",J0611"
                            stDIYFD = stDIYFD & ",J0621"
                            stDIYFD = stDIYFD & ",J0631"
                            stDIYFD = stDIYFD & ",J0632"
                            stDIYFD = stDIYFD & ",J0633"
                            stDIYFD = stDIYFD & ",SEL"
                            stDIYFD = stDIYFD & ",CDATE"
                            stDIYFD = stDIYFD & ") Values  ("
                            stDIYFD = stDIYFD & " '" & w年度 & "'"
                            stDIYFD = stDIYFD & ", " & "null" & ""
                            stDIYFD = stDIYFD & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ""
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(2, i)).ToString("000") & ""
                            ' Written as the number 1 to match the DIV value used by the UPDATE.
                            stDIYFD = stDIYFD & "," & 1 & ""
                            stDIYFD = stDIYFD & ",'" & 引用符二重化(wCHK年度保険者) & "'"
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(8, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(9, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(10, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(11, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(12, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(13, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(14, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(15, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(16, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(17, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(18, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(19, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(20, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(21, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(22, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(23, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(24, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(25, i))
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(26, i)) / 100000000
                            stDIYFD = stDIYFD & "," & Val(JISYFDW2(27, i))
                            stDIYFD = stDIYFD & "," & "0" & ""
                            stDIYFD = stDIYFD & ", '" & CDate(Date.Today) & "'"
                            stDIYFD = stDIYFD & ")"
                            Dim w件数 As Integer = CInt(dbj.ExecuteSql5(stDIYFD))
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The DJIY09022 prefix lets a caller tell which of the two loaders failed.
            Throw New System.Exception("DJIY09022 " & ex.Message, ex)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal: "O'B" becomes
    ''' "O''B". Nothing yields an empty string, so a missing key still produces a well-formed
    ''' literal.
    ''' </summary>
    Private Shared Function 引用符二重化(ByVal 値 As String) As String
        If 値 Is Nothing Then
            Return ""
        End If
        Return 値.Replace("'", "''")
    End Function
End Class
