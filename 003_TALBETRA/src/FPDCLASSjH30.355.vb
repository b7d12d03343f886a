' Builds fixed-width "06" records from JISY07011 rows and appends them as columns of the shared
' array JISYFDW, growing the shared counter OUTCNT. For each row that passes the filters, a second
' query reads J2491 from JISY07012 for the same year, prefecture, insurer and DIV. Header slots
' 0-6 and amount slots 77-101 of each column are then filled. Numbers placed into SQL text go
' through ToNumericSqlLiteral first, so only plain digit strings reach the prefecture and insurer
' filters.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True after every matching row has been appended to JISYFDW. A failure in either
    ''' query or in any conversion is rethrown with the method name prefixed, so a False result
    ''' never reaches the caller.
    ''' </summary>
    Function DJOY06011106(ByVal g開始年度 As String, _
                       ByVal g終了年度 As String, _
                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                       ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, _
                       ByVal gDIV As Integer) As Boolean

        Dim dr11 As OdbcDataReader = Nothing
        Dim dr12 As OdbcDataReader = Nothing

        Dim strsq As String = ""
        Dim strsq2 As String = ""


        ' Every column gets a tb1_ alias, and the loop reads values by that alias. The
        ' J2341xx/J2345xx columns alternate so they map onto the consecutive slots 79-96.
        strsq = "Select "
        strsq = strsq + " tb1.NENDO As tb1_NENDO"

        strsq = strsq + ", tb1.TCD As tb1_TCD"
        strsq = strsq + ", tb1.HCD As tb1_HCD"
        strsq = strsq + ", tb1.J2321 As tb1_J2321"
        strsq = strsq + ", tb1.J2331 As tb1_J2331"
        strsq = strsq + ", tb1.J234101 As tb1_J234101"
        strsq = strsq + ", tb1.J234501 As tb1_J234501"
        strsq = strsq + ", tb1.J234102 As tb1_J234102"
        strsq = strsq + ", tb1.J234502 As tb1_J234502"
        strsq = strsq + ", tb1.J234103 As tb1_J234103"
        strsq = strsq + ", tb1.J234503 As tb1_J234503"
        strsq = strsq + ", tb1.J234104 As tb1_J234104"
        strsq = strsq + ", tb1.J234504 As tb1_J234504"
        strsq = strsq + ", tb1.J234105 As tb1_J234105"
        strsq = strsq + ", tb1.J234505 As tb1_J234505"
        strsq = strsq + ", tb1.J234106 As tb1_J234106"
        strsq = strsq + ", tb1.J234506 As tb1_J234506"
        strsq = strsq + ", tb1.J234107 As tb1_J234107"
        strsq = strsq + ", tb1.J234507 As tb1_J234507"
        strsq = strsq + ", tb1.J234108 As tb1_J234108"
        strsq = strsq + ", tb1.J234508 As tb1_J234508"
        strsq = strsq + ", tb1.J234109 As tb1_J234109"
        strsq = strsq + ", tb1.J234509 As tb1_J234509"

        strsq = strsq + ", tb1.NENDO  As tb1_NENDO "
        strsq = strsq + ", tb1.TCD  As tb1_TCD "
        strsq = strsq + ", tb1.HCD  As tb1_HCD "

        strsq = strsq + ", tb1.J2501 As tb1_J2501"
        strsq = strsq + ", tb1.J2505 As tb1_J2505"
        strsq = strsq + ", tb1.J2511 As tb1_J2511"
        strsq = strsq + ", tb1.J2515 As tb1_J2515"

        strsq = strsq + " from JISY07011 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture. Any other value narrows
        ' the query to that one HCD and must be a plain digit string.
        If (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "") Then
            ' The year bounds are quoted with apostrophes doubled. A row is kept only if its
            ' insurer exists in 保険者マスタ, its 報告マスタ J_FPD equals 1, its HCD is not 901-914, and its
            ' DIV equals gDIV. When 報告マスタ has no row, the subquery yields NULL and the comparison
            ' with 1 drops the row.
            strsq = strsq _
          & " where " _
          & " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " _
          & "  and " _
          & "  tb1.TCD=" + ToNumericSqlLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
          & " and " _
          & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
          & "and " _
          & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
          & "  and  " _
          & " HCD=tb1.HCD)=1" _
          & " and " _
          & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
          & " and " _
          & "  tb1.DIV=" & gDIV
        Else
            ' This branch matches the one above except for the added HCD equality.
            strsq = strsq _
          & " where " _
          & " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " _
          & "  and " _
          & "  tb1.TCD=" + ToNumericSqlLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
          & "   and " _
          & "  tb1.HCD=" + ToNumericSqlLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
          & " and " _
          & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
          & "and " _
      & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
      & "  and  " _
      & " HCD=tb1.HCD)=1" _
          & " and " _
          & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
          & " and " _
          & "  tb1.DIV=" & gDIV
        End If
        DJOY06011106 = False
        Try
            ' If the reader has no rows, nothing is appended and the method still returns True.
            dr11 = dbj.ExecuteSql2(strsq)
            If dr11.HasRows Then
                While dr11.Read
                    ' The year is converted to Date so the inner query can format it as
                    ' yyyy/MM/dd. In a .NET custom format, "/" is the current culture's date
                    ' separator.
                    Dim W年度 = CType(dr11("tb1_NENDO"), Date)

                    strsq2 = ""
                    strsq2 = strsq2 + "SELECT t1.J2491 As t1_J2491"
                    strsq2 = strsq2 + " FROM JISY07012 As t1"

                    ' The TCD, HCD and DIV values from the outer row go into this inner query
                    ' unquoted, so they match on the same numeric keys.
                    strsq2 = strsq2 + " WHERE " _
                        & " t1.NENDO='" + W年度.ToString("yyyy/MM/dd") + "'" _
                        & " AND" _
                        & " t1.TCD=" & dr11("tb1_TCD") _
                        & " AND" _
                        & " t1.HCD=" & dr11("tb1_HCD")
                    strsq2 = strsq2 + " AND" _
                     & " t1.DIV=" & gDIV

                    ' The previous row's inner reader is disposed before a new one opens, so only
                    ' one inner reader is open at a time. The last one is disposed in Finally.
                    If dr12 IsNot Nothing Then dr12.Dispose()
                    dr12 = dbj.ExecuteSql2(strsq2)

                    Dim arg As String() = New String(1) {}
                    arg(0) = "0"

                    If dr12.HasRows AndAlso dr12.Read() Then
                        If Not IsDBNull(dr12("t1_J2491")) Then
                            arg(0) = dr12("t1_J2491")

                        End If
                    End If
                    ' W_J2491 stays "0" when JISY07012 has no matching row or the column is
                    ' DBNull.
                    Dim W_J2491 = arg(0)


                    ' OUTCNT is incremented before the resize, so each row goes into the column
                    ' numbered by the new count. ReDim Preserve may change only the last
                    ' dimension, so the first bound has to stay 200 wherever JISYFDW is resized.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the two-digit year is kept, e.g. a NENDO of 2023/04/01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr11("tb1_NENDO")).ToString("yy") '年度
                    ' Val drops the type and the fixed formats pad with zeros, e.g. TCD 1 gives
                    ' "01" and HCD 5 gives "005".
                    JISYFDW(1, OUTCNT) = Val(dr11("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dr11("tb1_HCD")).ToString("000") '保険者番号
                    JISYFDW(3, OUTCNT) = "06" '様式番号
                    ' This is the run date, not the data year, so two runs on different days give
                    ' different slot 4 values.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '現在日付
                    ' The scoring category is looked up in 保険者マスタ by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr11("tb1_HCD") & " and TCD=" & dr11("tb1_TCD"))).ToString("0") '点数設定区分
                    ' Slots 7-76 and 102-200 are not set here. In a column newly added by ReDim
                    ' Preserve they stay Nothing.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '空白

                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to 12
                    ' digits. For example, 1234 gives "0000000001234" and -345 gives
                    ' "-000000000345".
                    JISYFDW(77, OUTCNT) = If(dr11("tb1_J2321") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J2321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J2321"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr11("tb1_J2331") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J2331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J2331"))).ToString("000000000000"))

                    ' The slots pair up per index: the odd slot takes J2341nn and the following
                    ' even slot takes J2345nn, for nn from 01 to 09.
                    JISYFDW(79, OUTCNT) = If(dr11("tb1_J234101") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234101"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr11("tb1_J234501") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234501"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr11("tb1_J234102") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234102"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr11("tb1_J234502") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234502"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dr11("tb1_J234103") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234103"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr11("tb1_J234503") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234503"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dr11("tb1_J234104") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234104"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(dr11("tb1_J234504") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234504"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(dr11("tb1_J234105") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234105"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dr11("tb1_J234505") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234505"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dr11("tb1_J234106") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234106"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dr11("tb1_J234506") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234506"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(dr11("tb1_J234107") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234107"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(dr11("tb1_J234507") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234507"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dr11("tb1_J234108") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234108"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(dr11("tb1_J234508") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234508"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(dr11("tb1_J234109") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234109"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dr11("tb1_J234509") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J234509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J234509"))).ToString("000000000000"))
                    ' W_J2491 is a string, so the comparison converts it to a number at run time.
                    ' With no JISY07012 match it stays "0" and the slot becomes "0000000000000".
                    JISYFDW(97, OUTCNT) = If(W_J2491 >= 0, "0" & Math.Abs(Decimal.Parse(W_J2491)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J2491)).ToString("000000000000"))

                    ' Slots 98-101 take the four J25xx columns in select order.
                    JISYFDW(98, OUTCNT) = If(dr11("tb1_J2501") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J2501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J2501"))).ToString("000000000000"))

                    JISYFDW(99, OUTCNT) = If(dr11("tb1_J2505") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J2505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J2505"))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(dr11("tb1_J2511") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J2511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J2511"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(dr11("tb1_J2515") >= 0, "0" & Math.Abs(Decimal.Parse(dr11("tb1_J2515"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr11("tb1_J2515"))).ToString("000000000000"))
                End While

            End If
        Catch ex As Exception
            ' The original exception stays as InnerException. Columns already appended to JISYFDW
            ' before the failure, and the raised OUTCNT, are not rolled back.
            Throw New Exception("DJOY06011106 " + ex.Message, ex)
        Finally
            ' Disposal runs on success and failure alike. Either reader may still be Nothing if
            ' the failure happened before it was opened.
            If dr12 IsNot Nothing Then dr12.Dispose()
            If dr11 IsNot Nothing Then
                dr11.Dispose()
            End If
        End Try
        DJOY06011106 = True
    End Function

    ''' <summary>
    ''' The returned text goes into SQL unquoted, so the function accepts only ASCII digits. Nothing
    ''' becomes an empty string after trimming, and an empty string throws. For example, " 13 "
    ''' returns "13", "05" keeps its leading zero, and "1a", "-1" or full-width digits throw
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function ToNumericSqlLiteral(ByVal value As String) As String
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("数値が必要です。")
        End If
        ' Each character is checked against the range '0' to '9'. A sign, a decimal point or inner
        ' spaces are all rejected.
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("数値が必要です。")
            End If
        Next
        Return s
    End Function

End Class
