' Reads rows of JISY07031 for a range of NENDO values and one TCD, optionally narrowed to one HCD,
' and turns each row into fixed-width text fields. The fields are stored column by column in the
' shared two-dimensional array JISYFDW. The shared counter OUTCNT is reset to -1 and advanced once
' per row, so afterwards callers read JISYFDW(field, 0 to OUTCNT). Each call discards the previous
' contents of JISYFDW, so results must be consumed before the method is called again.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Both year bounds are inclusive limits of a BETWEEN on quoted text. The prefecture and
    ''' insurer codes go through Val, so "013" becomes 13 and non-numeric text becomes 0. An empty
    ''' insurer code selects every insurer of the prefecture.
    ''' </summary>
    Public Function DJOY060321(ByVal g開始年度 As String,
                               ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rs As Odbc.OdbcDataReader = Nothing 'データレコード
        Dim SqlSTR As String = ""

        ' Starts at -1 so the first row read lands at index 0. It stays -1 when nothing matches,
        ' which is how callers can tell an empty result from a filled one.
        OUTCNT = -1
        ' The first dimension is the field slot (0 to 200) and the second is the record, because
        ' ReDim Preserve may only grow the last dimension. Assigning it here also drops the rows
        ' of any earlier call.
        ReDim JISYFDW(200, 0)

        SqlSTR = "Select "
        SqlSTR += " tb1.NENDO As tb1_NENDO"
        SqlSTR += ", tb1.TCD As tb1_TCD"
        SqlSTR += ", tb1.HCD As tb1_HCD"
        SqlSTR += ", tb1.J0011 As tb1_J0011"
        SqlSTR += ", tb1.J0012 As tb1_J0012"
        SqlSTR += ", tb1.J0015 As tb1_J0015"
        SqlSTR += ", tb1.J0019 As tb1_J0019"
        SqlSTR += ", tb1.J0020 As tb1_J0020"
        SqlSTR += ", tb1.J0021 As tb1_J0021"
        SqlSTR += ", tb1.J0024 As tb1_J0024"
        SqlSTR += ", tb1.J1212 As tb1_J1212"
        SqlSTR += ", tb1.J1217 As tb1_J1217"
        SqlSTR += ", tb1.J1218 As tb1_J1218"
        SqlSTR += ", tb1.J2021 As tb1_J2021"
        SqlSTR += ", tb1.J2031 As tb1_J2031"
        SqlSTR += ", tb1.J200101 As tb1_J200101"
        SqlSTR += ", tb1.J204101 As tb1_J204101"
        SqlSTR += ", tb1.J204201 As tb1_J204201"
        SqlSTR += ", tb1.J204401 As tb1_J204401"
        SqlSTR += ", tb1.J204501 As tb1_J204501"
        SqlSTR += ", tb1.J204701 As tb1_J204701"
        SqlSTR += ", tb1.J204801 As tb1_J204801"
        SqlSTR += ", tb1.J200102 As tb1_J200102"
        SqlSTR += ", tb1.J204102 As tb1_J204102"
        SqlSTR += ", tb1.J204202 As tb1_J204202"
        SqlSTR += ", tb1.J204402 As tb1_J204402"
        SqlSTR += ", tb1.J204502 As tb1_J204502"
        SqlSTR += ", tb1.J204702 As tb1_J204702"
        SqlSTR += ", tb1.J204802 As tb1_J204802"
        SqlSTR += ", tb1.J200103 As tb1_J200103"
        SqlSTR += ", tb1.J204103 As tb1_J204103"
        SqlSTR += ", tb1.J204203 As tb1_J204203"
        SqlSTR += ", tb1.J204403 As tb1_J204403"
        SqlSTR += ", tb1.J204503 As tb1_J204503"
        SqlSTR += ", tb1.J204703 As tb1_J204703"
        SqlSTR += ", tb1.J204803 As tb1_J204803"
        SqlSTR += ", tb1.J200104 As tb1_J200104"
        SqlSTR += ", tb1.J204104 As tb1_J204104"
        SqlSTR += ", tb1.J204204 As tb1_J204204"
        SqlSTR += ", tb1.J204404 As tb1_J204404"
        SqlSTR += ", tb1.J204504 As tb1_J204504"
        SqlSTR += ", tb1.J204704 As tb1_J204704"
        SqlSTR += ", tb1.J204804 As tb1_J204804"
        SqlSTR += " from JISY07031 As tb1 "
        ' The two WHERE clauses are identical except that this branch has no HCD filter. Both keep
        ' only HCDs that exist in 保険者マスタ for the same TCD, whose 報告マスタ J_FPD is 1, that are not
        ' 901 to 914, and whose DIV is 01.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Apostrophes in the year strings are doubled so they stay inside their quoted
            ' literals. TCD is not quoted because Val has already made it a number.
            SqlSTR += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            & " and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
            & "  and   tb1.DIV=01"
        Else
            ' Same filter as above plus tb1.HCD equal to the numeric value of the insurer code,
            ' e.g. "0025" matches HCD 25.
            SqlSTR += " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
            & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            & " and   HCD=tb1.HCD)=1" _
            & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
            & "  and   tb1.DIV=01 "
        End If

        DJOY060321 = False
        Try
            rs = dbj.ExecuteSql2(SqlSTR)
            ' With no rows the loop is skipped, so OUTCNT stays -1 and JISYFDW keeps its single
            ' empty column.
            If rs.HasRows Then '1行以上見つかれば
                While rs.Read() '総出力対象数をカウント
                    Dim NENDO As Date = rs("tb1_NENDO")
                    OUTCNT += 1
                    ' Grows one column per row while keeping earlier ones. For example, on the
                    ' third row OUTCNT goes from 1 to 2 and the array becomes (200, 2). Slots not
                    ' assigned below stay Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps only the two-digit year of NENDO, e.g. a NENDO in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Zero-padded to two digits, e.g. TCD 7 gives "07". HCD on the next line is
                    ' padded to three digits, so 12 gives "012".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    ' The run date, not a database value, written as six digits: two each for
                    ' year, month and day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looks up DIV in 保険者マスタ for this row's HCD and TCD and writes it as one
                    ' digit. A non-numeric lookup result becomes 0 through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' A fixed block of 84 spaces fills slot 6.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Signed amounts become 13 characters: a sign character, "0" for zero or
                    ' positive and "-" for negative, then 12 zero-padded digits of the absolute
                    ' value. For example, 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234".
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")
                    ' A null date becomes "000000"; otherwise GetWareki2 formats it with the
                    ' pattern "JJMMdd".
                    JISYFDW(27, OUTCNT) = If(Not IsDBNull(rs("tb1_J0012")), GetWareki2(rs("tb1_J0012"), "JJMMdd"), "000000")
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")
                    JISYFDW(28, OUTCNT) = If(Not IsDBNull(rs("tb1_J0012")), GetWareki2(rs("tb1_J0012"), "JJMMdd"), "000000")
                    ' Padded to at least two digits, e.g. 3 gives "03". Values of 100 or more come
                    ' out with three digits.
                    JISYFDW(7, OUTCNT) = Val(rs("tb1_J0019")).ToString("00")
                    JISYFDW(8, OUTCNT) = Val(rs("tb1_J0020")).ToString("00")
                    JISYFDW(29, OUTCNT) = If(Not IsDBNull(rs("tb1_J0021")), GetWareki2(rs("tb1_J0021"), "JJMMdd"), "000000")
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0024") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0024"))).ToString("000000000000")
                    JISYFDW(30, OUTCNT) = If(Not IsDBNull(rs("tb1_J0021")), GetWareki2(rs("tb1_J0021"), "JJMMdd"), "000000")
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J1212") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J1212"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J1217") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J1217"))).ToString("000000000000")
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J1218") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J1218"))).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J2021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J2021"))).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J2031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J2031"))).ToString("000000000000")
                    ' Text slots 47 to 50 are space-padded on the right until LenB reaches 10. For
                    ' example, a value with LenB 6 gets 4 spaces. A value already at 10 or more is
                    ' left as it is.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J200101")) < 10, rs("tb1_J200101") & New String(" ", 10 - LenB(rs("tb1_J200101"))), rs("tb1_J200101"))
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J204101") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204101"))).ToString("000000000000")
                    JISYFDW(86, OUTCNT) = If(rs("tb1_J204201") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204201"))).ToString("000000000000")
                    ' This value is multiplied by 100000 before formatting and always gets a
                    ' leading "0", whatever its sign. For example, 0.12345 becomes 12345 and is
                    ' written as "0000000012345". Slots 93, 99 and 105 follow the same rule.
                    JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(88, OUTCNT) = If(rs("tb1_J204501") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204501"))).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(rs("tb1_J204701") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204701"))).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(rs("tb1_J204801") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204801"))).ToString("000000000000")
                    JISYFDW(48, OUTCNT) = If(LenB(rs("tb1_J200102")) < 10, rs("tb1_J200102") & New String(" ", 10 - LenB(rs("tb1_J200102"))), rs("tb1_J200102"))
                    JISYFDW(91, OUTCNT) = If(rs("tb1_J204102") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204102"))).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = If(rs("tb1_J204202") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204202"))).ToString("000000000000")
                    JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(94, OUTCNT) = If(rs("tb1_J204502") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204502"))).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = If(rs("tb1_J204702") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204702"))).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(rs("tb1_J204802") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204802"))).ToString("000000000000")
                    JISYFDW(49, OUTCNT) = If(LenB(rs("tb1_J200103")) < 10, rs("tb1_J200103") & New String(" ", 10 - LenB(rs("tb1_J200103"))), rs("tb1_J200103"))
                    JISYFDW(97, OUTCNT) = If(rs("tb1_J204103") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204103"))).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(rs("tb1_J204203") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204203"))).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(100, OUTCNT) = If(rs("tb1_J204503") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204503"))).ToString("000000000000")
                    JISYFDW(101, OUTCNT) = If(rs("tb1_J204703") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204703"))).ToString("000000000000")
                    JISYFDW(102, OUTCNT) = If(rs("tb1_J204803") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204803"))).ToString("000000000000")
                    JISYFDW(50, OUTCNT) = If(LenB(rs("tb1_J200104")) < 10, rs("tb1_J200104") & New String(" ", 10 - LenB(rs("tb1_J200104"))), rs("tb1_J200104"))
                    JISYFDW(103, OUTCNT) = If(rs("tb1_J204104") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204104"))).ToString("000000000000")
                    JISYFDW(104, OUTCNT) = If(rs("tb1_J204204") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204204"))).ToString("000000000000")
                    JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(rs("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(106, OUTCNT) = If(rs("tb1_J204504") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204504"))).ToString("000000000000")
                    JISYFDW(107, OUTCNT) = If(rs("tb1_J204704") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204704"))).ToString("000000000000")
                    JISYFDW(108, OUTCNT) = If(rs("tb1_J204804") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J204804"))).ToString("000000000000")

                End While
            End If
        Catch ex As Exception
            ' Rethrows with the method name in front of the message and keeps the original
            ' exception as the inner one.
            Throw New Exception("DJOY060321 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader is disposed even when formatting
            ' a row throws part way through the loop.
            If Not rs Is Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Reached only when the query and every row succeeded, including the zero-row case.
        ' Callers therefore check OUTCNT, not this value, to know whether anything was found.
        DJOY060321 = True
    End Function
End Class
