' Reads rows of table JISY07012 for a range of NENDO values and one prefecture code, and
' optionally one insurer code, then writes each row as one column of fixed-width text fields into
' the shared two-dimensional array JISYFDW. The SQL is built as a string, run through
' dbj.ExecuteSql2, and read forward with an ODBC data reader that the Finally block disposes. Each
' row read raises the shared counter OUTCNT by one and grows the array, so the row lands in column
' OUTCNT and columns filled by earlier calls stay in place. Signed numeric slots always come out
' 13 characters wide.
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been copied into JISYFDW. Any failure is raised as
    ''' an exception rather than returned.
    ''' </summary>
    Public Function DJOY0601212(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, gDIV As Integer) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQLc1 As String = ""
        'JISY0012.1.2.1.2

        strSQLc1 = "Select "
        ' Each column gets a tb1_ alias, and the read loop fetches values by these aliases, so
        ' renaming a column here means changing its name in the loop as well.
        strSQLc1 &= " tb1.NENDO As tb1_NENDO"
        strSQLc1 &= ", tb1.TCD As tb1_TCD"
        strSQLc1 &= ", tb1.HCD As tb1_HCD"
        strSQLc1 &= ", tb1.J3021 As tb1_J3021"
        strSQLc1 &= ", tb1.J3031 As tb1_J3031"
        ' The J3001nn, J3041nn, J3044nn and J3045nn columns repeat for nn from 01 to 07. Each
        ' group of four fills one text slot and three numeric slots in the loop below.
        strSQLc1 &= ", tb1.J300101 As tb1_J300101"
        strSQLc1 &= ", tb1.J304101 As tb1_J304101"
        strSQLc1 &= ", tb1.J304401 As tb1_J304401"
        strSQLc1 &= ", tb1.J304501 As tb1_J304501"
        strSQLc1 &= ", tb1.J300102 As tb1_J300102"
        strSQLc1 &= ", tb1.J304102 As tb1_J304102"
        strSQLc1 &= ", tb1.J304402 As tb1_J304402"
        strSQLc1 &= ", tb1.J304502 As tb1_J304502"
        strSQLc1 &= ", tb1.J300103 As tb1_J300103"
        strSQLc1 &= ", tb1.J304103 As tb1_J304103"
        strSQLc1 &= ", tb1.J304403 As tb1_J304403"
        strSQLc1 &= ", tb1.J304503 As tb1_J304503"
        strSQLc1 &= ", tb1.J300104 As tb1_J300104"
        strSQLc1 &= ", tb1.J304104 As tb1_J304104"
        strSQLc1 &= ", tb1.J304404 As tb1_J304404"
        strSQLc1 &= ", tb1.J304504 As tb1_J304504"
        strSQLc1 &= ", tb1.J300105 As tb1_J300105"
        strSQLc1 &= ", tb1.J304105 As tb1_J304105"
        strSQLc1 &= ", tb1.J304405 As tb1_J304405"
        strSQLc1 &= ", tb1.J304505 As tb1_J304505"
        strSQLc1 &= ", tb1.J300106 As tb1_J300106"
        strSQLc1 &= ", tb1.J304106 As tb1_J304106"
        strSQLc1 &= ", tb1.J304406 As tb1_J304406"
        strSQLc1 &= ", tb1.J304506 As tb1_J304506"
        strSQLc1 &= ", tb1.J300107 As tb1_J300107"
        strSQLc1 &= ", tb1.J304107 As tb1_J304107"
        strSQLc1 &= ", tb1.J304407 As tb1_J304407"
        strSQLc1 &= ", tb1.J304507 As tb1_J304507"
        strSQLc1 &= ", tb1.J3191 As tb1_J3191"
        strSQLc1 &= ", tb1.J3201 As tb1_J3201"
        strSQLc1 &= ", tb1.J3205 As tb1_J3205"
        strSQLc1 &= ", tb1.J3211 As tb1_J3211"
        strSQLc1 &= ", tb1.J3215 As tb1_J3215"
        strSQLc1 &= ", tb1.J5191 As tb1_J5191"
        strSQLc1 &= ", tb1.J5211 As tb1_J5211"
        strSQLc1 &= ", tb1.J5215 As tb1_J5215"
        ' Rows must also exist in 保険者マスタ for the same HCD and TCD, have J_FPD = 1 in 報告マスタ, have
        ' an HCD outside 901 to 914, and match the requested DIV.
        strSQLc1 &= " from JISY07012 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture. Otherwise only the one
        ' HCD given is read.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year strings are doubled before they are embedded. The prefecture
            ' number passes through Val, so "013" becomes 13 and text with no leading digits
            ' becomes 0.
            strSQLc1 &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and " & " tb1.DIV=" & gDIV
        Else
            ' Same filter as the branch above, plus tb1.HCD equal to the Val of the insurer
            ' number.
            strSQLc1 &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and " & " tb1.DIV=" & gDIV
        End If

        ' The return value stays False until the Try block completes without an exception.
        DJOY0601212 = False
        Try
            dbReader = dbj.ExecuteSql2(strSQLc1)

            ' An empty result leaves OUTCNT and JISYFDW untouched, and the method still returns
            ' True.
            If dbReader.HasRows = True Then
                Do While dbReader.Read
                    ' Reading NENDO as a Date here makes a value that cannot be converted to a
                    ' date fail before the counter is raised.
                    Dim tb1_NENDO As Date = dbReader("tb1_NENDO")
                    ' OUTCNT is not reset here, so the first row goes to column OUTCNT + 1 and
                    ' further calls keep appending.
                    OUTCNT = OUTCNT + 1
                    ' With Preserve, only the last dimension may change size. The first dimension
                    ' stays fixed at indexes 0 to 200, and existing columns keep their values.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO. For example, 2021-04-01 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    ' TCD 1 becomes "01", and HCD 7 on the next line becomes "007".
                    JISYFDW(1, OUTCNT) = (Val(dbReader("tb1_TCD"))).ToString("00")
                    JISYFDW(2, OUTCNT) = (Val(dbReader("tb1_HCD"))).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Slot 4 holds today's date at run time, not a date taken from the row. For
                    ' example, 5 March 2024 gives "240305".
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    ' Slot 5 is filled from the value Refer2 returns for the DIV column of 保険者マスタ,
                    ' using a condition built from this row's HCD and TCD, and is formatted as a
                    ' single digit.
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0"))
                    ' Slot 6 is a blank filler of 84 spaces. Slots 7 to 46, 54 to 76 and 108 to
                    ' 200 are not written by this method.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Signed numeric format: "0" or "-" followed by the absolute value in 12
                    ' digits. For example, 56 gives "0000000000056" and -1234 gives
                    ' "-000000001234".
                    JISYFDW(77, OUTCNT) = If((dbReader("tb1_J3021") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3021"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3021"))).ToString("000000000000")))
                    JISYFDW(78, OUTCNT) = If((dbReader("tb1_J3031") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3031"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3031"))).ToString("000000000000")))
                    ' Text slot: a value shorter than 10 by LenB's count is padded with trailing
                    ' spaces up to 10. Values of 10 or more are kept unchanged.
                    JISYFDW(47, OUTCNT) = If((LenB(dbReader("tb1_J300101")) < 10), (dbReader("tb1_J300101") & Space(10 - LenB(dbReader("tb1_J300101")))), dbReader("tb1_J300101"))
                    ' The J3044nn value is multiplied by 100000 and always prefixed with "0",
                    ' because the absolute value is taken. For example, 0.12345 becomes 12345 and
                    ' is written "0000000012345", and -0.5 is written "0000000050000".
                    JISYFDW(79, OUTCNT) = If((dbReader("tb1_J304101") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304101"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304101"))).ToString("000000000000")))
                    JISYFDW(80, OUTCNT) = ("0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304401") * 100000)).ToString("000000000000"))).ToString()
                    JISYFDW(81, OUTCNT) = If((dbReader("tb1_J304501") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304501"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304501"))).ToString("000000000000")))
                    ' The same three-slot pattern repeats for each suffix nn. The text goes to
                    ' slot 46 + nn, and the numbers go to the three slots starting at 79 + 3 × (nn
                    ' − 1), so suffix 07 fills 53, 97, 98 and 99.
                    JISYFDW(48, OUTCNT) = If((LenB(dbReader("tb1_J300102")) < 10), (dbReader("tb1_J300102") & Space(10 - LenB(dbReader("tb1_J300102")))), dbReader("tb1_J300102"))
                    JISYFDW(82, OUTCNT) = If((dbReader("tb1_J304102") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304102"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304102"))).ToString("000000000000")))
                    JISYFDW(83, OUTCNT) = ("0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304402") * 100000)).ToString("000000000000"))).ToString()
                    JISYFDW(84, OUTCNT) = If((dbReader("tb1_J304502") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304502"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304502"))).ToString("000000000000")))
                    JISYFDW(49, OUTCNT) = If((LenB(dbReader("tb1_J300103")) < 10), (dbReader("tb1_J300103") & Space(10 - LenB(dbReader("tb1_J300103")))), dbReader("tb1_J300103"))
                    JISYFDW(85, OUTCNT) = If((dbReader("tb1_J304103") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304103"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304103"))).ToString("000000000000")))
                    JISYFDW(86, OUTCNT) = ("0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304403") * 100000)).ToString("000000000000"))).ToString()
                    JISYFDW(87, OUTCNT) = If((dbReader("tb1_J304503") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304503"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304503"))).ToString("000000000000")))
                    JISYFDW(50, OUTCNT) = If((LenB(dbReader("tb1_J300104")) < 10), (dbReader("tb1_J300104") & Space(10 - LenB(dbReader("tb1_J300104")))), dbReader("tb1_J300104"))
                    JISYFDW(88, OUTCNT) = If((dbReader("tb1_J304104") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304104"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304104"))).ToString("000000000000")))
                    JISYFDW(89, OUTCNT) = ("0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304404") * 100000)).ToString("000000000000"))).ToString()
                    JISYFDW(90, OUTCNT) = If((dbReader("tb1_J304504") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304504"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304504"))).ToString("000000000000")))
                    JISYFDW(51, OUTCNT) = If((LenB(dbReader("tb1_J300105")) < 10), (dbReader("tb1_J300105") & Space(10 - LenB(dbReader("tb1_J300105")))), dbReader("tb1_J300105"))
                    JISYFDW(91, OUTCNT) = If((dbReader("tb1_J304105") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304105"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304105"))).ToString("000000000000")))
                    JISYFDW(92, OUTCNT) = ("0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304405") * 100000)).ToString("000000000000"))).ToString()
                    JISYFDW(93, OUTCNT) = If((dbReader("tb1_J304505") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304505"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304505"))).ToString("000000000000")))
                    JISYFDW(52, OUTCNT) = If((LenB(dbReader("tb1_J300106")) < 10), (dbReader("tb1_J300106") & Space(10 - LenB(dbReader("tb1_J300106")))), dbReader("tb1_J300106"))
                    JISYFDW(94, OUTCNT) = If((dbReader("tb1_J304106") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304106"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304106"))).ToString("000000000000")))
                    JISYFDW(95, OUTCNT) = ("0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304406") * 100000)).ToString("000000000000"))).ToString()
                    JISYFDW(96, OUTCNT) = If((dbReader("tb1_J304506") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304506"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304506"))).ToString("000000000000")))
                    JISYFDW(53, OUTCNT) = If((LenB(dbReader("tb1_J300107")) < 10), (dbReader("tb1_J300107") & Space(10 - LenB(dbReader("tb1_J300107")))), dbReader("tb1_J300107"))
                    JISYFDW(97, OUTCNT) = If((dbReader("tb1_J304107") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304107"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304107"))).ToString("000000000000")))
                    JISYFDW(98, OUTCNT) = ("0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304407") * 100000)).ToString("000000000000"))).ToString()
                    JISYFDW(99, OUTCNT) = If((dbReader("tb1_J304507") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304507"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J304507"))).ToString("000000000000")))
                    ' The eight remaining totals, J3191 through J5215, take slots 100 to 107 in
                    ' the order they were selected, all in the signed 13-character format.
                    JISYFDW(100, OUTCNT) = If((dbReader("tb1_J3191") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3191"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3191"))).ToString("000000000000")))
                    JISYFDW(101, OUTCNT) = If((dbReader("tb1_J3201") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3201"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3201"))).ToString("000000000000")))
                    JISYFDW(102, OUTCNT) = If((dbReader("tb1_J3205") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3205"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3205"))).ToString("000000000000")))
                    JISYFDW(103, OUTCNT) = If((dbReader("tb1_J3211") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3211"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3211"))).ToString("000000000000")))
                    JISYFDW(104, OUTCNT) = If((dbReader("tb1_J3215") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3215"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J3215"))).ToString("000000000000")))
                    JISYFDW(105, OUTCNT) = If((dbReader("tb1_J5191") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J5191"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J5191"))).ToString("000000000000")))
                    JISYFDW(106, OUTCNT) = If((dbReader("tb1_J5211") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J5211"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J5211"))).ToString("000000000000")))
                    JISYFDW(107, OUTCNT) = If((dbReader("tb1_J5215") >= 0), "0" & (Math.Abs(Decimal.Parse(dbReader("tb1_J5215"))).ToString("000000000000")), "-" & (Math.Abs(Decimal.Parse(dbReader("tb1_J5215"))).ToString("000000000000")))
                Loop
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller sees which routine failed.
            Throw New Exception("DJOY0601212 " & ex.Message, ex)
        Finally
            ' The reader stays Nothing if ExecuteSql2 throws, so it is only disposed when it was
            ' actually obtained.
            If Not dbReader Is Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' This line is reached only if no exception escaped, including the case where no rows were
        ' found.
        DJOY0601212 = True
    End Function
End Class
