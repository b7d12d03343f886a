' Reads yearly report figures from JISY07012 for one prefecture, optionally one insurer, and one
' DIV value, and appends each row as a fixed-width text record to the class-level array JISYFDW.
' The query keeps only insurers present in 保険者マスタ whose 報告マスタ J_FPD flag is 1, and drops insurer
' codes 901 to 914. Each row fills header slots 0 to 6 and the 24 amount slots 77 to 100. OUTCNT,
' also held by the class, counts the records and sets the array's second bound. Neither is reset
' here, so consecutive calls append after earlier output and callers must clear them before a new
' batch. Option Strict Off lets the code compare and assign reader values, typed Object, without
' explicit casts.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30


    'SQL文関連()

    Public Function DJOY0601216(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String,
                                ByVal gDIV As Integer) As Boolean

        ' Stays Nothing if the query fails before returning, which is why the Finally block checks
        ' it before disposing.
        Dim insRec As OdbcDataReader = Nothing
        Dim SQL As String = ""

        ' Every column gets a tb1_ alias, and the loop below reads values only by these aliases,
        ' so a change to an alias must be matched there.
        SQL = "Select "
        ' NENDO, TCD and HCD identify the record, and the remaining 24 J columns are the amounts
        ' written to slots 77 to 100.
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J3621 As tb1_J3621"
        SQL = SQL & ", tb1.J3631 As tb1_J3631"
        SQL = SQL & ", tb1.J364101 As tb1_J364101"
        SQL = SQL & ", tb1.J364501 As tb1_J364501"
        SQL = SQL & ", tb1.J364102 As tb1_J364102"
        SQL = SQL & ", tb1.J364502 As tb1_J364502"
        SQL = SQL & ", tb1.J364103 As tb1_J364103"
        SQL = SQL & ", tb1.J364503 As tb1_J364503"
        SQL = SQL & ", tb1.J364104 As tb1_J364104"
        SQL = SQL & ", tb1.J364504 As tb1_J364504"
        SQL = SQL & ", tb1.J364105 As tb1_J364105"
        SQL = SQL & ", tb1.J364505 As tb1_J364505"
        SQL = SQL & ", tb1.J364106 As tb1_J364106"
        SQL = SQL & ", tb1.J364506 As tb1_J364506"
        SQL = SQL & ", tb1.J364107 As tb1_J364107"
        SQL = SQL & ", tb1.J364507 As tb1_J364507"
        SQL = SQL & ", tb1.J3791 As tb1_J3791"
        SQL = SQL & ", tb1.J3801 As tb1_J3801"
        SQL = SQL & ", tb1.J3805 As tb1_J3805"
        SQL = SQL & ", tb1.J3811 As tb1_J3811"
        SQL = SQL & ", tb1.J3815 As tb1_J3815"
        SQL = SQL & ", tb1.J5791 As tb1_J5791"
        SQL = SQL & ", tb1.J5811 As tb1_J5811"
        SQL = SQL & ", tb1.J5815 As tb1_J5815"
        ' Two WHERE variants follow and differ only in the insurer filter, so any change to the
        ' shared conditions must be made in both.
        SQL = SQL & " from JISY07012 As tb1 "
        ' An empty insurer code selects every insurer in the prefecture. Otherwise the query is
        ' narrowed to that one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years are compared as quoted text with single quotes doubled, so a value
            ' containing a quote stays inside the literal. The prefecture code passes through Val,
            ' so "13" becomes 13 and an empty or non-numeric value becomes 0. The J_FPD test is a
            ' scalar subquery, so it expects a single 報告マスタ row for each TCD and HCD pair.
            SQL = SQL & " where " _
                      & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and " _
                      & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " and " _
                      & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and " _
                      & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                      & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " _
                      & "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " _
                      & "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                      & " and   tb1.DIV=" & gDIV
        Else
            ' Here the insurer code also goes through Val and is written without quotes, so "012"
            ' is sent as 12 and a non-numeric code becomes 0.
            SQL = SQL & " where " _
                      & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                      & " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                      & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " and " _
                      & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and " _
                      & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " _
                      & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " _
                      & "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " _
                      & "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                      & " and   tb1.DIV=" & gDIV
        End If

        ' False is the result until the final assignment. The Catch rethrows every exception, so
        ' any call that returns normally returns True.
        DJOY0601216 = False
        Try
            ' The finished SQL text runs with no parameters, and the reader moves forward only,
            ' one row per pass of the loop.
            insRec = dbj.ExecuteSql2(SQL)
            ' When there are no rows, OUTCNT and JISYFDW are left unchanged and the method still
            ' returns True.
            If insRec.HasRows = True Then
                ' Read returns False after the last row, which ends the loop.
                Do Until insRec.Read <> True
                    Dim WK_NENDO As Date
                    ' The implicit conversion from Object to Date depends on Option Strict Off. A
                    ' NENDO value that cannot convert throws here and is wrapped by the Catch.
                    WK_NENDO = insRec("tb1_NENDO")
                    ' OUTCNT belongs to the class, so if 3 records are already held, the first row
                    ' of this call becomes record 4.
                    OUTCNT = OUTCNT + 1
                    ' Only the last dimension of an array can change under ReDim Preserve, so
                    ' records grow along the second index while the field index stays fixed at 0
                    ' to 200. Column 0 is never filled because OUTCNT is incremented first.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO must be parseable as a date. Only the two-digit year is kept, so
                    ' 2018-04-01 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(insRec("tb1_NENDO")).ToString("yy")
                    ' Zero-padded to fixed width, so TCD 1 gives "01" and HCD 5 gives "005".
                    JISYFDW(1, OUTCNT) = Val(insRec("tb1_TCD")).ToString("00")
                    ' Val reads only the leading digits, so an HCD stored as "12A" gives 12,
                    ' written as "012".
                    JISYFDW(2, OUTCNT) = Val(insRec("tb1_HCD")).ToString("000")
                    ' The same constant is written for every record this method produces.
                    JISYFDW(3, OUTCNT) = "06"     '帳票分類コード
                    ' Today's date at run time, so output for the same data differs from day to
                    ' day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") ' データ取込日
                    ' The lookup is keyed by HCD and TCD. Format "0" gives one character only for
                    ' values 0 to 9.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & insRec("tb1_HCD") & " and TCD=" & insRec("tb1_TCD"))).ToString("0") '法別番号
                    ' Filler of 84 spaces. Slots 7 to 76 are not set by this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Each amount becomes 13 characters: "0" for zero or positive values, "-" for
                    ' negative ones, then the absolute value padded to 12 digits. For example,
                    ' -1234 becomes "-000000001234" and 56 becomes "0000000000056". The format has
                    ' no decimal places, so fractions are rounded. A value with more than 12
                    ' integer digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(insRec("tb1_J3621") >= 0, "0" &
                       (Math.Abs(Decimal.Parse(insRec("tb1_J3621")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J3621")))).ToString("000000000000"))
                    ' Slot 78 takes J3631 in the same 13-character form as slot 77. The sign comes
                    ' from comparing the raw reader value with 0 through late binding, while the
                    ' digits come from Decimal.Parse of the value's text.
                    JISYFDW(78, OUTCNT) = If(insRec("tb1_J3631") >= 0, "0" &
                       (Math.Abs(Decimal.Parse(insRec("tb1_J3631")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J3631")))).ToString("000000000000"))
                    ' Slots 79 to 92 take the J3641 and J3645 columns in alternating pairs by
                    ' suffix 01 to 07. Slot 79 is J364101, slot 80 is J364501, and so on up to
                    ' slot 92, which is J364507.
                    JISYFDW(79, OUTCNT) = If(insRec("tb1_J364101") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364101")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364101")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(insRec("tb1_J364501") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364501")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364501")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(insRec("tb1_J364102") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364102")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364102")))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(insRec("tb1_J364502") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364502")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364502")))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(insRec("tb1_J364103") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364103")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364103")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(insRec("tb1_J364503") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364503")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364503")))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(insRec("tb1_J364104") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364104")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364104")))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(insRec("tb1_J364504") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364504")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364504")))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(insRec("tb1_J364105") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364105")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364105")))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(insRec("tb1_J364505") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364505")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364505")))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(insRec("tb1_J364106") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364106")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364106")))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(insRec("tb1_J364506") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364506")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364506")))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(insRec("tb1_J364107") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364107")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364107")))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(insRec("tb1_J364507") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J364507")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J364507")))).ToString("000000000000"))
                    ' Slots 93 to 100 take the remaining eight columns in their SELECT order, from
                    ' J3791 through J5815.
                    JISYFDW(93, OUTCNT) = If(insRec("tb1_J3791") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J3791")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J3791")))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(insRec("tb1_J3801") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J3801")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J3801")))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(insRec("tb1_J3805") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J3805")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J3805")))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(insRec("tb1_J3811") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J3811")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J3811")))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(insRec("tb1_J3815") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J3815")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J3815")))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(insRec("tb1_J5791") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J5791")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J5791")))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(insRec("tb1_J5811") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J5811")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J5811")))).ToString("000000000000"))
                    ' This is the last slot written, so slots 101 to 200 stay Nothing in every
                    ' record added here.
                    JISYFDW(100, OUTCNT) = If(insRec("tb1_J5815") >= 0, "0" &
                      (Math.Abs(Decimal.Parse(insRec("tb1_J5815")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(insRec("tb1_J5815")))).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner one.
            Throw New Exception("DJOY0601216 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the read succeeds or fails.
            If Not insRec Is Nothing Then
                insRec.Dispose()
            End If
        End Try
        ' Reached only after the Finally block has run with no exception pending.
        DJOY0601216 = True
    End Function

End Class
