' Copies per-division blocks of the in-memory JISYFDW2 grid into table JISY08F211, one row per
' qualifying column and division. DJIY08032F11 takes each of the seven divisions in turn and walks
' every filled column. It keeps columns whose form code and year fall in the requested range, then
' builds a match key for each. It tries an UPDATE on that key and falls back to an INSERT when
' nothing was changed. Business names are looked up through Refer against 附表事業名. The method
' returns True once the whole grid has been written, and False only when JISYFDW2 is Nothing.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 歯科附表 工程管理様式  JISY08032F11
    ''' </summary>
    Public Function DJIY08032F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False unless the Try block finishes; any failure leaves through the Catch instead.
        Dim bln As Boolean = False
        Try
            ' With no grid loaded, nothing is written and the caller gets False.
            If JISYFDW2 Is Nothing Then
                Return False
            End If
            Dim z As String = ""
            ' i is the division number 1 to 7. The column loop sits inside it, so each column is
            ' visited seven times and each visit writes at most one row, for that division.
            For i As Integer = 1 To 7
                For j As Integer = 0 To JISYFDW2.GetLength(1) - 1
                    ' The first column with an empty row 0 ends the scan for this division, so
                    ' columns after a gap are never read.
                    If JISYFDW2(0, j) Is Nothing OrElse JISYFDW2(0, j) = "" Then
                        Exit For
                    End If
                    ' Rows 8 to 87 are copied, so bufBuf(k) is row 8+k. Division d's block starts
                    ' at bufBuf((d-1)*10): the business code is at offset 0 and nine values are at
                    ' offsets 1 to 9. For example, division 3 reads its code from row 28 and J0011
                    ' from row 29.
                    Dim bufBuf() As String = {JISYFDW2(8, j), JISYFDW2(9, j), JISYFDW2(10, j), JISYFDW2(11, j), JISYFDW2(12, j), JISYFDW2(13, j), JISYFDW2(14, j), JISYFDW2(15, j), JISYFDW2(16, j), JISYFDW2(17, j), JISYFDW2(18, j), JISYFDW2(19, j), JISYFDW2(20, j), JISYFDW2(21, j), JISYFDW2(22, j), JISYFDW2(23, j), JISYFDW2(24, j), JISYFDW2(25, j), JISYFDW2(26, j), JISYFDW2(27, j), JISYFDW2(28, j), JISYFDW2(29, j), JISYFDW2(30, j), JISYFDW2(31, j), JISYFDW2(32, j), JISYFDW2(33, j), JISYFDW2(34, j), JISYFDW2(35, j), JISYFDW2(36, j), JISYFDW2(37, j), JISYFDW2(38, j), JISYFDW2(39, j), JISYFDW2(40, j), JISYFDW2(41, j), JISYFDW2(42, j), JISYFDW2(43, j), JISYFDW2(44, j), JISYFDW2(45, j), JISYFDW2(46, j), JISYFDW2(47, j), JISYFDW2(48, j), JISYFDW2(49, j), JISYFDW2(50, j), JISYFDW2(51, j), JISYFDW2(52, j), JISYFDW2(53, j), JISYFDW2(54, j), JISYFDW2(55, j), JISYFDW2(56, j), JISYFDW2(57, j), JISYFDW2(58, j), JISYFDW2(59, j), JISYFDW2(60, j), JISYFDW2(61, j), JISYFDW2(62, j), JISYFDW2(63, j), JISYFDW2(64, j), JISYFDW2(65, j), JISYFDW2(66, j), JISYFDW2(67, j), JISYFDW2(68, j), JISYFDW2(69, j), JISYFDW2(70, j), JISYFDW2(71, j), JISYFDW2(72, j), JISYFDW2(73, j), JISYFDW2(74, j), JISYFDW2(75, j), JISYFDW2(76, j), JISYFDW2(77, j), JISYFDW2(78, j), JISYFDW2(79, j), JISYFDW2(80, j), JISYFDW2(81, j), JISYFDW2(82, j), JISYFDW2(83, j), JISYFDW2(84, j), JISYFDW2(85, j), JISYFDW2(86, j), JISYFDW2(87, j)}
                    ' Row 0 holds the year as an offset from 2000, so "18" gives "20180101". A
                    ' non-numeric value becomes 0 and gives year 2000. An offset of 8000 or more
                    ' gives a five-digit year, so the substrings below pick month "00", Parse
                    ' throws, and the Catch rethrows.
                    Dim bufNendo As String = (Val(JISYFDW2(0, j)) + 2000).ToString("0000") & "0101"
                    ' The parsed date is assigned to a String, so it holds the date text in the
                    ' current culture's form. That text is written to NENDO and used in the Refer
                    ' filter.
                    Dim bufJISY08032F11Nendo As String = System.DateTime.Parse(bufNendo.Substring(0, 4) & "/" & bufNendo.Substring(4, 2) & "/" & bufNendo.Substring(6, 2))
                    ' Only form Y08032F with "01" in row 3 is taken. The year test compares
                    ' strings, so both bounds must be in the same text form as the date above.
                    If JISYFDW2(7, j) = "Y08032F" And JISYFDW2(3, j) = "01" And bufJISY08032F11Nendo >= g開始年度 And bufJISY08032F11Nendo <= g終了年度 Then
                        Dim bufTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Dim bufDIV As String = i
                        ' The match key is the year, six zeros, the prefecture code as given, HCD
                        ' as three digits, then the two-digit division. E.g. 2018, "13", "001"
                        ' and division 3 give "20180000001300103". Changing this layout stops
                        ' updates from finding existing rows.
                        Dim bufCheckKey As String = System.DateTime.Parse(bufJISY08032F11Nendo).ToString("yyyy") & "000000" & bufTCD & Val(JISYFDW2(2, j)).ToString("000") & Integer.Parse(bufDIV).ToString("00")
                        ' The HCD in row 2 must pass the ワーク有 check against 保険者マスタ with SEL=1;
                        ' otherwise this column is skipped for this division.
                        Dim bufhncHantei As Boolean = ワーク有(JISYFDW2(2, j), "保険者マスタ", "HCD", "SEL=1")
                        If bufhncHantei Then
                            Dim bufJIGYO As String
                            ' Takes the division's business code from offset 0 of its block. J0001
                            ' below repeats the same selection.
                            bufJIGYO = If(bufDIV = 1, bufBuf(0), If(bufDIV = 2, bufBuf(10), If(bufDIV = 3, bufBuf(20), If(bufDIV = 4, bufBuf(30), If(bufDIV = 5, bufBuf(40), If(bufDIV = 6, bufBuf(50), If(bufDIV = 7, bufBuf(60), " "))))))) 'JOIN附表事業名！A85&JOIN附表事業名！B85
                            'データがあればUPDATE
                            z = ""
                            ' The UPDATE comes first and is keyed on CHKKEY, so running the method
                            ' again overwrites rows instead of adding duplicates.
                            z &= "UPDATE JISY08F211"
                            z &= "   SET "
                            z &= "NENDO = '" & bufJISY08032F11Nendo & "'"
                            z &= ",TUKI = null"
                            ' TCD and HCD are written as numeric literals. "13" becomes 13, and
                            ' HCD "001" goes out unquoted as 001, while the match key keeps the
                            ' padded text.
                            z &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            z &= ",HCD = " & Val(JISYFDW2(2, j)).ToString("000")
                            z &= ",DIV = " & bufDIV
                            z &= ",CHKKEY = '" & Replace(bufCheckKey, "'", "''") & "'"
                            z &= ",J0001 = '" & Replace(If(bufDIV = 1, bufBuf(0), If(bufDIV = 2, bufBuf(10), If(bufDIV = 3, bufBuf(20), If(bufDIV = 4, bufBuf(30), If(bufDIV = 5, bufBuf(40), If(bufDIV = 6, bufBuf(50), If(bufDIV = 7, bufBuf(60), " "))))))).Trim(), "'", "''") & "'" '事業名
                            ' The code is split into three two-character parts. A non-blank code
                            ' shorter than six characters gives shorter or empty parts.
                            z &= ",J0002 = '" & Replace(If(bufJIGYO.Trim <> "", Mid(bufJIGYO, 1, 2).Trim, ""), "'", "''") & "'" '大分類
                            z &= ",J0003 = '" & Replace(If(bufJIGYO.Trim <> "", Mid(bufJIGYO, 3, 2).Trim, ""), "'", "''") & "'" '中分類
                            z &= ",J0004 = '" & Replace(If(bufJIGYO.Trim <> "", Mid(bufJIGYO, 5, 2).Trim, ""), "'", "''") & "'" '小分類
                            If bufNendo.Trim <> "" And bufJIGYO.Trim <> "" Then
                                ' The name is 中名称 from 附表事業名 for the same NENDO text, 区分=2 and the
                                ' full trimmed code. Quotes are doubled both in the filter and in
                                ' the returned name.
                                z &= ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & bufJISY08032F11Nendo & "' AND 区分=2 AND CD='" & Replace(bufJIGYO.Trim(), "'", "''") & "'"), "'", "''") & "'" '事業名称
                            Else
                                z &= ",J0010 = ''" '事業名称
                            End If
                            ' J0011 to J0019 take offsets 1 to 9 of the division's block through
                            ' Val, so blank or non-numeric cells become 0.
                            z &= ",J0011 = " & If(bufDIV = 1, Val(bufBuf(1)), If(bufDIV = 2, Val(bufBuf(11)), If(bufDIV = 3, Val(bufBuf(21)), If(bufDIV = 4, Val(bufBuf(31)), If(bufDIV = 5, Val(bufBuf(41)), If(bufDIV = 6, Val(bufBuf(51)), If(bufDIV = 7, Val(bufBuf(61)), 0)))))))
                            z &= ",J0012 = " & If(bufDIV = 1, Val(bufBuf(2)), If(bufDIV = 2, Val(bufBuf(12)), If(bufDIV = 3, Val(bufBuf(22)), If(bufDIV = 4, Val(bufBuf(32)), If(bufDIV = 5, Val(bufBuf(42)), If(bufDIV = 6, Val(bufBuf(52)), If(bufDIV = 7, Val(bufBuf(62)), 0)))))))
                            z &= ",J0013 = " & If(bufDIV = 1, Val(bufBuf(3)), If(bufDIV = 2, Val(bufBuf(13)), If(bufDIV = 3, Val(bufBuf(23)), If(bufDIV = 4, Val(bufBuf(33)), If(bufDIV = 5, Val(bufBuf(43)), If(bufDIV = 6, Val(bufBuf(53)), If(bufDIV = 7, Val(bufBuf(63)), 0)))))))
                            z &= ",J0014 = " & If(bufDIV = 1, Val(bufBuf(4)), If(bufDIV = 2, Val(bufBuf(14)), If(bufDIV = 3, Val(bufBuf(24)), If(bufDIV = 4, Val(bufBuf(34)), If(bufDIV = 5, Val(bufBuf(44)), If(bufDIV = 6, Val(bufBuf(54)), If(bufDIV = 7, Val(bufBuf(64)), 0)))))))
                            z &= ",J0015 = " & If(bufDIV = 1, Val(bufBuf(5)), If(bufDIV = 2, Val(bufBuf(15)), If(bufDIV = 3, Val(bufBuf(25)), If(bufDIV = 4, Val(bufBuf(35)), If(bufDIV = 5, Val(bufBuf(45)), If(bufDIV = 6, Val(bufBuf(55)), If(bufDIV = 7, Val(bufBuf(65)), 0)))))))
                            z &= ",J0016 = " & If(bufDIV = 1, Val(bufBuf(6)), If(bufDIV = 2, Val(bufBuf(16)), If(bufDIV = 3, Val(bufBuf(26)), If(bufDIV = 4, Val(bufBuf(36)), If(bufDIV = 5, Val(bufBuf(46)), If(bufDIV = 6, Val(bufBuf(56)), If(bufDIV = 7, Val(bufBuf(66)), 0)))))))
                            ' J0017 is scaled down by 100000; for example, "1234567" is stored as
                            ' 12.34567.
                            z &= ",J0017 = " & If(bufDIV = 1, Val(bufBuf(7)) / 100000, If(bufDIV = 2, Val(bufBuf(17)) / 100000, If(bufDIV = 3, Val(bufBuf(27)) / 100000, If(bufDIV = 4, Val(bufBuf(37)) / 100000, If(bufDIV = 5, Val(bufBuf(47)) / 100000, If(bufDIV = 6, Val(bufBuf(57)) / 100000, If(bufDIV = 7, Val(bufBuf(67)) / 100000, 0)))))))
                            z &= ",J0018 = " & If(bufDIV = 1, Val(bufBuf(8)), If(bufDIV = 2, Val(bufBuf(18)), If(bufDIV = 3, Val(bufBuf(28)), If(bufDIV = 4, Val(bufBuf(38)), If(bufDIV = 5, Val(bufBuf(48)), If(bufDIV = 6, Val(bufBuf(58)), If(bufDIV = 7, Val(bufBuf(68)), 0)))))))
                            z &= ",J0019 = " & If(bufDIV = 1, Val(bufBuf(9)), If(bufDIV = 2, Val(bufBuf(19)), If(bufDIV = 3, Val(bufBuf(29)), If(bufDIV = 4, Val(bufBuf(39)), If(bufDIV = 5, Val(bufBuf(49)), If(bufDIV = 6, Val(bufBuf(59)), If(bufDIV = 7, Val(bufBuf(69)), 0)))))))
                            ' Every write resets SEL to 0 and stamps CDATE with today's date.
                            z &= ",SEL = 0"
                            z &= ",CDATE = '" & System.DateTime.Today & "'"
                            z &= " WHERE "
                            z &= "CHKKEY = '" & Replace(bufCheckKey, "'", "''") & "'"
                            ' The return value is treated as the affected row count. Zero or less
                            ' means no row had this key, so an INSERT follows.
                            Dim bufHcount As Integer = dbj.ExecuteSql5(z)
                            If bufHcount <= 0 Then
                                z = ""
                                ' The value list must stay in the same order as this column list
                                ' and use the same expressions as the UPDATE. Otherwise inserted
                                ' and updated rows would differ.
                                z &= "Insert Into JISY08F211"
                                z &= "  ("
                                z &= "NENDO"
                                z &= ",TUKI"
                                z &= ",TCD"
                                z &= ",HCD"
                                z &= ",DIV"
                                z &= ",CHKKEY"
                                z &= ",J0001"
                                z &= ",J0002"
                                z &= ",J0003"
                                z &= ",J0004"
                                z &= ",J0010"
                                z &= ",J0011"
                                z &= ",J0012"
                                z &= ",J0013"
                                z &= ",J0014"
                                z &= ",J0015"
                                z &= ",J0016"
                                z &= ",J0017"
                                z &= ",J0018"
                                z &= ",J0019"
                                z &= ",SEL"
                                z &= ",CDATE"
                                z &= ") Values  ("
                                z &= " '" & bufJISY08032F11Nendo & "'"
                                z &= ", null"
                                z &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                                z &= "," & Val(JISYFDW2(2, j)).ToString("000")
                                ' DIV comes from i here. It is the same number as bufDIV in the
                                ' UPDATE.
                                z &= "," & i
                                z &= ",'" & Replace(bufCheckKey, "'", "''") & "'"
                                z &= ", '" & Replace(If(bufDIV = 1, bufBuf(0), If(bufDIV = 2, bufBuf(10), If(bufDIV = 3, bufBuf(20), If(bufDIV = 4, bufBuf(30), If(bufDIV = 5, bufBuf(40), If(bufDIV = 6, bufBuf(50), If(bufDIV = 7, bufBuf(60), " "))))))).Trim(), "'", "''") & "'" '事業名
                                z &= ",'" & Replace(If(bufJIGYO.Trim <> "", Mid(bufJIGYO, 1, 2).Trim, ""), "'", "''") & "'" '大分類
                                z &= ",'" & Replace(If(bufJIGYO.Trim <> "", Mid(bufJIGYO, 3, 2).Trim, ""), "'", "''") & "'" '中分類
                                z &= ",'" & Replace(If(bufJIGYO.Trim <> "", Mid(bufJIGYO, 5, 2).Trim, ""), "'", "''") & "'" '小分類
                                If bufNendo.Trim <> "" And bufJIGYO.Trim <> "" Then
                                    z &= ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & bufJISY08032F11Nendo & "' AND 区分=2 AND CD='" & Replace(bufJIGYO.Trim(), "'", "''") & "'"), "'", "''") & "'" '事業名称
                                Else
                                    z &= ",''" '事業名称
                                End If
                                z &= "," & If(bufDIV = 1, Val(bufBuf(1)), If(bufDIV = 2, Val(bufBuf(11)), If(bufDIV = 3, Val(bufBuf(21)), If(bufDIV = 4, Val(bufBuf(31)), If(bufDIV = 5, Val(bufBuf(41)), If(bufDIV = 6, Val(bufBuf(51)), If(bufDIV = 7, Val(bufBuf(61)), 0)))))))
                                z &= "," & If(bufDIV = 1, Val(bufBuf(2)), If(bufDIV = 2, Val(bufBuf(12)), If(bufDIV = 3, Val(bufBuf(22)), If(bufDIV = 4, Val(bufBuf(32)), If(bufDIV = 5, Val(bufBuf(42)), If(bufDIV = 6, Val(bufBuf(52)), If(bufDIV = 7, Val(bufBuf(62)), 0)))))))
                                z &= "," & If(bufDIV = 1, Val(bufBuf(3)), If(bufDIV = 2, Val(bufBuf(13)), If(bufDIV = 3, Val(bufBuf(23)), If(bufDIV = 4, Val(bufBuf(33)), If(bufDIV = 5, Val(bufBuf(43)), If(bufDIV = 6, Val(bufBuf(53)), If(bufDIV = 7, Val(bufBuf(63)), 0)))))))
                                z &= "," & If(bufDIV = 1, Val(bufBuf(4)), If(bufDIV = 2, Val(bufBuf(14)), If(bufDIV = 3, Val(bufBuf(24)), If(bufDIV = 4, Val(bufBuf(34)), If(bufDIV = 5, Val(bufBuf(44)), If(bufDIV = 6, Val(bufBuf(54)), If(bufDIV = 7, Val(bufBuf(64)), 0)))))))
                                z &= "," & If(bufDIV = 1, Val(bufBuf(5)), If(bufDIV = 2, Val(bufBuf(15)), If(bufDIV = 3, Val(bufBuf(25)), If(bufDIV = 4, Val(bufBuf(35)), If(bufDIV = 5, Val(bufBuf(45)), If(bufDIV = 6, Val(bufBuf(55)), If(bufDIV = 7, Val(bufBuf(65)), 0)))))))
                                z &= "," & If(bufDIV = 1, Val(bufBuf(6)), If(bufDIV = 2, Val(bufBuf(16)), If(bufDIV = 3, Val(bufBuf(26)), If(bufDIV = 4, Val(bufBuf(36)), If(bufDIV = 5, Val(bufBuf(46)), If(bufDIV = 6, Val(bufBuf(56)), If(bufDIV = 7, Val(bufBuf(66)), 0)))))))
                                ' J0017 gets the same 1/100000 scaling as in the UPDATE.
                                z &= "," & If(bufDIV = 1, Val(bufBuf(7)) / 100000, If(bufDIV = 2, Val(bufBuf(17)) / 100000, If(bufDIV = 3, Val(bufBuf(27)) / 100000, If(bufDIV = 4, Val(bufBuf(37)) / 100000, If(bufDIV = 5, Val(bufBuf(47)) / 100000, If(bufDIV = 6, Val(bufBuf(57)) / 100000, If(bufDIV = 7, Val(bufBuf(67)) / 100000, 0)))))))
                                z &= "," & If(bufDIV = 1, Val(bufBuf(8)), If(bufDIV = 2, Val(bufBuf(18)), If(bufDIV = 3, Val(bufBuf(28)), If(bufDIV = 4, Val(bufBuf(38)), If(bufDIV = 5, Val(bufBuf(48)), If(bufDIV = 6, Val(bufBuf(58)), If(bufDIV = 7, Val(bufBuf(68)), 0)))))))
                                z &= "," & If(bufDIV = 1, Val(bufBuf(9)), If(bufDIV = 2, Val(bufBuf(19)), If(bufDIV = 3, Val(bufBuf(29)), If(bufDIV = 4, Val(bufBuf(39)), If(bufDIV = 5, Val(bufBuf(49)), If(bufDIV = 6, Val(bufBuf(59)), If(bufDIV = 7, Val(bufBuf(69)), 0)))))))
                                z &= ",0"
                                z &= ", '" & System.DateTime.Today & "'"
                                z &= ")"
                                ' The INSERT's result is not checked; a failure shows up only as
                                ' an exception.
                                Dim bufHIROKU As Integer = dbj.ExecuteSql5(z)
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any failure, including a bad year or a SQL error, is rethrown with the method name
            ' prefixed and the original kept as the inner exception.
            Throw New Exception("DJIY08032F11" & " " & ex.Message, ex)
        End Try
        ' Reached only after every division and column has been processed without an exception.
        bln = True
EXIT_PROC:
        Return bln
    End Function
End Class
