' Builds one SELECT over JISY07012 for a range of NENDO values and one TCD, optionally narrowed to
' one HCD, then turns every returned row into fixed-width text fields. Each row is appended as a
' new column of the shared JISYFDW array at index OUTCNT, after OUTCNT is incremented. Neither is
' reset here, so repeated calls keep adding after rows already stored, and the caller must set
' both up before the first call. Option Strict Off is what lets the reader's Object values be
' compared with numbers and passed straight to Decimal.Parse below.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row is copied. Any failure while querying or formatting is
    ''' rethrown as an exception, not reported as False. An empty insurer number selects every
    ''' qualifying HCD of the prefecture.
    ''' </summary>
    Public Function DJOY060114(ByVal g開始年度 As String, ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim tSql As String = ""
        Dim OdrR As OdbcDataReader = Nothing

        'SQL文の編集
        tSql = "Select "
        tSql &= " tb1.NENDO As tb1_NENDO" '年度
        tSql &= ", tb1.TCD As tb1_TCD" '都道府県番号
        tSql &= ", tb1.HCD As tb1_HCD" '保険者番号
        ' From here the J columns come in repeating groups for suffixes 01 to 07, one J4001xx text
        ' value and three J404 numbers each, followed by eight single numeric totals.
        tSql &= ", tb1.J4021 As tb1_J4021"
        tSql &= ", tb1.J4031 As tb1_J4031"
        tSql &= ", tb1.J400101 As tb1_J400101"
        tSql &= ", tb1.J404101 As tb1_J404101"
        tSql &= ", tb1.J404401 As tb1_J404401"
        tSql &= ", tb1.J404501 As tb1_J404501"
        tSql &= ", tb1.J400102 As tb1_J400102"
        tSql &= ", tb1.J404102 As tb1_J404102"
        tSql &= ", tb1.J404402 As tb1_J404402"
        tSql &= ", tb1.J404502 As tb1_J404502"
        tSql &= ", tb1.J400103 As tb1_J400103"
        tSql &= ", tb1.J404103 As tb1_J404103"
        tSql &= ", tb1.J404403 As tb1_J404403"
        tSql &= ", tb1.J404503 As tb1_J404503"
        tSql &= ", tb1.J400104 As tb1_J400104"
        tSql &= ", tb1.J404104 As tb1_J404104"
        tSql &= ", tb1.J404404 As tb1_J404404"
        tSql &= ", tb1.J404504 As tb1_J404504"
        tSql &= ", tb1.J400105 As tb1_J400105"
        tSql &= ", tb1.J404105 As tb1_J404105"
        tSql &= ", tb1.J404405 As tb1_J404405"
        tSql &= ", tb1.J404505 As tb1_J404505"
        tSql &= ", tb1.J400106 As tb1_J400106"
        tSql &= ", tb1.J404106 As tb1_J404106"
        tSql &= ", tb1.J404406 As tb1_J404406"
        tSql &= ", tb1.J404506 As tb1_J404506"
        tSql &= ", tb1.J400107 As tb1_J400107"
        tSql &= ", tb1.J404107 As tb1_J404107"
        tSql &= ", tb1.J404407 As tb1_J404407"
        tSql &= ", tb1.J404507 As tb1_J404507"
        tSql &= ", tb1.J4191 As tb1_J4191"
        tSql &= ", tb1.J4201 As tb1_J4201"
        tSql &= ", tb1.J4205 As tb1_J4205"
        tSql &= ", tb1.J4211 As tb1_J4211"
        tSql &= ", tb1.J4215 As tb1_J4215"
        tSql &= ", tb1.J5191 As tb1_J5191"
        tSql &= ", tb1.J5211 As tb1_J5211"
        tSql &= ", tb1.J5215 As tb1_J5215"
        tSql &= " from JISY07012 As tb1 "
        ' Both branches share the same year, prefecture, master-table, J_FPD, excluded-HCD and DIV
        ' conditions, and differ only in the extra HCD equality.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL literals. A
            ' non-numeric prefecture number is written as TCD=NULL, which under SQL comparison
            ' rules matches no row, so the query returns nothing. A scalar subquery that finds no
            ' 報告マスタ row yields NULL and drops that row.
            tSql &= " where " _
                   & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                   & "  and " _
                   & "  tb1.TCD=" & If(IsNumeric(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString(), "NULL") & "" _
                   & " and " _
                   & " " _
                   & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                   & "" _
                   & "" _
                   & "" _
                   & " and " _
                   & " " _
                   & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                   & " and   HCD=tb1.HCD)=1" _
                   & "" _
                   & "" _
                   & "" _
                   & "" _
                   & "" _
                   & "" _
                   & "" _
                   & "" _
                   & " and " _
                   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                   & "" _
                   & "  and " _
                   & "  tb1.DIV=00"
        Else
            ' As in the other branch, a non-numeric insurer number becomes HCD=NULL, so such a
            ' call returns no rows and leaves OUTCNT unchanged.
            tSql &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & If(IsNumeric(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString(), "NULL") & " " _
                & "  and " _
                & "  tb1.HCD=" & If(IsNumeric(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString(), "NULL") & "" _
                & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & "" _
                & "" _
                & "" _
                & " and " _
                & " " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and   HCD=tb1.HCD)=1" _
                & "" _
                & "" _
                & "" _
                & "" _
                & "" _
                & "" _
                & "" _
                & "" _
                & " and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "" _
                & "  and " _
                & "  tb1.DIV=00 "
        End If

        ' Set before the query, but since the Catch rethrows, the method only ever returns True or
        ' throws.
        DJOY060114 = False
        Try
            OdrR = dbj.ExecuteSql2(tSql)
            ' With no rows the loop is skipped, nothing is appended and the method still returns
            ' True.
            If OdrR.HasRows Then
                Do Until Not OdrR.Read

                    Dim wday As Date = OdrR("tb1_NENDO")
                    '総出力件数
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only change the last dimension, so the field index stays
                    ' 0 to 200 and each row adds one column. The first row of a run lands in
                    ' column 1 if OUTCNT started at 0. Field slots not assigned below stay Nothing
                    ' for this row.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Keeps only the two-digit year of NENDO, so NENDO must parse as a date or the
                    ' row throws.
                    JISYFDW(0, OUTCNT) = Date.Parse(OdrR("tb1_NENDO")).ToString("yy")
                    ' Zero-pads the prefecture number to two digits, e.g. 1 gives "01". HCD below
                    ' gets three, e.g. 5 gives "005".
                    JISYFDW(1, OUTCNT) = Val(OdrR("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(OdrR("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "04"
                    ' Stamps the run date as yyMMdd, the same for every row of one call.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looks up DIV for this HCD and TCD pair in 保険者マスタ. Val turns a non-numeric
                    ' result into 0, and the "0" format gives at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrR("tb1_HCD") & " and TCD=" & OdrR("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)



                    ' Signed numbers become 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) plus the absolute value padded to 12 digits. For
                    ' example, -1234 gives "-000000001234" and 1234 gives "0000000001234". The
                    ' format has no decimal places, so any fraction is rounded off.
                    JISYFDW(77, OUTCNT) = If((OdrR("tb1_J4021") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J4021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J4021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If((OdrR("tb1_J4031") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J4031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J4031"))).ToString("000000000000"))
                    ' Text values are right-padded with spaces until LenB reports 10, so "AB" of
                    ' LenB 2 gains 8 spaces. Values already 10 or longer pass through unchanged,
                    ' not cut.
                    JISYFDW(47, OUTCNT) = If((LenB(OdrR("tb1_J400101")) < 10), OdrR("tb1_J400101") & New String(CChar(" "), 10 - (LenB(OdrR("tb1_J400101")))), OdrR("tb1_J400101"))
                    JISYFDW(79, OUTCNT) = If((OdrR("tb1_J404101") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404101"))).ToString("000000000000"))
                    ' J4044xx values are scaled by 100000 before formatting and always take the
                    ' "0" prefix of their absolute value. For example, 0.5 becomes 50000 and then
                    ' "0000000050000", and a negative value loses its sign.
                    JISYFDW(80, OUTCNT) = ("0" & (Math.Abs((Decimal.Parse((OdrR("tb1_J404401") * 100000))))).ToString("000000000000")).ToString
                    JISYFDW(81, OUTCNT) = If((OdrR("tb1_J404501") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404501"))).ToString("000000000000"))
                    JISYFDW(48, OUTCNT) = If((LenB(OdrR("tb1_J400102")) < 10), OdrR("tb1_J400102") & New String(CChar(" "), 10 - (LenB(OdrR("tb1_J400102")))), OdrR("tb1_J400102"))
                    JISYFDW(82, OUTCNT) = If((OdrR("tb1_J404102") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = ("0" & (Math.Abs((Decimal.Parse((OdrR("tb1_J404402") * 100000))))).ToString("000000000000")).ToString
                    JISYFDW(84, OUTCNT) = If((OdrR("tb1_J404502") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404502"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If((LenB(OdrR("tb1_J400103")) < 10), OdrR("tb1_J400103") & New String(CChar(" "), 10 - (LenB(OdrR("tb1_J400103")))), OdrR("tb1_J400103"))
                    JISYFDW(85, OUTCNT) = If((OdrR("tb1_J404103") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = ("0" & (Math.Abs((Decimal.Parse((OdrR("tb1_J404403") * 100000))))).ToString("000000000000")).ToString
                    JISYFDW(87, OUTCNT) = If((OdrR("tb1_J404503") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404503"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If((LenB(OdrR("tb1_J400104")) < 10), OdrR("tb1_J400104") & New String(CChar(" "), 10 - (LenB(OdrR("tb1_J400104")))), OdrR("tb1_J400104"))
                    JISYFDW(88, OUTCNT) = If((OdrR("tb1_J404104") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = ("0" & (Math.Abs((Decimal.Parse((OdrR("tb1_J404404") * 100000))))).ToString("000000000000")).ToString
                    JISYFDW(90, OUTCNT) = If((OdrR("tb1_J404504") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404504"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If((LenB(OdrR("tb1_J400105")) < 10), OdrR("tb1_J400105") & New String(CChar(" "), 10 - (LenB(OdrR("tb1_J400105")))), OdrR("tb1_J400105"))
                    JISYFDW(91, OUTCNT) = If((OdrR("tb1_J404105") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = ("0" & (Math.Abs((Decimal.Parse((OdrR("tb1_J404405") * 100000))))).ToString("000000000000")).ToString
                    JISYFDW(93, OUTCNT) = If((OdrR("tb1_J404505") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404505"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If((LenB(OdrR("tb1_J400106")) < 10), OdrR("tb1_J400106") & New String(CChar(" "), 10 - (LenB(OdrR("tb1_J400106")))), OdrR("tb1_J400106"))
                    JISYFDW(94, OUTCNT) = If((OdrR("tb1_J404106") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = ("0" & (Math.Abs((Decimal.Parse((OdrR("tb1_J404406") * 100000))))).ToString("000000000000")).ToString
                    JISYFDW(96, OUTCNT) = If((OdrR("tb1_J404506") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404506"))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If((LenB(OdrR("tb1_J400107")) < 10), OdrR("tb1_J400107") & New String(CChar(" "), 10 - (LenB(OdrR("tb1_J400107")))), OdrR("tb1_J400107"))
                    JISYFDW(97, OUTCNT) = If((OdrR("tb1_J404107") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = ("0" & (Math.Abs((Decimal.Parse((OdrR("tb1_J404407") * 100000))))).ToString("000000000000")).ToString
                    JISYFDW(99, OUTCNT) = If((OdrR("tb1_J404507") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J404507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J404507"))).ToString("000000000000"))
                    ' Slots 100 to 107 carry the eight stand-alone totals in the same 13-character
                    ' signed layout as slot 77.
                    JISYFDW(100, OUTCNT) = If((OdrR("tb1_J4191") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J4191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J4191"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If((OdrR("tb1_J4201") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J4201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J4201"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If((OdrR("tb1_J4205") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J4205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J4205"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If((OdrR("tb1_J4211") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J4211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J4211"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If((OdrR("tb1_J4215") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J4215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J4215"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If((OdrR("tb1_J5191") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J5191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J5191"))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If((OdrR("tb1_J5211") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J5211"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If((OdrR("tb1_J5215") >= 0), "0" & Math.Abs(Decimal.Parse(OdrR("tb1_J5215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdrR("tb1_J5215"))).ToString("000000000000"))



                Loop
            End If
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException for
            ' tracing.
            Throw New Exception("DJOY060114 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, so the reader is released even when a conversion
            ' above throws partway through the rows.
            If OdrR IsNot Nothing Then
                OdrR.Dispose()
            End If
        End Try
        ' Rows appended before a failure stay in JISYFDW and are counted in OUTCNT, because
        ' nothing here rolls them back.
        DJOY060114 = True
    End Function

End Class
