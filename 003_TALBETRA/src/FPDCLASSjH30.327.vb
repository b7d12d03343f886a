' Fills rows of the shared two-dimensional array JISYFDW from the JISY07001 table for a range of
' fiscal years in one prefecture code, either for every qualifying insurer or for a single one.
' DJOY060022 builds a SQL string, runs it through dbj.ExecuteSql2 and turns each returned row into
' fixed-width text fields. Rows are appended after whatever OUTCNT already holds, so the caller
' owns the starting count and the array across calls. Field positions follow a fixed layout, and
' slots this method does not write are left as they were.
Partial Public Class FPDCLASSjH30

    Public Function DJOY060022(g開始年度 As String, g終了年度 As String,
                               gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

' The select list aliases every column with a tb1_ prefix, and the reader loop below reads fields
' only by those aliases, so a renamed alias must be changed in both places.
strSQL = "Select "
            strSQL += " tb1.NENDO As tb1_NENDO"
            strSQL += ", tb1.TCD As tb1_TCD"
            strSQL += ", tb1.HCD As tb1_HCD"
            strSQL += ", tb1.J2021 As tb1_J2021"
            strSQL += ", tb1.J2031 As tb1_J2031"
            strSQL += ", tb1.J200101 As tb1_J200101"
            strSQL += ", tb1.J204101 As tb1_J204101"
            strSQL += ", tb1.J204201 As tb1_J204201"
            strSQL += ", tb1.J204401 As tb1_J204401"
            strSQL += ", tb1.J204501 As tb1_J204501"
            strSQL += ", tb1.J204701 As tb1_J204701"
            strSQL += ", tb1.J204801 As tb1_J204801"
            strSQL += ", tb1.J200102 As tb1_J200102"
            strSQL += ", tb1.J204102 As tb1_J204102"
            strSQL += ", tb1.J204202 As tb1_J204202"
            strSQL += ", tb1.J204402 As tb1_J204402"
            strSQL += ", tb1.J204502 As tb1_J204502"
            strSQL += ", tb1.J204702 As tb1_J204702"
            strSQL += ", tb1.J204802 As tb1_J204802"
            strSQL += ", tb1.J200103 As tb1_J200103"
            strSQL += ", tb1.J204103 As tb1_J204103"
            strSQL += ", tb1.J204203 As tb1_J204203"
            strSQL += ", tb1.J204403 As tb1_J204403"
            strSQL += ", tb1.J204503 As tb1_J204503"
            strSQL += ", tb1.J204703 As tb1_J204703"
            strSQL += ", tb1.J204803 As tb1_J204803"
            strSQL += ", tb1.J200104 As tb1_J200104"
            strSQL += ", tb1.J204104 As tb1_J204104"
            strSQL += ", tb1.J204204 As tb1_J204204"
            strSQL += ", tb1.J204404 As tb1_J204404"
            strSQL += ", tb1.J204504 As tb1_J204504"
            strSQL += ", tb1.J204704 As tb1_J204704"
            strSQL += ", tb1.J204804 As tb1_J204804"
            strSQL += ", tb1.J200105 As tb1_J200105"
            strSQL += " from JISY07001 As tb1 "
            ' An empty insurer number selects every insurer in the prefecture that passes the
            ' filters; any other value adds an equality test on HCD.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
                ' The year bounds are quoted strings with single quotes doubled, while the
                ' prefecture code goes through Val, so "07" becomes 7 and non-numeric text becomes
                ' 0. A row must have a matching insurer master entry, a report master J_FPD of 1,
                ' an HCD outside the listed codes and DIV 01.
                strSQL += " where" &
                " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and  " & _
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and   HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                "  and  " & " tb1.DIV=01"
            Else
                ' This is the same filter as the branch above plus tb1.HCD equal to Val of the
                ' insurer number, so "012" matches HCD 12.
                strSQL += " where" &
               " " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
               "   and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
               "   and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and  " & _
               " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
               " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
               " and   HCD=tb1.HCD)=1 and " & _
               " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
               "  and  " & " tb1.DIV=01 "
            End If

        ' The result starts as False, but control reaches the Return True at the end whenever no
        ' exception escapes, including when no rows match.
        DJOY060022 = False
        Try
            dr = dbj.ExecuteSql2(strSQL)

            '*** データセット
            If dr.HasRows Then
                ' Read advances one row at a time and returns False after the last row, which ends
                ' the loop.
                Do Until dr.Read = False
                    ' If NENDO cannot be converted to a date, CDate throws here, before OUTCNT is
                    ' raised, so no partial row slot is added.
                    Dim WorkDate As Date = CDate(dr("tb1_NENDO")) '年度

                    ' OUTCNT is raised before it is used, so data rows start at column 1 after an
                    ' empty start. Column 0 of the second dimension is never written by this
                    ' method.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the first bound must
                    ' stay at 200 to match the existing array. Earlier rows keep their values.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the last two digits of the parsed NENDO year are kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded to a fixed width, so TCD 7 becomes "07" and HCD 12
                    ' becomes "012".
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' The creation date comes from the machine clock at run time, not from the
                    ' data, so it is six digits in yyMMdd order.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up once per row by HCD and TCD and written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Signed amounts become one sign character plus 12 digits, 13 characters in
                    ' all. For example, 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". A value longer than 12 digits widens the field.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2031"))).ToString("000000000000"))
                    ' Text fields are right-padded with spaces up to 10 as measured by LenB; "ABC"
                    ' gets 7 spaces. Values already 10 or longer are stored unchanged, not
                    ' truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J200101")) < 10, dr("tb1_J200101") & New String(" ", 10 - LenB(dr("tb1_J200101"))), dr("tb1_J200101"))
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204101"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J204201") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204201"))).ToString("000000000000"))
                    ' The field value is scaled by 100000 before parsing and the sign is dropped
                    ' by Math.Abs, so the leading character is always "0". For example, 0.12345
                    ' gives 12345 and then "0000000012345".
                    JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204401") * 100000)).ToString("000000000000").ToString                  '*** +(0~ <)
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204501"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J204701") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204701"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204701"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J204801") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204801"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204801"))).ToString("000000000000"))
                    ' The four repeated groups each fill a text slot (48 to 51) and six numeric
                    ' slots, with numeric slots advancing by 6 per group: 79-84, 85-90, 91-96,
                    ' 97-102.
                    JISYFDW(48, OUTCNT) = If(LenB(dr("tb1_J200102")) < 10, dr("tb1_J200102") & New String(" ", 10 - LenB(dr("tb1_J200102"))), dr("tb1_J200102"))
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204102"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(dr("tb1_J204202") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204202"))).ToString("000000000000"))
                    ' This has the same scaling as slot 81, applied to the second group's J204402
                    ' value.
                    JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204402") * 100000)).ToString("000000000000").ToString                  '*** +(0~ <)
                    JISYFDW(88, OUTCNT) = If(dr("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204502"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dr("tb1_J204702") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204702"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204702"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dr("tb1_J204802") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204802"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204802"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(dr("tb1_J200103")) < 10, dr("tb1_J200103") & New String(" ", 10 - LenB(dr("tb1_J200103"))), dr("tb1_J200103"))
                    JISYFDW(91, OUTCNT) = If(dr("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204103"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(dr("tb1_J204203") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204203"))).ToString("000000000000"))
                    ' This has the same scaling as slot 81, applied to the third group's J204403
                    ' value.
                    JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204403") * 100000)).ToString("000000000000").ToString                  '*** +(0~ <)
                    JISYFDW(94, OUTCNT) = If(dr("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204503"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(dr("tb1_J204703") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204703"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204703"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dr("tb1_J204803") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204803"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204803"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(dr("tb1_J200104")) < 10, dr("tb1_J200104") & New String(" ", 10 - LenB(dr("tb1_J200104"))), dr("tb1_J200104"))
                    JISYFDW(97, OUTCNT) = If(dr("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204104"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(dr("tb1_J204204") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204204"))).ToString("000000000000"))
                    ' This has the same scaling as slot 81, applied to the fourth group's J204404
                    ' value.
                    JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204404") * 100000)).ToString("000000000000").ToString                  '*** +(0~ <)
                    JISYFDW(100, OUTCNT) = If(dr("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204504"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(dr("tb1_J204704") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204704"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204704"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(dr("tb1_J204804") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J204804"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J204804"))).ToString("000000000000"))
                    ' J200105 has only a text slot (51) and no numeric fields in this layout.
                    JISYFDW(51, OUTCNT) = If(LenB(dr("tb1_J200105")) < 10, dr("tb1_J200105") & New String(" ", 10 - LenB(dr("tb1_J200105"))), dr("tb1_J200105"))

                Loop
            End If

        Catch ex As Exception
            ' Any failure, whether in the query, a parse or the Refer2 lookup, is rethrown with
            ' the method name prefixed and the original exception kept as the inner exception.
            ' Rows already appended before the failure stay in JISYFDW, and OUTCNT keeps its
            ' raised value.
            Throw New Exception("DJOY060022 " & ex.Message, ex)

        Finally
            ' The reader is disposed on both the success and the failure path. The Nothing check
            ' covers a failure inside ExecuteSql2 before dr was assigned.
            If dr IsNot Nothing Then dr.Dispose()

        End Try
        ' Callers learn of failure only through the thrown exception. A normal return is always
        ' True, whatever the number of rows added.
        Return True
    End Function


End Class
