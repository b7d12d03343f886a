' Pulls yearly rows for one prefecture, and optionally one insurer, from JISY07012 and appends
' each one as a fixed-width record to the JISYFDW array, with OUTCNT as the record count.
' DJOY060113 builds the SQL text and runs it through dbj.ExecuteSql2. For each row it fills header
' slots, space-padded text slots and signed, zero-padded numeric slots. ToSqlNumber turns code
' parameters into plain integers before they are spliced into the query text. JISYFDW and OUTCNT
' are extended, never reset, so repeated calls pile up records side by side.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been appended; a failure inside the read loop is
    ''' rethrown, so callers never see False. Slots 47 to 53 are text columns, each padded on the
    ''' right with 10 minus LenB spaces when LenB is under 10; longer values are kept whole.
    ''' </summary>
    Public Function DJOY060113(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rsR As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' *** 変換 *** 
        ' **************         
        strSQL = "Select "
        ' Every column is aliased with a tb1_ prefix, and the reader loop looks values up by those
        ' aliases, so renaming a column here means renaming its lookup below as well.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J3021 As tb1_J3021"
        strSQL = strSQL & ", tb1.J3031 As tb1_J3031"
        ' Columns ending 01 to 07 come in groups of four, and each group fills one text slot and
        ' three numeric slots: group 01 fills 47, 79, 80 and 81, and group 07 fills 53, 97, 98 and
        ' 99.
        strSQL = strSQL & ", tb1.J300101 As tb1_J300101"
        strSQL = strSQL & ", tb1.J304101 As tb1_J304101"
        strSQL = strSQL & ", tb1.J304401 As tb1_J304401"
        strSQL = strSQL & ", tb1.J304501 As tb1_J304501"
        strSQL = strSQL & ", tb1.J300102 As tb1_J300102"
        strSQL = strSQL & ", tb1.J304102 As tb1_J304102"
        strSQL = strSQL & ", tb1.J304402 As tb1_J304402"
        strSQL = strSQL & ", tb1.J304502 As tb1_J304502"
        strSQL = strSQL & ", tb1.J300103 As tb1_J300103"
        strSQL = strSQL & ", tb1.J304103 As tb1_J304103"
        strSQL = strSQL & ", tb1.J304403 As tb1_J304403"
        strSQL = strSQL & ", tb1.J304503 As tb1_J304503"
        strSQL = strSQL & ", tb1.J300104 As tb1_J300104"
        strSQL = strSQL & ", tb1.J304104 As tb1_J304104"
        strSQL = strSQL & ", tb1.J304404 As tb1_J304404"
        strSQL = strSQL & ", tb1.J304504 As tb1_J304504"
        strSQL = strSQL & ", tb1.J300105 As tb1_J300105"
        strSQL = strSQL & ", tb1.J304105 As tb1_J304105"
        strSQL = strSQL & ", tb1.J304405 As tb1_J304405"
        strSQL = strSQL & ", tb1.J304505 As tb1_J304505"
        strSQL = strSQL & ", tb1.J300106 As tb1_J300106"
        strSQL = strSQL & ", tb1.J304106 As tb1_J304106"
        strSQL = strSQL & ", tb1.J304406 As tb1_J304406"
        strSQL = strSQL & ", tb1.J304506 As tb1_J304506"
        strSQL = strSQL & ", tb1.J300107 As tb1_J300107"
        strSQL = strSQL & ", tb1.J304107 As tb1_J304107"
        strSQL = strSQL & ", tb1.J304407 As tb1_J304407"
        strSQL = strSQL & ", tb1.J304507 As tb1_J304507"
        strSQL = strSQL & ", tb1.J3191 As tb1_J3191"
        strSQL = strSQL & ", tb1.J3201 As tb1_J3201"
        strSQL = strSQL & ", tb1.J3205 As tb1_J3205"
        strSQL = strSQL & ", tb1.J3211 As tb1_J3211"
        strSQL = strSQL & ", tb1.J3215 As tb1_J3215"
        strSQL = strSQL & " from JISY07012 As tb1 "

        ' An empty insurer code selects all insurers of the prefecture, and this branch also keeps
        ' ToSqlNumber from receiving the empty string, which Long.Parse rejects with a
        ' FormatException.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where "
            ' Year bounds are quoted text with embedded single quotes doubled, so a'b becomes
            ' a''b; BETWEEN keeps both bounds.
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' The prefecture code goes in unquoted as a normalised integer; a non-numeric value
            ' throws here, before the Try block, so that error is not prefixed with the method
            ' name.
            strSQL = strSQL & "  and  " & " tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' Both branches also keep only rows whose TCD/HCD pair exists in 保険者マスタ, whose 報告マスタ
            ' J_FPD equals 1, whose HCD is not one of 901 to 914, and whose DIV equals 00 as
            ' written unquoted.
            strSQL = strSQL & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " '（H22.01.29）
            '20120407コード追加↓
            strSQL = strSQL & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                   & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                   & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and  " _
                   & " tb1.DIV=" & "00"
        Else
            strSQL = strSQL & " where "
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQL = strSQL & "  and  " & " tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            ' This is the only difference from the other branch: the insurer code narrows the
            ' result to one HCD, normalised like the prefecture code, so '013' becomes 13.
            strSQL = strSQL & "  and  " & " tb1.HCD=" & ToSqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            strSQL = strSQL & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " '（H22.01.29）

            '20120407コード追加↓
            strSQL = strSQL & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                   & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                   & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and  " _
                   & " tb1.DIV=" & "00" & " "
        End If

        DJOY060113 = False
        Try
            ' The reader returned by ExecuteSql2 is read forward once, and the Finally block
            ' disposes it whether or not the loop completes.
            rsR = dbj.ExecuteSql2(strSQL)
            If rsR.HasRows Then
                Do While rsR.Read
                    Dim DN3南 As Date = rsR.Item("tb1_NENDO")

                    '20120304 copy処理をACCESS VBAからVB.NETへ
                    'H9年度以降対応
                    OUTCNT += 1
                    ' ReDim Preserve can change only the last dimension, so records are columns:
                    ' the first dimension holds field slots 0 to 200 and the second holds the
                    ' record number. OUTCNT is incremented first, so each row widens the array by
                    ' one and lands after whatever earlier calls stored.
                    ReDim Preserve JISYFDW(200, OUTCNT)   ' 基準総数分   
                    '西暦を和暦２桁に変換
                    JISYFDW(0, OUTCNT) = Date.Parse(rsR.Item("tb1_NENDO")).ToString("yy")
                    ' Codes pass through Val and are zero-padded, TCD to two digits and HCD to
                    ' three, so 7 becomes '07' and 13 becomes '013'.
                    JISYFDW(1, OUTCNT) = Val(rsR.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rsR.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"                                       'サブレコード区分   83.1.25
                    ' Slot 4 stamps today's date as yyMMdd, so the same data produces different
                    ' records on different days.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    ' Slot 5 is a one-digit DIV that Refer2 looks up in 保険者マスタ for this row's HCD
                    ' and TCD; Val turns a non-numeric result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ToSqlNumber(rsR.Item("tb1_HCD").ToString) & " and TCD=" & ToSqlNumber(rsR.Item("tb1_TCD").ToString))).ToString("0")
                    ' Slot 6 is a blank filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)
                    '-------------------------------------------------------
                    JISYFDW(77, OUTCNT) = If(rsR.Item("tb1_J3021") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3021")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3021")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rsR.Item("tb1_J3031") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3031")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3031")))).ToString("000000000000"))
                    '-------------------------------------------------------　
                    JISYFDW(47, OUTCNT) = If(LenB(rsR.Item("tb1_J300101")) < 10, rsR.Item("tb1_J300101") & Space(10 - LenB(rsR.Item("tb1_J300101"))), rsR.Item("tb1_J300101"))
                    JISYFDW(79, OUTCNT) = If(rsR.Item("tb1_J304101") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304101")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304101")))).ToString("000000000000"))
                    ' The slots 80, 83, 86, 89, 92, 95 and 98 multiply the value by 100000 before
                    ' formatting and take a fixed '0' prefix after Math.Abs, so 0.12345 becomes
                    ' '0000000012345'. The format rounds away any fraction left after scaling.
                    JISYFDW(80, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304401") * 100000))).ToString("000000000000").ToString      'H30.6.1
                    JISYFDW(81, OUTCNT) = If(rsR.Item("tb1_J304501") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304501")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304501")))).ToString("000000000000"))

                    '-------------------------------------------------------
                    JISYFDW(48, OUTCNT) = If(LenB(rsR.Item("tb1_J300102")) < 10, rsR.Item("tb1_J300102") & Space(10 - LenB(rsR.Item("tb1_J300102"))), rsR.Item("tb1_J300102"))
                    JISYFDW(82, OUTCNT) = If(rsR.Item("tb1_J304102") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304102")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304102")))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304402") * 100000))).ToString("000000000000").ToString      'H30.6.1
                    JISYFDW(84, OUTCNT) = If(rsR.Item("tb1_J304502") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304502")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304502")))).ToString("000000000000"))

                    '-------------------------------------------------------
                    JISYFDW(49, OUTCNT) = If(LenB(rsR.Item("tb1_J300103")) < 10, rsR.Item("tb1_J300103") & Space(10 - LenB(rsR.Item("tb1_J300103"))), rsR.Item("tb1_J300103"))
                    JISYFDW(85, OUTCNT) = If(rsR.Item("tb1_J304103") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304103")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304103")))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304403") * 100000))).ToString("000000000000").ToString      'H30.6.1
                    JISYFDW(87, OUTCNT) = If(rsR.Item("tb1_J304503") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304503")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304503")))).ToString("000000000000"))

                    '-------------------------------------------------------
                    JISYFDW(50, OUTCNT) = If(LenB(rsR.Item("tb1_J300104")) < 10, rsR.Item("tb1_J300104") & Space(10 - LenB(rsR.Item("tb1_J300104"))), rsR.Item("tb1_J300104"))
                    JISYFDW(88, OUTCNT) = If(rsR.Item("tb1_J304104") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304104")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304104")))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304404") * 100000))).ToString("000000000000").ToString      'H30.6.1
                    JISYFDW(90, OUTCNT) = If(rsR.Item("tb1_J304504") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304504")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304504")))).ToString("000000000000"))

                    '-------------------------------------------------------
                    JISYFDW(51, OUTCNT) = If(LenB(rsR.Item("tb1_J300105")) < 10, rsR.Item("tb1_J300105") & Space(10 - LenB(rsR.Item("tb1_J300105"))), rsR.Item("tb1_J300105"))
                    JISYFDW(91, OUTCNT) = If(rsR.Item("tb1_J304105") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304105")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304105")))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304405") * 100000))).ToString("000000000000").ToString      'H30.6.1
                    JISYFDW(93, OUTCNT) = If(rsR.Item("tb1_J304505") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304505")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304505")))).ToString("000000000000"))

                    '-------------------------------------------------------
                    JISYFDW(52, OUTCNT) = If(LenB(rsR.Item("tb1_J300106")) < 10, rsR.Item("tb1_J300106") & Space(10 - LenB(rsR.Item("tb1_J300106"))), rsR.Item("tb1_J300106"))
                    JISYFDW(94, OUTCNT) = If(rsR.Item("tb1_J304106") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304106")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304106")))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304406") * 100000))).ToString("000000000000").ToString      'H30.6.1
                    JISYFDW(96, OUTCNT) = If(rsR.Item("tb1_J304506") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304506")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304506")))).ToString("000000000000"))

                    '-------------------------------------------------------
                    JISYFDW(53, OUTCNT) = If(LenB(rsR.Item("tb1_J300107")) < 10, rsR.Item("tb1_J300107") & Space(10 - LenB(rsR.Item("tb1_J300107"))), rsR.Item("tb1_J300107"))
                    JISYFDW(97, OUTCNT) = If(rsR.Item("tb1_J304107") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304107")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304107")))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304407") * 100000))).ToString("000000000000").ToString      'H30.6.1
                    JISYFDW(99, OUTCNT) = If(rsR.Item("tb1_J304507") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304507")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J304507")))).ToString("000000000000"))

                    '-------------------------------------------------------
                    JISYFDW(100, OUTCNT) = If(rsR.Item("tb1_J3191") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3191")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3191")))).ToString("000000000000"))
                    ' Slots 100 to 104 take the five trailing columns in the same
                    ' sign-plus-12-digit layout; slots 7 to 46, 54 to 76 and 105 to 200 are not
                    ' written by this method.
                    JISYFDW(101, OUTCNT) = If(rsR.Item("tb1_J3201") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3201")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3201")))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(rsR.Item("tb1_J3205") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3205")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3205")))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(rsR.Item("tb1_J3211") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3211")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3211")))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(rsR.Item("tb1_J3215") >= 0, "0" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3215")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(rsR.Item("tb1_J3215")))).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' Wraps any read or format error with the method name in front of the message and
            ' keeps the original as InnerException; the record already counted in OUTCNT stays in
            ' the array, partly filled.
            Throw New Exception("DJOY060113 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader is closed even while the wrapped
            ' exception propagates.
            If rsR IsNot Nothing Then rsR.Dispose()
        End Try

        ' Reached only when no exception escaped. This includes the case with no matching rows,
        ' which still returns True and appends nothing.
        DJOY060113 = True
        Exit Function
    End Function

    ''' <summary>
    ''' Turns a code string into canonical integer text for splicing into SQL. Leading and trailing
    ''' whitespace and a leading sign are accepted and leading zeros are dropped, so ' 013 ' yields
    ''' '13'. Empty or non-numeric input throws FormatException, and values outside the Long range
    ''' throw OverflowException.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal value As String) As String
        Return Long.Parse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function


End Class
