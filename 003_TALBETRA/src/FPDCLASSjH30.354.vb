' Turns rows of JISY07012 into fixed-width text fields stored in the shared two-dimensional array
' JISYFDW, with OUTCNT counting the entries filled so far. The method builds one SQL query for a
' year range, a prefecture code and, optionally, one insurer code, runs it through
' dbj.ExecuteSql2, and appends one entry per returned row. It never resets OUTCNT or JISYFDW, so
' each call adds after whatever entries are already there. Each entry holds header slots (year,
' codes, a fixed "04", today's date, the insurer category), labels padded to width 10, and amounts
' written as a sign character plus twelve digits.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True once every matching row has been appended, including when no row matches. A
    ''' failure comes back as an exception, not as a False result. gDIV is matched against tb1.DIV.
    ''' </summary>
    Public Function DJOY06011104(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, gDIV As Integer) As Boolean
        Dim odrj As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Each column is aliased with a tb1_ prefix, and the reads below use only these aliases,
        ' so a renamed column needs its reader renamed too.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J4021 As tb1_J4021"
        strSQL = strSQL & ", tb1.J4031 As tb1_J4031"
        strSQL = strSQL & ", tb1.J400101 As tb1_J400101"
        strSQL = strSQL & ", tb1.J404101 As tb1_J404101"
        strSQL = strSQL & ", tb1.J404401 As tb1_J404401"
        strSQL = strSQL & ", tb1.J404501 As tb1_J404501"
        strSQL = strSQL & ", tb1.J400102 As tb1_J400102"
        strSQL = strSQL & ", tb1.J404102 As tb1_J404102"
        strSQL = strSQL & ", tb1.J404402 As tb1_J404402"
        strSQL = strSQL & ", tb1.J404502 As tb1_J404502"
        strSQL = strSQL & ", tb1.J400103 As tb1_J400103"
        strSQL = strSQL & ", tb1.J404103 As tb1_J404103"
        strSQL = strSQL & ", tb1.J404403 As tb1_J404403"
        strSQL = strSQL & ", tb1.J404503 As tb1_J404503"
        strSQL = strSQL & ", tb1.J400104 As tb1_J400104"
        strSQL = strSQL & ", tb1.J404104 As tb1_J404104"
        strSQL = strSQL & ", tb1.J404404 As tb1_J404404"
        strSQL = strSQL & ", tb1.J404504 As tb1_J404504"
        strSQL = strSQL & ", tb1.J400105 As tb1_J400105"
        strSQL = strSQL & ", tb1.J404105 As tb1_J404105"
        strSQL = strSQL & ", tb1.J404405 As tb1_J404405"
        strSQL = strSQL & ", tb1.J404505 As tb1_J404505"
        strSQL = strSQL & ", tb1.J400106 As tb1_J400106"
        strSQL = strSQL & ", tb1.J404106 As tb1_J404106"
        strSQL = strSQL & ", tb1.J404406 As tb1_J404406"
        strSQL = strSQL & ", tb1.J404506 As tb1_J404506"
        strSQL = strSQL & ", tb1.J400107 As tb1_J400107"
        strSQL = strSQL & ", tb1.J404107 As tb1_J404107"
        strSQL = strSQL & ", tb1.J404407 As tb1_J404407"
        strSQL = strSQL & ", tb1.J404507 As tb1_J404507"
        strSQL = strSQL & ", tb1.J4191 As tb1_J4191"
        strSQL = strSQL & ", tb1.J4201 As tb1_J4201"
        strSQL = strSQL & ", tb1.J4205 As tb1_J4205"
        strSQL = strSQL & ", tb1.J4211 As tb1_J4211"
        strSQL = strSQL & ", tb1.J4215 As tb1_J4215"
        strSQL = strSQL & ", tb1.J5191 As tb1_J5191"
        strSQL = strSQL & ", tb1.J5211 As tb1_J5211"
        strSQL = strSQL & ", tb1.J5215 As tb1_J5215"
        strSQL = strSQL & " from JISY07012 As tb1 "

        ' With no insurer number, all insurers of the prefecture are taken. Otherwise the query is
        ' narrowed to that one HCD, and every other filter is the same in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted, with single quotes doubled. The prefecture code goes through
            ' Val, so "13" becomes 13 and text that is not numeric becomes 0. A row is kept only
            ' if its insurer exists in the insurer master, its report master row has J_FPD = 1 (no
            ' report row gives NULL and drops it), its HCD is not 901 to 914, and DIV equals gDIV.
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and   tb1.DIV=" & gDIV
        Else
            ' The insurer code also goes through Val and is compared unquoted, so "012" appears as
            ' 12 in the SQL.
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and   tb1.DIV=" & gDIV
        End If
        ' The result stays False unless the code reaches the end; an exception skips the final
        ' assignment.
        DJOY06011104 = False
        Try
            odrj = dbj.ExecuteSql2(strSQL)
            ' With no rows, nothing is appended and OUTCNT keeps its value.
            If odrj.HasRows Then
                Do Until Not (odrj.Read)
                    Dim DtpNENDO As Date = CDate(odrj("tb1_NENDO"))

                    ' OUTCNT is raised before it is used, so each row lands one past the last
                    ' entry; with OUTCNT at 0 on entry, the first row goes to index 1.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can resize only the last dimension, so the slot range stays 0 to
                    ' 200 and only the entry count grows, with the array copied on every row.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and only the last two digits of its year are kept.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(odrj("tb1_NENDO")).ToString("yy")
                    ' Val with a fixed format pads the codes: TCD 5 becomes "05" and HCD 12
                    ' becomes "012".
                    JISYFDW(1, OUTCNT) = Val(odrj("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(odrj("tb1_HCD")).ToString("000")
                    ' Every entry written here carries this fixed value, followed by the run date
                    ' in yyMMdd form.
                    JISYFDW(3, OUTCNT) = "04"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The category comes from the insurer master, looked up by HCD and TCD, and is
                    ' written as one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odrj("tb1_HCD") & " and TCD=" & odrj("tb1_TCD"))).ToString("0")
                    ' A filler of exactly 84 blanks.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Signed amounts take 13 characters: "0" for zero or positive or "-" for
                    ' negative, then the absolute value in 12 digits. For example, 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". A value with more than 12
                    ' integer digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(odrj("tb1_J4021") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J4021"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J4021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(odrj("tb1_J4031") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J4031"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J4031"))).ToString("000000000000"))

                    ' Labels are padded on the right with spaces to a width of 10 as measured by
                    ' LenB, so a label measuring 6 gets 4 spaces. A label measuring 10 or more is
                    ' kept unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(odrj("tb1_J400101")) < 10, odrj("tb1_J400101") & New String(" "c, 10 - LenB(odrj("tb1_J400101"))), odrj("tb1_J400101"))
                    JISYFDW(79, OUTCNT) = If(odrj("tb1_J404101") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404101"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404101"))).ToString("000000000000"))
                    ' This value is scaled by 100000 and always written with a leading "0", so a
                    ' negative value loses its sign. For example, 0.12345 becomes "0000000012345".
                    ' Any fraction left after scaling is rounded by the digit-only format.
                    JISYFDW(80, OUTCNT) = "0" + Math.Abs(Decimal.Parse(CStr((odrj("tb1_J404401") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(odrj("tb1_J404501") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404501"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404501"))).ToString("000000000000"))


                    ' The same four fields repeat for items 02 to 07. Labels go to slots 48 to 53,
                    ' and their three numbers go to consecutive triples from 82 up to 99.
                    JISYFDW(48, OUTCNT) = If(LenB(odrj("tb1_J400102")) < 10, odrj("tb1_J400102") & New String(" "c, 10 - LenB(odrj("tb1_J400102"))), odrj("tb1_J400102"))
                    JISYFDW(82, OUTCNT) = If(odrj("tb1_J404102") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404102"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" + Math.Abs(Decimal.Parse(CStr((odrj("tb1_J404402") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(odrj("tb1_J404502") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404502"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404502"))).ToString("000000000000"))


                    JISYFDW(49, OUTCNT) = If(LenB(odrj("tb1_J400103")) < 10, odrj("tb1_J400103") & New String(" "c, 10 - LenB(odrj("tb1_J400103"))), odrj("tb1_J400103"))
                    JISYFDW(85, OUTCNT) = If(odrj("tb1_J404103") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404103"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" + Math.Abs(Decimal.Parse(CStr((odrj("tb1_J404403") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(odrj("tb1_J404503") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404503"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404503"))).ToString("000000000000"))

                    JISYFDW(50, OUTCNT) = If(LenB(odrj("tb1_J400104")) < 10, odrj("tb1_J400104") & New String(" "c, 10 - LenB(odrj("tb1_J400104"))), odrj("tb1_J400104"))
                    JISYFDW(88, OUTCNT) = If(odrj("tb1_J404104") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404104"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" + Math.Abs(Decimal.Parse(CStr((odrj("tb1_J404404") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(odrj("tb1_J404504") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404504"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404504"))).ToString("000000000000"))

                    JISYFDW(51, OUTCNT) = If(LenB(odrj("tb1_J400105")) < 10, odrj("tb1_J400105") & New String(" "c, 10 - LenB(odrj("tb1_J400105"))), odrj("tb1_J400105"))
                    JISYFDW(91, OUTCNT) = If(odrj("tb1_J404105") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404105"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" + Math.Abs(Decimal.Parse(CStr((odrj("tb1_J404405") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(odrj("tb1_J404505") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404505"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404505"))).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(LenB(odrj("tb1_J400106")) < 10, odrj("tb1_J400106") & New String(" "c, 10 - LenB(odrj("tb1_J400106"))), odrj("tb1_J400106"))
                    JISYFDW(94, OUTCNT) = If(odrj("tb1_J404106") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404106"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" + Math.Abs(Decimal.Parse(CStr((odrj("tb1_J404406") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(odrj("tb1_J404506") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404506"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404506"))).ToString("000000000000"))

                    JISYFDW(53, OUTCNT) = If(LenB(odrj("tb1_J400107")) < 10, odrj("tb1_J400107") & New String(" "c, 10 - LenB(odrj("tb1_J400107"))), odrj("tb1_J400107"))
                    JISYFDW(97, OUTCNT) = If(odrj("tb1_J404107") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404107"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" + Math.Abs(Decimal.Parse(CStr((odrj("tb1_J404407") * 100000)))).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(odrj("tb1_J404507") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J404507"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J404507"))).ToString("000000000000"))

                    ' The closing amounts fill slots 100 to 107 with the same signed 13-character
                    ' layout.
                    JISYFDW(100, OUTCNT) = If(odrj("tb1_J4191") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J4191"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J4191"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(odrj("tb1_J4201") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J4201"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J4201"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(odrj("tb1_J4205") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J4205"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J4205"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(odrj("tb1_J4211") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J4211"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J4211"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(odrj("tb1_J4215") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J4215"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J4215"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(odrj("tb1_J5191") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J5191"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J5191"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(odrj("tb1_J5211") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J5211"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J5211"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(odrj("tb1_J5215") >= 0, "0" + Math.Abs(Decimal.Parse(odrj("tb1_J5215"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(odrj("tb1_J5215"))).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner one, so the caller can tell which query step failed.
            Throw New Exception("DJOY06011104 " & ex.Message, ex)
        Finally
            ' The reader is released on both success and failure. It is still Nothing if
            ' ExecuteSql2 itself threw.
            If Not odrj Is Nothing Then odrj.Dispose()

        End Try

        ' Reached only when no exception escaped the Try block.
        DJOY06011104 = True

    End Function
End Class
