' Reads yearly amounts from JISY08F212 for a fiscal-year range and one prefecture code, optionally
' narrowed to one insurer code, and appends each row as a new record in the shared two-dimensional
' JISYFDW array, advancing the shared counter OUTCNT. Rows are kept only when the insurer exists
' in 保険者マスタ, its 報告マスタ J_FPD value is 1, and its HCD is not 901 through 914. Each record gets
' header fields, a blank filler and eight signed 13-character amount fields. Neither OUTCNT nor
' JISYFDW is reset here, so records accumulate across calls.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '   被保険者、被扶養者
    Public Function DJOY08032F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Disposed in the Finally block whether the read succeeds or throws.
        Dim SQLj2 As OdbcDataReader = Nothing
        Dim sQLr As String
        Dim dt As Date

        sQLr = ""
        sQLr = "Select "
        sQLr &= " tb1.NENDO As tb1_NENDO"
        sQLr &= ", tb1.TCD As tb1_TCD"
        sQLr &= ", tb1.HCD As tb1_HCD"
        sQLr &= ", tb1.J2501 As tb1_J2501"
        sQLr &= ", tb1.J2502 As tb1_J2502"
        sQLr &= ", tb1.J2503 As tb1_J2503"
        sQLr &= ", tb1.J2504 As tb1_J2504"
        sQLr &= ", tb1.J2505 As tb1_J2505"
        sQLr &= ", tb1.J2506 As tb1_J2506"
        sQLr &= ", tb1.J2508 As tb1_J2508"
        sQLr &= ", tb1.J2509 As tb1_J2509"
        sQLr &= " from JISY08F212 As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture. Long.Parse
        ' runs before the Try block, so a non-numeric code raises a FormatException without the
        ' method-name prefix.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sQLr &= " where " _
                          & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                          & "  and " _
                          & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                          & "and " _
                          & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                          & " and " _
                          & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                          & " and   HCD=tb1.HCD)=1 and " _
                          & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907'" _
                          & " and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter plus one insurer; codes are embedded after a Long round-trip, so "007"
            ' becomes 7 and "13" stays 13.
            sQLr &= " where " _
                          & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                          & "  and " _
                          & "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                          & "  and " _
                          & "  tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
                          & "and " _
                          & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                          & " and " _
                          & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                          & " and   HCD=tb1.HCD)=1 and " _
                          & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907'" _
                          & " and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Any failure below is rethrown rather than returning False, so reaching the end means
        ' success, including when no rows matched.
        DJOY08032F04 = False
        Try
            SQLj2 = dbj.ExecuteSql2(sQLr)
            If SQLj2.HasRows = True Then
                While SQLj2.Read
                    dt = CDate(SQLj2("tb1_NENDO"))
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the first stays at 201
                    ' fields (0–200) while columns grow with OUTCNT; if OUTCNT starts at 0, the
                    ' first record lands in column 1.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ''（201項目）
                    JISYFDW(0, OUTCNT) = Date.Parse(SQLj2("tb1_NENDO")).ToString("yy")                      ' 1  年度
                    ' Val then "00" pads to two digits, e.g. 3 gives "03"; the insurer code below
                    ' pads to three, e.g. 7 gives "007".
                    JISYFDW(1, OUTCNT) = Val(SQLj2("tb1_TCD")).ToString("00")                               ' 2  都道府県番号
                    JISYFDW(2, OUTCNT) = Val(SQLj2("tb1_HCD")).ToString("000")                              ' 3  保険者番号
                    ' Fixed record type for every row produced by this method.
                    JISYFDW(3, OUTCNT) = "04"                                                               ' 4  票番号
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                      ' 5  作成日
                    ' The insurer division is looked up per row in 保険者マスタ by the row's HCD and
                    ' TCD, then formatted as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SQLj2("tb1_HCD") & " and TCD=" & SQLj2("tb1_TCD"))).ToString("0")    ' 6  保険者区分
                    ' Only indices 0–6 and 77–84 are written here; indices 7–76 and 85–200 are
                    ' left as they were.
                    JISYFDW(6, OUTCNT) = Space(84)                                                          '  空白
                    ' Sign is encoded as a leading "0" for zero or positive and "-" for negative,
                    ' followed by the absolute value in 12 digits: -1234 becomes "-000000001234"
                    ' and 56 becomes "0000000000056". The same pattern repeats for J2502–J2509.
                    JISYFDW(77, OUTCNT) = If(SQLj2("tb1_J2501") >= 0, "0" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2501"))).ToString("000000000000"))                     ' 78 J2501
                    JISYFDW(78, OUTCNT) = If(SQLj2("tb1_J2502") >= 0, "0" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2502"))).ToString("000000000000"))                     ' 79 J2502
                    JISYFDW(79, OUTCNT) = If(SQLj2("tb1_J2503") >= 0, "0" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2503"))).ToString("000000000000"))                     ' 80 J2503
                    JISYFDW(80, OUTCNT) = If(SQLj2("tb1_J2504") >= 0, "0" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2504"))).ToString("000000000000"))                    ' 81 J2504
                    JISYFDW(81, OUTCNT) = If(SQLj2("tb1_J2505") >= 0, "0" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2505"))).ToString("000000000000"))                   ' 82 J2505
                    JISYFDW(82, OUTCNT) = If(SQLj2("tb1_J2506") >= 0, "0" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2506"))).ToString("000000000000"))                   ' 83 J2506
                    JISYFDW(83, OUTCNT) = If(SQLj2("tb1_J2508") >= 0, "0" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2508"))).ToString("000000000000"))                   ' 84 J2508
                    JISYFDW(84, OUTCNT) = If(SQLj2("tb1_J2509") >= 0, "0" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SQLj2("tb1_J2509"))).ToString("000000000000"))                   ' 85 J2509

                    '   繰り返し領域なし
                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("DJOY08032F04 " & ex.Message, ex)
        Finally
            If SQLj2 IsNot Nothing Then
                SQLj2.Dispose()
            End If
        End Try

        ' Signals success to the caller after all rows have been appended.
        DJOY08032F04 = True
        Return DJOY08032F04
    End Function

End Class
