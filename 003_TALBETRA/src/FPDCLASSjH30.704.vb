' Builds fixed-width output rows of codes and signed amounts from yearly ledger tables.
' DJOY07045F08 first reads the rows in JISY08F41A that match the year range, the prefecture and,
' optionally, the insurer. For each of those rows it runs two follow-up queries on the same NENDO,
' TCD and HCD: one on JISY08F41A with DIV 36 and one on JISY08F42A. Each combined result is
' appended to the shared JISYFDW array, using the shared OUTCNT counter as the row index, so
' repeated calls add rows after those already present.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been appended. Any failure is rethrown as an
    ''' exception, so a caller never receives False. An empty insurer number selects every insurer
    ''' of the prefecture that passes the filters; otherwise only that insurer is selected.
    ''' </summary>
    Public Function DJOY07045F08(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' dataRead1 drives the outer loop. dataRead2 is reused for both follow-up queries of each
        ' row and is disposed before each reuse.
        Dim dataRead1 As Odbc.OdbcDataReader = Nothing
        Dim dataRead2 As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        '事業所台帳（F1）データ取得用ＳＱＬの作成
        strSQL = "Select "
        ' The loop reads these by alias: NENDO, TCD and HCD build the key and the follow-up
        ' queries, and the J columns fill the first block of amounts.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"

        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        strSQL = strSQL & " from JISY08F41A As tb1 "

        ' The two branches differ only in the extra HCD condition, so any other change to the
        ' filter must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where "
            ' Doubling single quotes keeps the year text inside its SQL literal. BETWEEN includes
            ' both ends, so equal start and end years select one year.
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL = strSQL & "  and "

            ' Val yields a number, so TCD is compared without quotes. For example, "07" becomes 7,
            ' "12a" becomes 12, and text with no leading digits becomes 0.
            strSQL = strSQL & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            strSQL = strSQL & " and " '2019.02.06 次の行を追記

            ' Only DIV 35 rows drive the output. The follow-up query on the same table reads the
            ' DIV 36 row for each key.
            strSQL = strSQL & "  tb1.DIV=35 "
            strSQL = strSQL & "and " '2019.08.26 次の行を追記
            ' Keeps only TCD/HCD pairs present in 保険者マスタ, which is also where the insurer type is
            ' looked up later.
            strSQL = strSQL & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            ' If 報告マスタ has no row for the pair, the scalar subquery gives NULL, NULL = 1 is not
            ' true, and the row is dropped. HCD values 901 to 914 are excluded as text.
            strSQL = strSQL & " " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL = strSQL & " where "
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL = strSQL & "  and "

            strSQL = strSQL & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            strSQL = strSQL & "  and " '2019.02.06 次の行を追記

            ' Val drops leading zeros, so an insurer number of "012" is compared as 12.
            strSQL = strSQL & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " "
            strSQL = strSQL & "  and " '2019.02.06 次の行を追記

            strSQL = strSQL & "  tb1.DIV=35 "
            strSQL = strSQL & "and " '2019.08.26 次の行を追記
            strSQL = strSQL & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"
            strSQL = strSQL & " " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The return value starts as False and is only set to True after the Try block finishes
        ' without an exception.
        DJOY07045F08 = False

        Try
            dataRead1 = dbj.ExecuteSql2(strSQL)
            ' With no rows, nothing is appended to JISYFDW and OUTCNT is unchanged, but the
            ' function still returns True.
            If dataRead1.HasRows = True Then      'データがある場合

                Do While dataRead1.Read


                    '２段目読み込み用ＳＱＬ（事業所台帳２）
                    Dim dTmp As Date = CDate(dataRead1("tb1_NENDO"))

                    ' F2 : 2段目  
                    strSQL2 = ""

                    ' dTmp is NENDO converted to a date and written as yyyy/MM/dd; for example, 1
                    ' April 2018 becomes '2018/04/01'. It keys this query and the third-table
                    ' query.
                    strSQL2 = strSQL2 & "SELECT " _
                    & "t1.J0001 As t1_J0001," _
                    & "t1.J0011 As t1_J0011," _
                    & "t1.J0012 As t1_J0012," _
                    & "t1.J0013 As t1_J0013," _
                    & "t1.J0014 As t1_J0014," _
                    & "t1.J0015 As t1_J0015," _
                    & "t1.J0017 As t1_J0017," _
                    & "t1.J0018 As t1_J0018," _
                    & "t1.J0019 As t1_J0019"

                    strSQL2 = strSQL2 & " FROM JISY08F41A As t1"
                    strSQL2 = strSQL2 & " WHERE " _
                         & " t1.NENDO='" & dTmp.ToString("yyyy/MM/dd") & "'" _
                         & " AND t1.TCD=" & dataRead1("tb1_TCD") _
                         & " AND t1.HCD=" & dataRead1("tb1_HCD")

                    ' The expression is evaluated by SQL as DIV 36, which is the companion row of
                    ' the DIV 35 row being processed.
                    strSQL2 = strSQL2 & " AND t1.DIV=1+35"

                    ' Disposing here closes the reader left by the previous row's third-table
                    ' query before a new one is opened.
                    If dataRead2 IsNot Nothing Then dataRead2.Dispose()
                    dataRead2 = dbj.ExecuteSql2(strSQL2)

                    ' Ten slots, of which nine are used. Only slots 1 to 5, 7 and 8 get a "0"
                    ' default; slots 0 (J0001) and 6 (J0017) stay Nothing when there is no row or
                    ' the column is null.
                    Dim vF2(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        vF2(k) = "0"
                    Next
                    ' Only the first row returned is used, and any further rows are ignored. Null
                    ' columns keep their default.
                    If dataRead2.HasRows = True AndAlso dataRead2.Read() Then      'データがある場合
                        'クエリーで取得できなかった場合、値にnullが返ってくる（nullがエラー）
                        'これを回避するための処理をしている。
                        If Not IsDBNull(dataRead2("t1_J0001")) Then vF2(0) = dataRead2("t1_J0001")
                        If Not IsDBNull(dataRead2("t1_J0011")) Then vF2(1) = dataRead2("t1_J0011")
                        If Not IsDBNull(dataRead2("t1_J0012")) Then vF2(2) = dataRead2("t1_J0012")
                        If Not IsDBNull(dataRead2("t1_J0013")) Then vF2(3) = dataRead2("t1_J0013")
                        If Not IsDBNull(dataRead2("t1_J0014")) Then vF2(4) = dataRead2("t1_J0014")
                        If Not IsDBNull(dataRead2("t1_J0015")) Then vF2(5) = dataRead2("t1_J0015")
                        If Not IsDBNull(dataRead2("t1_J0017")) Then vF2(6) = dataRead2("t1_J0017")
                        If Not IsDBNull(dataRead2("t1_J0018")) Then vF2(7) = dataRead2("t1_J0018")
                        If Not IsDBNull(dataRead2("t1_J0019")) Then vF2(8) = dataRead2("t1_J0019")
                    End If


                    '３段目読み込み用ＳＱＬ（事業所台帳３）
                    'F2F3 : 3段目
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT " _
                    & "t1.J4501 As t1_J4501," _
                    & "t1.J4502 As t1_J4502," _
                    & "t1.J4503 As t1_J4503," _
                    & "t1.J4504 As t1_J4504," _
                    & "t1.J4505 As t1_J4505," _
                    & "t1.J4508 As t1_J4508," _
                    & "t1.J4509 As t1_J4509"

                    ' Unlike the query above, this one has no DIV condition, and again only the
                    ' first row is read.
                    strSQL2 = strSQL2 & " FROM JISY08F42A As t1"
                    strSQL2 = strSQL2 & " WHERE " _
                         & " t1.NENDO='" & dTmp.ToString("yyyy/MM/dd") & "'" _
                         & " AND t1.TCD=" & dataRead1("tb1_TCD") _
                         & " AND t1.HCD=" & dataRead1("tb1_HCD")

                    ' Releases the DIV 36 reader before the third-table query reuses the variable.
                    If dataRead2 IsNot Nothing Then dataRead2.Dispose()
                    dataRead2 = dbj.ExecuteSql2(strSQL2)

                    Dim vF5 As String
                    Dim vF6 As String
                    Dim vF7 As String
                    Dim vF8 As String
                    Dim vF9 As String
                    Dim vF10 As String
                    Dim vF11 As String
                    Dim vF12 As String
                    Dim vF13 As String
                    Dim vF14 As String
                    Dim vF15 As String
                    Dim vF16 As String
                    Dim vF17 As String
                    Dim vF18 As String
                    Dim vF19 As String
                    Dim vF20 As String

                    ' Eight slots, of which seven are used. All seven default to "0", so a missing
                    ' row or null column writes zeros.
                    Dim vF2F3(8 - 1) As String
                    For k As Integer = 0 To 6
                        vF2F3(k) = "0"
                    Next
                    If dataRead2.HasRows = True AndAlso dataRead2.Read() Then      'データがある場合
                        If Not IsDBNull(dataRead2("t1_J4501")) Then vF2F3(0) = dataRead2("t1_J4501")
                        If Not IsDBNull(dataRead2("t1_J4502")) Then vF2F3(1) = dataRead2("t1_J4502")
                        If Not IsDBNull(dataRead2("t1_J4503")) Then vF2F3(2) = dataRead2("t1_J4503")
                        If Not IsDBNull(dataRead2("t1_J4504")) Then vF2F3(3) = dataRead2("t1_J4504")
                        If Not IsDBNull(dataRead2("t1_J4505")) Then vF2F3(4) = dataRead2("t1_J4505")
                        If Not IsDBNull(dataRead2("t1_J4508")) Then vF2F3(5) = dataRead2("t1_J4508")
                        If Not IsDBNull(dataRead2("t1_J4509")) Then vF2F3(6) = dataRead2("t1_J4509")
                    End If


                    ' Slots 0 to 8 of the second-table values feed output fields 48 and 85 to 92,
                    ' and slots 0 to 6 of the third-table values feed fields 93 to 99.
                    vF5 = vF2(0)
                    vF6 = vF2(1)
                    vF7 = vF2(2)
                    vF8 = vF2(3)
                    vF9 = vF2(4)
                    vF10 = vF2(5)
                    vF11 = vF2(6)
                    vF12 = vF2(7)
                    vF13 = vF2(8)

                    vF14 = vF2F3(0)
                    vF15 = vF2F3(1)
                    vF16 = vF2F3(2)
                    vF17 = vF2F3(3)
                    vF18 = vF2F3(4)
                    vF19 = vF2F3(5)
                    vF20 = vF2F3(6)


                    ' The counter is incremented first, so the new row's index equals the new
                    ' count and rows before it stay untouched.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension. The field index therefore
                    ' comes first (0 to 200) and the row index second.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' The two-digit year of NENDO; 2018/04/01 gives "18".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dataRead1("tb1_NENDO")).ToString("yy")
                    ' Zero-padded codes: a TCD of 7 gives "07", and an HCD of 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(dataRead1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dataRead1("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "08"
                    ' Today's date, not NENDO, so the same data produces different output on
                    ' different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' The insurer type is looked up in 保険者マスタ by HCD and TCD. Val turns an empty
                    ' result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dataRead1("tb1_HCD") & " and TCD=" & dataRead1("tb1_TCD"))).ToString("0")

                    ' Field 6 holds 84 spaces as filler.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Text shorter than 10 by LenB is padded with trailing spaces up to 10. Longer
                    ' text is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dataRead1("tb1_J0001")) < 10, CStr(dataRead1("tb1_J0001")) & New String(" ", 10 - LenB(dataRead1("tb1_J0001"))), CStr(dataRead1("tb1_J0001")))
                    ' Each amount is a sign character plus twelve digits: 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". The format has no decimal
                    ' places, so fractions are rounded, and values above twelve digits widen the
                    ' field instead of being cut.
                    JISYFDW(77, OUTCNT) = If((dataRead1("tb1_J0011") >= 0), "0" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If((dataRead1("tb1_J0012") >= 0), "0" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If((dataRead1("tb1_J0013") >= 0), "0" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If((dataRead1("tb1_J0014") >= 0), "0" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If((dataRead1("tb1_J0015") >= 0), "0" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting. For example, 0.12345
                    ' becomes 12345 and is written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If((dataRead1("tb1_J0017") >= 0), "0" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If((dataRead1("tb1_J0018") >= 0), "0" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If((dataRead1("tb1_J0019") >= 0), "0" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataRead1("tb1_J0019"))).ToString("000000000000"))

                    '事業所台帳（F2）
                    JISYFDW(48, OUTCNT) = If(LenB(vF5) < 10, vF5 & New String(" ", 10 - LenB(vF5)), vF5)
                    ' When no second-table row was found, or the column was null, the value is
                    ' "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If((vF6 >= 0), "0" & Math.Abs(Decimal.Parse(vF6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF6)).ToString("000000000000"))
                    ' The second-table amounts use the same sign-plus-twelve-digit layout as
                    ' fields 77 to 84, taking their values from the second-table slots.
                    JISYFDW(86, OUTCNT) = If((vF7 >= 0), "0" & Math.Abs(Decimal.Parse(vF7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF7)).ToString("000000000000"))


                    JISYFDW(87, OUTCNT) = If((vF8 >= 0), "0" & Math.Abs(Decimal.Parse(vF8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF8)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If((vF9 >= 0), "0" & Math.Abs(Decimal.Parse(vF9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF9)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If((vF10 >= 0), "0" & Math.Abs(Decimal.Parse(vF10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF10)).ToString("000000000000"))

                    ' As with field 82, the J0017 value from the second table is scaled by 100000
                    ' before formatting.
                    JISYFDW(90, OUTCNT) = If((vF11 >= 0), "0" & Math.Abs(Decimal.Parse(vF11 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF11 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If((vF12 >= 0), "0" & Math.Abs(Decimal.Parse(vF12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF12)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If((vF13 >= 0), "0" & Math.Abs(Decimal.Parse(vF13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF13)).ToString("000000000000"))

                    '(F2F3)
                    JISYFDW(93, OUTCNT) = If((vF14 >= 0), "0" & Math.Abs(Decimal.Parse(vF14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF14)).ToString("000000000000"))
                    ' The third-table amounts follow the same layout, and none of them is scaled.
                    JISYFDW(94, OUTCNT) = If((vF15 >= 0), "0" & Math.Abs(Decimal.Parse(vF15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF15)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If((vF16 >= 0), "0" & Math.Abs(Decimal.Parse(vF16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF16)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If((vF17 >= 0), "0" & Math.Abs(Decimal.Parse(vF17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF17)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If((vF18 >= 0), "0" & Math.Abs(Decimal.Parse(vF18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF18)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If((vF19 >= 0), "0" & Math.Abs(Decimal.Parse(vF19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF19)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If((vF20 >= 0), "0" & Math.Abs(Decimal.Parse(vF20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vF20)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' The method name is put in front of the message, and the original exception is kept
            ' as the inner exception for its stack trace.
            Throw New Exception("DJOY07045F08 " & ex.Message, ex)

        Finally
            ' Both readers are disposed on success and on error, including the last follow-up
            ' reader of the loop.
            If dataRead2 IsNot Nothing Then dataRead2.Dispose()
            If dataRead1 IsNot Nothing Then
                dataRead1.Dispose()
            End If
        End Try

        ' This is reached only when no exception was thrown, including the case where no rows
        ' matched.
        DJOY07045F08 = True

    End Function
End Class
