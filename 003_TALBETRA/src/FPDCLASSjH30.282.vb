' Reads rows of JISKT22 for a range of NENDO values and one TCD, and optionally one HCD, then
' turns each row into padded text fields in the shared two-dimensional array JISYFDW. OUTCNT is
' the index of the last filled row. The SQL is built as a string and run through dbj.ExecuteSql2,
' and the reader is consumed forward-only. For each row, a second lookup through Refer2 fetches
' DIV from 保険者マスタ. The array and counter are reset at the start of each call, so results from an
' earlier call are discarded.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO.StringReader

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Fills JISYFDW for the given year range, prefecture number and optional insurer number. It
    ''' either returns True or throws, because every failure inside the Try is rethrown; False is
    ''' never seen by a caller.
    ''' </summary>
    Public Function DJOK2231(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim Accs As OdbcDataReader = Nothing
        Dim WhereStr As String = ""
        Dim KANRI_DATE As Date
        ' Starting at -1 lets the first row's increment land on index 0. After the loop OUTCNT
        ' equals the row count minus one, or -1 when no row matched.
        OUTCNT = -1
        ' Resets the array to 201 by 1 slots. The first dimension must be sized here because ReDim
        ' Preserve below can only grow the last dimension.
        ReDim JISYFDW(200, 0)

        WhereStr = "Select "

        ' Every column gets a tb1_ alias so the reader lookups by name further down match these
        ' aliases exactly.
        WhereStr += " tb1.NENDO As tb1_NENDO"
        WhereStr += ", tb1.TCD As tb1_TCD"
        WhereStr += ", tb1.HCD As tb1_HCD"

        ' These 24 amount columns, J0181 through J0253, map in this order to JISYFDW slots 77
        ' through 100.
        WhereStr += ", tb1.J0181 As tb1_J0181"
        WhereStr += ", tb1.J0182 As tb1_J0182"
        WhereStr += ", tb1.J0183 As tb1_J0183"
        WhereStr += ", tb1.J0191 As tb1_J0191"
        WhereStr += ", tb1.J0192 As tb1_J0192"
        WhereStr += ", tb1.J0193 As tb1_J0193"
        WhereStr += ", tb1.J0201 As tb1_J0201"
        WhereStr += ", tb1.J0202 As tb1_J0202"
        WhereStr += ", tb1.J0203 As tb1_J0203"
        WhereStr += ", tb1.J0211 As tb1_J0211"
        WhereStr += ", tb1.J0212 As tb1_J0212"
        WhereStr += ", tb1.J0213 As tb1_J0213"
        WhereStr += ", tb1.J0221 As tb1_J0221"
        WhereStr += ", tb1.J0222 As tb1_J0222"
        WhereStr += ", tb1.J0223 As tb1_J0223"
        WhereStr += ", tb1.J0231 As tb1_J0231"
        WhereStr += ", tb1.J0232 As tb1_J0232"
        WhereStr += ", tb1.J0233 As tb1_J0233"
        WhereStr += ", tb1.J0241 As tb1_J0241"
        WhereStr += ", tb1.J0242 As tb1_J0242"
        WhereStr += ", tb1.J0243 As tb1_J0243"
        WhereStr += ", tb1.J0251 As tb1_J0251"
        WhereStr += ", tb1.J0252 As tb1_J0252"
        WhereStr += ", tb1.J0253 As tb1_J0253"
        WhereStr += " from JISKT22 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture; otherwise the query
        ' adds an exact HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with single quotes doubled. The prefecture number passes
            ' through Val, so "13" becomes 13 and a non-numeric value becomes 0. EXISTS keeps only
            ' HCD values present in 保険者マスタ, and HCD 901 to 914 are excluded.
            WhereStr += " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString _
                 & " and " _
                 & "  EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
                 & " and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter plus HCD, which is also passed through Val and compared unquoted, so
            ' "0123" becomes 123.
            WhereStr += " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString _
                 & "  and " _
                 & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString).ToString _
                 & " and " _
                 & "  EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " _
                 & " and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        ' Set before the Try, but any exception escapes through the rethrow below, so only the
        ' final assignment to True is returned.
        DJOK2231 = False
        Try
            Accs = dbj.ExecuteSql2(WhereStr)
            If Accs.HasRows Then
                Do While Accs.Read
                    KANRI_DATE = CDate(Accs("tb1_NENDO"))
                    OUTCNT += 1
                    ' Grows only the row dimension by one while keeping earlier rows.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and reduced to a two-digit year, so a value in
                    ' 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(Accs("tb1_NENDO")).ToString("yy")
                    ' Val then zero padding: TCD 1 becomes "01", and on the next line HCD 45
                    ' becomes "045".
                    JISYFDW(1, OUTCNT) = Val(Accs("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(Accs("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    ' Today's date at run time, not a value from the row.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looks up DIV for this HCD and TCD, with both values concatenated unquoted
                    ' into the condition. Val turns an empty or non-numeric result into 0, written
                    ' as one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Accs("tb1_HCD") & " and TCD=" & Accs("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Each amount becomes a sign character plus a 12-digit absolute value: 1234
                    ' gives "0000000001234" and -56 gives "-000000000056". A fractional part is
                    ' rounded away by the integer format, and magnitudes above 12 digits produce a
                    ' longer string.
                    JISYFDW(77, OUTCNT) = If(Accs("tb1_J0181") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0181"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0181"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Accs("tb1_J0182") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0182"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0182"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Accs("tb1_J0183") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0183"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0183"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Accs("tb1_J0191") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0191"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Accs("tb1_J0192") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0192"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0192"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(Accs("tb1_J0193") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0193"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0193"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(Accs("tb1_J0201") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0201"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(Accs("tb1_J0202") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0202"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(Accs("tb1_J0203") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0203"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(Accs("tb1_J0211") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0211"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(Accs("tb1_J0212") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0212"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(Accs("tb1_J0213") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0213"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0213"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(Accs("tb1_J0221") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0221"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(Accs("tb1_J0222") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0222"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0222"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(Accs("tb1_J0223") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0223"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0223"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(Accs("tb1_J0231") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0231"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0231"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(Accs("tb1_J0232") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0232"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0232"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(Accs("tb1_J0233") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0233"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0233"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(Accs("tb1_J0241") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0241"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0241"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(Accs("tb1_J0242") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0242"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0242"))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(Accs("tb1_J0243") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0243"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0243"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(Accs("tb1_J0251") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0251"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0251"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(Accs("tb1_J0252") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0252"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0252"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(Accs("tb1_J0253") >= 0, "0" & Math.Abs(Decimal.Parse(Accs("tb1_J0253"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Accs("tb1_J0253"))).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("DJOK2231 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released either way.
            If Accs IsNot Nothing Then Accs.Dispose()
        End Try

        ' Reached after the loop, including when no row matched.
        DJOK2231 = True

    End Function

End Class
