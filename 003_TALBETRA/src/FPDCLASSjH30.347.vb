' Selects yearly rows of JISY07002B for one TCD, and optionally one HCD, between two NENDO bounds,
' and turns each row into a new column of fixed-width text fields in the shared JISYFDW array.
' DJOY060063 builds the SQL, uses SqlIntegerLiteral to write the code arguments as bare integer
' literals, runs the query through dbj.ExecuteSql2, and formats every row in place. OUTCNT counts
' the columns written and is only incremented here, so repeated calls append after the rows
' already present instead of replacing them. A row survives the query only if both master tables
' accept its TCD/HCD pair.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every row is stored, including when no row matches. On a failure inside
    ''' the Try it throws instead, so a caller never actually receives False. The year bounds are
    ''' compared as quoted strings with BETWEEN, so both ends are inclusive.
    ''' </summary>
    Public Function DJOY060063(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dc As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.J3021 As tb1_J3021"
        sql = sql & ", tb1.J3031 As tb1_J3031"
        sql = sql & ", tb1.J300101 As tb1_J300101"
        sql = sql & ", tb1.J304101 As tb1_J304101"
        sql = sql & ", tb1.J304401 As tb1_J304401"
        sql = sql & ", tb1.J304501 As tb1_J304501"
        sql = sql & ", tb1.J300102 As tb1_J300102"
        sql = sql & ", tb1.J304102 As tb1_J304102"
        sql = sql & ", tb1.J304402 As tb1_J304402"
        sql = sql & ", tb1.J304502 As tb1_J304502"
        sql = sql & ", tb1.J300103 As tb1_J300103"
        sql = sql & ", tb1.J304103 As tb1_J304103"
        sql = sql & ", tb1.J304403 As tb1_J304403"
        sql = sql & ", tb1.J304503 As tb1_J304503"
        sql = sql & ", tb1.J300104 As tb1_J300104"
        sql = sql & ", tb1.J304104 As tb1_J304104"
        sql = sql & ", tb1.J304404 As tb1_J304404"
        sql = sql & ", tb1.J304504 As tb1_J304504"
        sql = sql & ", tb1.J300105 As tb1_J300105"
        sql = sql & ", tb1.J304105 As tb1_J304105"
        sql = sql & ", tb1.J304405 As tb1_J304405"
        sql = sql & ", tb1.J304505 As tb1_J304505"
        sql = sql & ", tb1.J300106 As tb1_J300106"
        sql = sql & ", tb1.J304106 As tb1_J304106"
        sql = sql & ", tb1.J304406 As tb1_J304406"
        sql = sql & ", tb1.J304506 As tb1_J304506"
        sql = sql & ", tb1.J300107 As tb1_J300107"
        sql = sql & ", tb1.J304107 As tb1_J304107"
        sql = sql & ", tb1.J304407 As tb1_J304407"
        sql = sql & ", tb1.J304507 As tb1_J304507"
        sql = sql & ", tb1.J300108 As tb1_J300108"
        sql = sql & ", tb1.J304108 As tb1_J304108"
        sql = sql & ", tb1.J304408 As tb1_J304408"
        sql = sql & ", tb1.J304508 As tb1_J304508"
        sql = sql & ", tb1.J300109 As tb1_J300109"
        sql = sql & ", tb1.J304109 As tb1_J304109"
        sql = sql & ", tb1.J304409 As tb1_J304409"
        sql = sql & ", tb1.J304509 As tb1_J304509"
        sql = sql & ", tb1.J3191 As tb1_J3191"
        sql = sql & ", tb1.J3201 As tb1_J3201"
        sql = sql & ", tb1.J3205 As tb1_J3205"
        sql = sql & ", tb1.J3211 As tb1_J3211"
        sql = sql & ", tb1.J3215 As tb1_J3215"
        sql = sql & " from JISY07002B As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ drops the HCD filter, so every HCD under the given TCD qualifies.
        ' In both branches each single quote in the year strings is doubled before quoting. A row
        ' is kept only if 保険者マスタ holds its HCD/TCD pair, 報告マスタ gives J_FPD = 1 for that pair, and
        ' its HCD is not one of the codes 901 through 914, which are compared as text.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sql = sql & " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & SqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and " _
                 & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the branch above, plus an exact HCD match. SqlIntegerLiteral runs
            ' while the string is built, before the Try, so a non-numeric code raises its parse
            ' exception without the DJOY060063 prefix.
            sql = sql & " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & SqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and " _
                 & "  tb1.HCD=" & SqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and " _
                 & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY060063 = False
        Try
            ' The reader returned here is disposed in the Finally block whether reading finishes
            ' or throws.
            dc = dbj.ExecuteSql2(sql)
            If dc.HasRows Then
                While dc.Read()
                    Dim nendo = CDate(dc("tb1_NENDO"))
                    ' OUTCNT is incremented before use. When it starts at 0, the first row lands
                    ' in column 1 and this method never writes column 0.
                    OUTCNT += 1
                    ' ReDim Preserve can change only the last dimension, so earlier columns keep
                    ' their values and each row adds exactly one column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of the parsed NENDO text; a NENDO that parses to a date in
                    ' 2024 gives "24".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dc("tb1_NENDO")).ToString("yy")
                    ' Val reads the leading number and the format pads it with zeros: TCD 7 gives
                    ' "07", and HCD 12 on the next line gives "012". A value wider than the
                    ' pattern is not cut, so HCD 1234 stays "1234".
                    JISYFDW(1, OUTCNT) = Val(dc("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dc("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Stamps the run date rather than anything from the row, as six digits: two
                    ' for the year, two for the month and two for the day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 is called with the table name, the column DIV and a condition built
                    ' from the raw HCD and TCD values. Val then keeps only the leading number, so
                    ' an empty or non-numeric result becomes "0", and ToString("0") rounds it to a
                    ' whole number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dc("tb1_HCD") & " and TCD=" & dc("tb1_TCD"))).ToString("0")
                    ' Fills slot 6 with a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Signed amount layout, shared by every non-scaled numeric slot: one sign
                    ' character ("0" for zero or above, "-" below), then the absolute value
                    ' rounded to a whole number in 12 zero-padded digits, 13 characters in all.
                    ' For example, 56 gives "0000000000056" and -1234 gives "-000000001234".
                    JISYFDW(77, OUTCNT) = If(dc("tb1_J3021") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J3021")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J3021")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dc("tb1_J3031") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J3031")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J3031")))).ToString("000000000000"))
                    ' Text field padded on the right with spaces until LenB reaches 10. LenB 7
                    ' adds 3 spaces, while LenB 10 or more keeps the value unchanged, with no
                    ' truncation.
                    JISYFDW(47, OUTCNT) = If(LenB(dc("tb1_J300101")) < 10, dc("tb1_J300101") & New String(" "c, 10 - LenB(dc("tb1_J300101"))), dc("tb1_J300101"))
                    ' The nine groups follow one slot pattern. Group n puts J3001 text into slot
                    ' 46 + n and its three numbers into slots 76 + 3n to 78 + 3n, so group 1 uses
                    ' 47 and 79 to 81, and group 9 uses 55 and 103 to 105.
                    JISYFDW(79, OUTCNT) = If(dc("tb1_J304101") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304101")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304101")))).ToString("000000000000"))
                    ' Scaled field: the value is multiplied by 100000 before rounding, and only
                    ' its magnitude is written, always behind "0". For example, 0.12345 becomes
                    ' 12345 and is written "0000000012345"; -0.12345 yields the same text. Each
                    ' J3044 column in the later groups is handled the same way.
                    JISYFDW(80, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304401") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(dc("tb1_J304501") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304501")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304501")))).ToString("000000000000"))
                    JISYFDW(48, OUTCNT) = If(LenB(dc("tb1_J300102")) < 10, dc("tb1_J300102") & New String(" "c, 10 - LenB(dc("tb1_J300102"))), dc("tb1_J300102"))
                    JISYFDW(82, OUTCNT) = If(dc("tb1_J304102") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304102")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304102")))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304402") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(dc("tb1_J304502") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304502")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304502")))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(dc("tb1_J300103")) < 10, dc("tb1_J300103") & New String(" "c, 10 - LenB(dc("tb1_J300103"))), dc("tb1_J300103"))
                    JISYFDW(85, OUTCNT) = If(dc("tb1_J304103") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304103")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304103")))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304403") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(dc("tb1_J304503") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304503")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304503")))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(dc("tb1_J300104")) < 10, dc("tb1_J300104") & New String(" "c, 10 - LenB(dc("tb1_J300104"))), dc("tb1_J300104"))
                    JISYFDW(88, OUTCNT) = If(dc("tb1_J304104") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304104")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304104")))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304404") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(dc("tb1_J304504") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304504")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304504")))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(dc("tb1_J300105")) < 10, dc("tb1_J300105") & New String(" "c, 10 - LenB(dc("tb1_J300105"))), dc("tb1_J300105"))
                    JISYFDW(91, OUTCNT) = If(dc("tb1_J304105") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304105")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304105")))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304405") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(dc("tb1_J304505") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304505")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304505")))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(dc("tb1_J300106")) < 10, dc("tb1_J300106") & New String(" "c, 10 - LenB(dc("tb1_J300106"))), dc("tb1_J300106"))
                    JISYFDW(94, OUTCNT) = If(dc("tb1_J304106") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304106")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304106")))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304406") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(dc("tb1_J304506") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304506")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304506")))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(dc("tb1_J300107")) < 10, dc("tb1_J300107") & New String(" "c, 10 - LenB(dc("tb1_J300107"))), dc("tb1_J300107"))
                    JISYFDW(97, OUTCNT) = If(dc("tb1_J304107") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304107")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304107")))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304407") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(dc("tb1_J304507") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304507")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304507")))).ToString("000000000000"))
                    JISYFDW(54, OUTCNT) = If(LenB(dc("tb1_J300108")) < 10, dc("tb1_J300108") & New String(" "c, 10 - LenB(dc("tb1_J300108"))), dc("tb1_J300108"))
                    JISYFDW(100, OUTCNT) = If(dc("tb1_J304108") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304108")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304108")))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304408") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(102, OUTCNT) = If(dc("tb1_J304508") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304508")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304508")))).ToString("000000000000"))
                    JISYFDW(55, OUTCNT) = If(LenB(dc("tb1_J300109")) < 10, dc("tb1_J300109") & New String(" "c, 10 - LenB(dc("tb1_J300109"))), dc("tb1_J300109"))
                    JISYFDW(103, OUTCNT) = If(dc("tb1_J304109") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304109")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304109")))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = "0" & (Math.Abs(Decimal.Parse((dc("tb1_J304409") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(105, OUTCNT) = If(dc("tb1_J304509") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J304509")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J304509")))).ToString("000000000000"))
                    ' The last five totals use the same signed 13-character layout, in slots 106
                    ' to 110.
                    JISYFDW(106, OUTCNT) = If(dc("tb1_J3191") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J3191")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J3191")))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(dc("tb1_J3201") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J3201")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J3201")))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(dc("tb1_J3205") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J3205")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J3205")))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(dc("tb1_J3211") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J3211")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J3211")))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(dc("tb1_J3215") >= 0, "0" & (Math.Abs(Decimal.Parse(dc("tb1_J3215")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dc("tb1_J3215")))).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' Any failure while running or reading is rethrown with the method name prefixed to
            ' the message, and the original is kept as the inner exception. Rows appended before
            ' the failure stay in JISYFDW and are still counted in OUTCNT.
            Throw New Exception("DJOY060063 " & ex.Message, ex)
        Finally
            If dc IsNot Nothing Then
                dc.Dispose()
            End If
        End Try
        ' Reached only when the whole result set was read without error.
        DJOY060063 = True
    End Function

    ''' <summary>
    ''' Converts a code argument to plain integer digits for direct insertion in the SQL text.
    ''' Leading and trailing spaces and a leading sign are accepted, so " 013" yields "13". Empty,
    ''' decimal or non-numeric input throws FormatException, and a value beyond the Long range
    ''' throws OverflowException, both before any query runs.
    ''' </summary>
    Private Shared Function SqlIntegerLiteral(ByVal value As String) As String
        ' Invariant culture on both the parse and the output keeps the digits free of group
        ' separators or culture-specific signs, whatever the machine's regional settings are.
        Return Long.Parse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
