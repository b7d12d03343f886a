' Reads yearly 06-series figures from JISNC13 for one prefecture code, and optionally for one
' insurer code. It appends each row as a fixed-layout record to the shared JISYFDW array and
' counts records in the shared OUTCNT. DJON0C036 builds the filtered query and runs it through
' dbj.ExecuteSql2. It then fills header slots 0 to 6 and amount slots 77 to 100 of each new
' record. Because OUTCNT and JISYFDW persist across calls, repeated calls add records after those
' already stored.
Partial Public Class FPDCLASSjH30
    '---------------------------------------------------------------------------------
    Function DJON0C036(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J6011 As tb1_J6011"
        strSQL = strSQL & ", tb1.J6012 As tb1_J6012"
        strSQL = strSQL & ", tb1.J6013 As tb1_J6013"
        strSQL = strSQL & ", tb1.J6021 As tb1_J6021"
        strSQL = strSQL & ", tb1.J6022 As tb1_J6022"
        strSQL = strSQL & ", tb1.J6023 As tb1_J6023"
        strSQL = strSQL & ", tb1.J6031 As tb1_J6031"
        strSQL = strSQL & ", tb1.J6032 As tb1_J6032"
        strSQL = strSQL & ", tb1.J6033 As tb1_J6033"
        strSQL = strSQL & ", tb1.J6041 As tb1_J6041"
        strSQL = strSQL & ", tb1.J6042 As tb1_J6042"
        strSQL = strSQL & ", tb1.J6043 As tb1_J6043"
        strSQL = strSQL & ", tb1.J6051 As tb1_J6051"
        strSQL = strSQL & ", tb1.J6052 As tb1_J6052"
        strSQL = strSQL & ", tb1.J6053 As tb1_J6053"
        strSQL = strSQL & ", tb1.J6061 As tb1_J6061"
        strSQL = strSQL & ", tb1.J6062 As tb1_J6062"
        strSQL = strSQL & ", tb1.J6063 As tb1_J6063"
        strSQL = strSQL & ", tb1.J6071 As tb1_J6071"
        strSQL = strSQL & ", tb1.J6072 As tb1_J6072"
        strSQL = strSQL & ", tb1.J6073 As tb1_J6073"
        strSQL = strSQL & ", tb1.J6081 As tb1_J6081"
        strSQL = strSQL & ", tb1.J6082 As tb1_J6082"
        strSQL = strSQL & ", tb1.J6083 As tb1_J6083"
        strSQL = strSQL & " from JISNC13 As tb1 "

        ' An empty insurer code covers every insurer under the prefecture, and any other value
        ' narrows the query to that one insurer. Both branches require the insurer to exist in
        ' 保険者マスタ and its 報告マスタ J_FPD flag to equal 1, and both exclude codes 0, 888 and 999.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year strings are doubled so they stay inside the SQL literals.
            ' The prefecture code goes through Val, so "13" becomes 13 and non-numeric text
            ' becomes 0.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                             "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                             " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & _
                             " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                             "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                             "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                             " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & _
                             " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "

        End If

        DJON0C036 = False
        Try
            dr = dbj.ExecuteSql2(strSQL)
            If dr.HasRows Then
                While dr.Read
                    Dim WRK_DATE As Date
                    WRK_DATE = dr("tb1_NENDO")
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. Records are therefore
                    ' indexed by the second subscript and field slots 0 to 200 by the first, and
                    ' each row copies the whole array once.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of NENDO parsed as a date, so a date in 2019
                    ' gives "19". A NENDO value that Date.Parse rejects makes the whole call
                    ' throw.
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' TCD is padded to two digits and HCD to three, so 5 becomes "05" and "005".
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Field 5 is the insurer's DIV value from 保険者マスタ, looked up for each row by
                    ' its HCD and TCD and formatted without padding, so 2 gives "2". Field 6 is 84
                    ' blanks, and slots 7 to 76 are not set here.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Each amount becomes 13 characters: "0" for zero or positive or "-" for
                    ' negative, then the absolute value padded to 12 digits. For example, -1234
                    ' gives "-000000001234" and 56 gives "0000000000056". J6011 to J6083 fill
                    ' slots 77 to 100 in order.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J6011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6011"))).ToString("000000000000")
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J6012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6012"))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J6013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6013"))).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J6021") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6021"))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J6022") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6022"))).ToString("000000000000")
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J6023") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6023"))).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J6031") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6031"))).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J6032") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6032"))).ToString("000000000000")
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J6033") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6033"))).ToString("000000000000")
                    JISYFDW(86, OUTCNT) = If(dr("tb1_J6041") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6041"))).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(dr("tb1_J6042") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6042"))).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(dr("tb1_J6043") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6043"))).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(dr("tb1_J6051") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6051"))).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(dr("tb1_J6052") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6052"))).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(dr("tb1_J6053") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6053"))).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = If(dr("tb1_J6061") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6061"))).ToString("000000000000")
                    JISYFDW(93, OUTCNT) = If(dr("tb1_J6062") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6062"))).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(dr("tb1_J6063") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6063"))).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = If(dr("tb1_J6071") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6071"))).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(dr("tb1_J6072") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6072"))).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(dr("tb1_J6073") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6073"))).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(dr("tb1_J6081") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6081"))).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(dr("tb1_J6082") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6082"))).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = If(dr("tb1_J6083") >= 0, "0", "-") & Math.Abs(Decimal.Parse(dr("tb1_J6083"))).ToString("000000000000")

                End While
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is prefixed to
            ' the message.
            Throw New Exception("DJON0C036 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when a row fails to
            ' convert.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Reached only when no exception escaped. Records appended before a failure stay in
        ' JISYFDW and are still counted in OUTCNT.
        DJON0C036 = True
    End Function
End Class
