' Copies yearly figures from the two-dimensional string array JISYFDW2 into the JISY10 table, one
' public routine per record type: DJIY09002 handles rows tagged Y09002 and writes them with DIV 1,
' and DJIY09003 handles rows tagged Y09003 with DIV 2. JISYFDW2 must be filled before either
' routine is called; it is only read here. Each matching entry becomes an upsert keyed on CHKKEY:
' an UPDATE is sent through dbj.ExecuteSql5, and an INSERT follows only when that call reports
' zero or fewer rows. SQL文字列値 quote-escapes the check key before it is placed inside the literal
' SQL text.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Walks the entries of JISYFDW2 along its second dimension and upserts into JISY10 each Y09002
    ''' entry whose year falls within the given bounds and whose code passes the ワーク有 check. The
    ''' prefecture code is written into the key and into TCD exactly as passed. Returns False only
    ''' when the array is Nothing; otherwise it returns True, even if nothing matched. Any failure
    ''' is rethrown with the method name prefixed.
    ''' </summary>
    Public Function DJIY09002(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Try
            ' An unset array is reported as False instead of an error, so callers can tell "no
            ' data loaded" apart from a database failure.
            If JISYFDW2 Is Nothing Then
                Return False
            End If
            Dim sql As String = ""
            ' Index 0 of the first dimension holds the two-digit year, index 2 the code stored in
            ' HCD, index 7 the record type, and indexes 8 onward the figures.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first entry with an empty year ends the whole scan, so data after a gap is
                ' never processed.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' The year value is treated as an offset from 2000 and padded to four digits, for
                ' example "24" gives 2024 and then "20240101". A non-numeric value becomes 0
                ' through Val, which gives "20000101".
                Dim 日付文字列 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The string is cut into yyyy/MM/dd, parsed, and converted back with CStr. The
                ' time is midnight, so the result is a date-only string in the current culture's
                ' short date format. That text is what the range check compares and what is stored
                ' in NENDO.
                Dim 年度 As String = CStr(DateTime.Parse(日付文字列.Substring(0, 4) & "/" & 日付文字列.Substring(4, 2) & "/" & 日付文字列.Substring(6, 2)))
                Dim 都道府県番号, 区分, チェックキー As String
                ' The range check compares strings, not dates, so the start and end bounds must
                ' use the same date text format as 年度. The And operator evaluates all three tests
                ' even when the type code does not match.
                If JISYFDW2(7, i) = "Y09002" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                    都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    区分 = CStr(1)
                    チェックキー = SQL文字列値(DateTime.Parse(年度).ToString("yyyy") & "000000" & 都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(区分).ToString("00"))
                    ' Rows are written only when ワーク有 returns True for this code, looked up in
                    ' 保険者マスタ on HCD and restricted to the given TCD with SEL=1.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") Then
                        ' Builds an UPDATE that rewrites every column of the matching row, key
                        ' columns included. For example, year 2024, prefecture "13" and code "5"
                        ' give the CHKKEY 20240000001300501.
                        sql = ""
                        sql &= "UPDATE JISY10"
                        sql &= "   SET "
                        sql = sql & "NENDO = '" & 年度 & "'"
                        sql &= ",TUKI = null"
                        sql = sql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' Val followed by "000" formatting pads the code to three digits, so "5"
                        ' is stored as 005. A non-numeric code is stored as 000.
                        sql = sql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sql = sql & ",DIV = " & CStr(1)
                        sql = sql & ",CHKKEY = '" & チェックキー & "'"
                        ' Each figure goes through Val, so blank or non-numeric cells are written
                        ' as 0. The text is placed directly into the SQL without quotes.
                        sql = sql & ",J0051 = " & CStr(Val(JISYFDW2(8, i)))
                        sql = sql & ",J0061 = " & CStr(Val(JISYFDW2(9, i)))
                        sql = sql & ",J0071 = " & CStr(Val(JISYFDW2(10, i)))
                        sql = sql & ",J0211 = " & CStr(Val(JISYFDW2(11, i)))
                        sql = sql & ",J0221 = " & CStr(Val(JISYFDW2(12, i)))
                        sql = sql & ",J0231 = " & CStr(Val(JISYFDW2(13, i)))
                        ' Indexes 14, 21 and 28 are divided by 100000000 before storing, for
                        ' example 250000000 becomes 2.5. The INSERT below applies the same scaling
                        ' to the same indexes.
                        sql = sql & ",J0232 = " & CStr(Val(JISYFDW2(14, i)) / 100000000)
                        sql = sql & ",J0233 = " & CStr(Val(JISYFDW2(15, i)))
                        sql = sql & ",J0261 = " & CStr(Val(JISYFDW2(16, i)))
                        sql = sql & ",J0262 = " & CStr(Val(JISYFDW2(17, i)))
                        sql = sql & ",J0311 = " & CStr(Val(JISYFDW2(18, i)))
                        sql = sql & ",J0321 = " & CStr(Val(JISYFDW2(19, i)))
                        sql = sql & ",J0331 = " & CStr(Val(JISYFDW2(20, i)))
                        sql = sql & ",J0332 = " & CStr(Val(JISYFDW2(21, i)) / 100000000)
                        sql = sql & ",J0333 = " & CStr(Val(JISYFDW2(22, i)))
                        sql = sql & ",J0361 = " & CStr(Val(JISYFDW2(23, i)))
                        sql = sql & ",J0362 = " & CStr(Val(JISYFDW2(24, i)))
                        sql = sql & ",J0511 = " & CStr(Val(JISYFDW2(25, i)))
                        sql = sql & ",J0521 = " & CStr(Val(JISYFDW2(26, i)))
                        sql = sql & ",J0531 = " & CStr(Val(JISYFDW2(27, i)))
                        sql = sql & ",J0532 = " & CStr(Val(JISYFDW2(28, i)) / 100000000)
                        sql = sql & ",J0533 = " & CStr(Val(JISYFDW2(29, i)))
                        sql = sql & ",J0561 = " & CStr(Val(JISYFDW2(30, i)))
                        sql = sql & ",J0562 = " & CStr(Val(JISYFDW2(31, i)))
                        ' Both the UPDATE and the INSERT reset SEL to 0 and set CDATE to today's
                        ' date as culture-formatted text.
                        sql &= ",SEL = 0"
                        sql = sql & ",CDATE = '" & CStr(Today) & "'"
                        sql &= " WHERE "
                        sql = sql & "CHKKEY = '" & チェックキー & "'"
                        ' The return value of ExecuteSql5 is treated as an affected-row count. A
                        ' result of zero or less means no row had this CHKKEY, so the same values
                        ' are inserted instead.
                        If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                            sql = ""
                            sql &= "Insert Into JISY10"
                            sql &= "  ("
                            sql &= "NENDO"
                            sql &= ",TUKI"
                            sql &= ",TCD"
                            sql &= ",HCD"
                            sql &= ",DIV"
                            sql &= ",CHKKEY"
                            sql &= ",J0051"
                            sql &= ",J0061"
                            sql &= ",J0071"
                            sql &= ",J0211"
                            sql &= ",J0221"
                            sql &= ",J0231"
                            sql &= ",J0232"
                            sql &= ",J0233"
                            sql &= ",J0261"
                            sql &= ",J0262"
                            sql &= ",J0311"
                            sql &= ",J0321"
                            sql &= ",J0331"
                            sql &= ",J0332"
                            sql &= ",J0333"
                            sql &= ",J0361"
                            sql &= ",J0362"
                            sql &= ",J0511"
                            sql &= ",J0521"
                            sql &= ",J0531"
                            sql &= ",J0532"
                            sql &= ",J0533"
                            sql &= ",J0561"
                            sql &= ",J0562"
                            sql &= ",SEL"
                            sql &= ",CDATE"
                            sql &= ") Values  ("
                            sql = sql & " '" & 年度 & "'"
                            sql &= ", null"
                            sql = sql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' The column list and the value list must stay in the same order.
                            ' Index 8 maps to J0051 and index 31 to J0562, as in the UPDATE above.
                            sql = sql & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sql = sql & "," & CStr(1)
                            sql = sql & ",'" & チェックキー & "'"
                            sql = sql & "," & CStr(Val(JISYFDW2(8, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(9, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(10, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(11, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(12, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(13, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(14, i)) / 100000000)
                            sql = sql & "," & CStr(Val(JISYFDW2(15, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(16, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(17, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(18, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(19, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(20, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(21, i)) / 100000000)
                            sql = sql & "," & CStr(Val(JISYFDW2(22, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(23, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(24, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(25, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(26, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(27, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(28, i)) / 100000000)
                            sql = sql & "," & CStr(Val(JISYFDW2(29, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(30, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(31, i)))
                            sql = sql & "," & "0"
                            sql = sql & ", '" & CStr(Today) & "'"
                            sql &= ")"
                            ' The insert count is not checked. A failure shows up only if
                            ' ExecuteSql5 throws, and that is then wrapped by the Catch.
                            Dim 件数 As Integer = CInt(dbj.ExecuteSql5(sql))
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the first failing entry stops the loop. Entries already written
            ' stay written, because no transaction is used here.
            Throw New Exception("DJIY09002 " & ex.Message, ex)
        End Try
        ' Reached even when no entry matched, so True means "the array was present", not "rows
        ' were written".
        Return True
    End Function

    ''' <summary>
    ''' Same flow as DJIY09002, but it selects entries tagged Y09003, writes DIV 2 with key suffix
    ''' 02, and maps indexes 8 to 32 onto a different set of J columns. It therefore reads one more
    ''' index of the first dimension than DJIY09002.
    ''' </summary>
    Public Function DJIY09003(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Try
            If JISYFDW2 Is Nothing Then
                Return False
            End If
            Dim sql As String = ""
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                Dim 日付文字列 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                Dim 年度 As String = CStr(DateTime.Parse(日付文字列.Substring(0, 4) & "/" & 日付文字列.Substring(4, 2) & "/" & 日付文字列.Substring(6, 2)))
                Dim 都道府県番号, 区分, チェックキー As String
                ' The same string-based year range check as DJIY09002 applies, so the bounds must
                ' use the same date text format.
                If JISYFDW2(7, i) = "Y09003" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                    都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    区分 = CStr(2)
                    チェックキー = SQL文字列値(DateTime.Parse(年度).ToString("yyyy") & "000000" & 都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(区分).ToString("00"))
                    ' The same ワーク有 condition as DJIY09002 is used, so both record types are
                    ' filtered against the same 保険者マスタ rows.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") Then
                        sql = ""
                        sql &= "UPDATE JISY10"
                        sql &= "   SET "
                        sql = sql & "NENDO = '" & 年度 & "'"
                        sql &= ",TUKI = null"
                        sql = sql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        sql = sql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sql = sql & ",DIV = " & CStr(2)
                        sql = sql & ",CHKKEY = '" & チェックキー & "'"
                        ' For this type, index 8 maps to J0111, and the J02, J03 and J05 groups
                        ' are fed from indexes shifted from where DJIY09002 reads them. For
                        ' example, J0211 comes from index 13 here but from index 11 there.
                        sql = sql & ",J0111 = " & CStr(Val(JISYFDW2(8, i)))
                        sql = sql & ",J0121 = " & CStr(Val(JISYFDW2(9, i)))
                        sql = sql & ",J0131 = " & CStr(Val(JISYFDW2(10, i)))
                        ' For this type the scaled indexes are 11, 16, 21, 26 and 31, each divided
                        ' by 100000000. The INSERT below must scale the same positions.
                        sql = sql & ",J0132 = " & CStr(Val(JISYFDW2(11, i)) / 100000000)
                        sql = sql & ",J0133 = " & CStr(Val(JISYFDW2(12, i)))
                        sql = sql & ",J0211 = " & CStr(Val(JISYFDW2(13, i)))
                        sql = sql & ",J0221 = " & CStr(Val(JISYFDW2(14, i)))
                        sql = sql & ",J0231 = " & CStr(Val(JISYFDW2(15, i)))
                        sql = sql & ",J0232 = " & CStr(Val(JISYFDW2(16, i)) / 100000000)
                        sql = sql & ",J0233 = " & CStr(Val(JISYFDW2(17, i)))
                        sql = sql & ",J0311 = " & CStr(Val(JISYFDW2(18, i)))
                        sql = sql & ",J0321 = " & CStr(Val(JISYFDW2(19, i)))
                        sql = sql & ",J0331 = " & CStr(Val(JISYFDW2(20, i)))
                        sql = sql & ",J0332 = " & CStr(Val(JISYFDW2(21, i)) / 100000000)
                        sql = sql & ",J0333 = " & CStr(Val(JISYFDW2(22, i)))
                        sql = sql & ",J0411 = " & CStr(Val(JISYFDW2(23, i)))
                        sql = sql & ",J0421 = " & CStr(Val(JISYFDW2(24, i)))
                        sql = sql & ",J0431 = " & CStr(Val(JISYFDW2(25, i)))
                        sql = sql & ",J0432 = " & CStr(Val(JISYFDW2(26, i)) / 100000000)
                        sql = sql & ",J0433 = " & CStr(Val(JISYFDW2(27, i)))
                        sql = sql & ",J0511 = " & CStr(Val(JISYFDW2(28, i)))
                        sql = sql & ",J0521 = " & CStr(Val(JISYFDW2(29, i)))
                        sql = sql & ",J0531 = " & CStr(Val(JISYFDW2(30, i)))
                        sql = sql & ",J0532 = " & CStr(Val(JISYFDW2(31, i)) / 100000000)
                        sql = sql & ",J0533 = " & CStr(Val(JISYFDW2(32, i)))
                        sql &= ",SEL = 0"
                        sql = sql & ",CDATE = '" & CStr(Today) & "'"
                        sql &= " WHERE "
                        sql = sql & "CHKKEY = '" & チェックキー & "'"
                        ' An UPDATE that reports zero or fewer rows leads to an INSERT with the
                        ' identical values. A row with this CHKKEY therefore exists afterwards
                        ' unless the insert itself fails.
                        If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                            sql = ""
                            sql &= "Insert Into JISY10"
                            sql &= "  ("
                            sql &= "NENDO"
                            sql &= ",TUKI"
                            sql &= ",TCD"
                            sql &= ",HCD"
                            sql &= ",DIV"
                            sql &= ",CHKKEY"
                            sql &= ",J0111"
                            sql &= ",J0121"
                            sql &= ",J0131"
                            sql &= ",J0132"
                            sql &= ",J0133"
                            sql &= ",J0211"
                            sql &= ",J0221"
                            sql &= ",J0231"
                            sql &= ",J0232"
                            sql &= ",J0233"
                            sql &= ",J0311"
                            sql &= ",J0321"
                            sql &= ",J0331"
                            sql &= ",J0332"
                            sql &= ",J0333"
                            sql &= ",J0411"
                            sql &= ",J0421"
                            sql &= ",J0431"
                            sql &= ",J0432"
                            sql &= ",J0433"
                            sql &= ",J0511"
                            sql &= ",J0521"
                            sql &= ",J0531"
                            sql &= ",J0532"
                            sql &= ",J0533"
                            sql &= ",SEL"
                            sql &= ",CDATE"
                            sql &= ") Values  ("
                            sql = sql & " '" & 年度 & "'"
                            sql &= ", null"
                            sql = sql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sql = sql & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sql = sql & "," & CStr(2)
                            sql = sql & ",'" & チェックキー & "'"
                            sql = sql & "," & CStr(Val(JISYFDW2(8, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(9, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(10, i)))
                            ' This value pairs with J0132 in the column list. Reordering either
                            ' list without the other would store figures under the wrong columns.
                            sql = sql & "," & CStr(Val(JISYFDW2(11, i)) / 100000000)
                            sql = sql & "," & CStr(Val(JISYFDW2(12, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(13, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(14, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(15, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(16, i)) / 100000000)
                            sql = sql & "," & CStr(Val(JISYFDW2(17, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(18, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(19, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(20, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(21, i)) / 100000000)
                            sql = sql & "," & CStr(Val(JISYFDW2(22, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(23, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(24, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(25, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(26, i)) / 100000000)
                            sql = sql & "," & CStr(Val(JISYFDW2(27, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(28, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(29, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(30, i)))
                            sql = sql & "," & CStr(Val(JISYFDW2(31, i)) / 100000000)
                            sql = sql & "," & CStr(Val(JISYFDW2(32, i)))
                            sql = sql & "," & "0"
                            sql = sql & ", '" & CStr(Today) & "'"
                            sql &= ")"
                            ' As in DJIY09002, the insert count is discarded.
                            Dim 件数 As Integer = CInt(dbj.ExecuteSql5(sql))
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The method name is prefixed and the inner exception kept. Entries processed before
            ' the failure remain in the table.
            Throw New Exception("DJIY09003 " & ex.Message, ex)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling each apostrophe, so
    ''' O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function SQL文字列値(ByVal 値 As String) As String
        If 値 Is Nothing Then
            Return ""
        End If
        ' Only apostrophes are changed. The caller must still wrap the result in quotes, as the
        ' CHKKEY clauses do.
        Return 値.Replace("'", "''")
    End Function

End Class
