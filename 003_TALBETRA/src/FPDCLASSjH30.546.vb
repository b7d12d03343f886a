' Builds fixed-layout output records from one ODBC query and two follow-up lookups per row. The
' main query picks DIV 26 rows of JISY08F21C within a year range for one prefecture code, and
' optionally for one insurer. For each of those rows, the code reads the matching DIV 27 row of
' the same table and the matching JISY08F22C row. It then formats the values from all three into
' fixed-width strings and appends them as a new column of the shared JISYFDW array. OUTCNT counts
' the records across calls, so callers set it and the array up beforehand and read both
' afterwards.
Imports System.IO.Directory
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ' 2017/02/20 タスクNo.59 抽出処理を情報協会仕様に変更

    Public Function DJOY07022F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False until the Try block finishes. Any failure leaves through the rethrow in the
        ' Catch, so the value returned is always True.
        Dim ret As Boolean
        ' sdr holds the outer DIV 26 rows and stays open while sdr2 runs the follow-up queries
        ' inside the read loop.
        Dim sdr As OdbcDataReader = Nothing
        Dim sdr2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Rebuilt from an empty string for each of the two follow-up queries on every outer row.
        Dim strSQL2 As String = ""

        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        strSQL &= " from JISY08F21C As tb1 "
        ' An empty insurer number takes every insurer of the prefecture; otherwise only one HCD is
        ' taken. Both branches require the insurer to exist in 保険者マスタ, its 報告マスタ J_FPD flag to be
        ' 1, and HCD to lie outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with any embedded single quote doubled. The prefecture
            ' code passes through Val, so only a number reaches the SQL: Val("13") and Val("13a")
            ' both give 13, and an empty string gives 0.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  and   tb1.DIV=26 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer code is compared unquoted after Val, so "0123" becomes 123 here, while
            ' the exclusion list compares HCD with quoted strings.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "   and   tb1.DIV=26 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ret = False
        Try
            ' An empty result skips the loop. The function still returns True, with no record
            ' added and OUTCNT unchanged.
            sdr = dbj.ExecuteSql2(strSQL)
            If sdr.HasRows Then
                While sdr.Read()
                    ' NENDO is read as a date so it can be written back in yyyy/MM/dd form to
                    ' match the same year in both follow-up queries.
                    Dim nendo As Date = CDate(sdr("tb1_NENDO"))

                    strSQL2 = ""
                    strSQL2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 &= " FROM JISY08F21C As t1"
                    ' TCD and HCD are copied from the outer row unquoted. The follow-up rows are
                    ' therefore matched on the same year, prefecture and insurer.
                    strSQL2 &= " WHERE  t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & sdr("tb1_TCD") & " AND t1.HCD=" & sdr("tb1_HCD")
                    ' DIV 27 selects the companion row of the same table for the same key; its
                    ' values fill output fields 48 and 85 to 92.
                    strSQL2 &= " AND t1.DIV=1+26"
                    ' The reader from the previous query is disposed before sdr2 is reassigned;
                    ' otherwise one reader per query would stay open for every outer row.
                    If sdr2 IsNot Nothing Then sdr2.Dispose()
                    sdr2 = dbj.ExecuteSql2(strSQL2)
                    Dim arr21C(9) As String
                    ' Slots 1 to 5, 7 and 8 start as "0", so an absent row or a DBNull field still
                    ' formats as zero. Slot 0 holds J0001 and is filled only from the row.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        arr21C(k) = "0"
                    Next
                    ' Only the first matching row is used. Without a row, every slot keeps its
                    ' start value ("0" for the amounts).
                    If sdr2.HasRows AndAlso sdr2.Read() Then
                        If Not IsDBNull(sdr2("t1_J0001")) Then
                            arr21C(0) = CStr(sdr2("t1_J0001"))
                        End If
                        If Not IsDBNull(sdr2("t1_J0011")) Then
                            arr21C(1) = CStr(sdr2("t1_J0011"))
                        End If
                        If Not IsDBNull(sdr2("t1_J0012")) Then
                            arr21C(2) = CStr(sdr2("t1_J0012"))
                        End If
                        If Not IsDBNull(sdr2("t1_J0013")) Then
                            arr21C(3) = CStr(sdr2("t1_J0013"))
                        End If
                        If Not IsDBNull(sdr2("t1_J0014")) Then
                            arr21C(4) = CStr(sdr2("t1_J0014"))
                        End If
                        If Not IsDBNull(sdr2("t1_J0015")) Then
                            arr21C(5) = CStr(sdr2("t1_J0015"))
                        End If
                        If Not IsDBNull(sdr2("t1_J0017")) Then
                            arr21C(6) = CStr(sdr2("t1_J0017"))
                        End If
                        If Not IsDBNull(sdr2("t1_J0018")) Then
                            arr21C(7) = CStr(sdr2("t1_J0018"))
                        End If
                        If Not IsDBNull(sdr2("t1_J0019")) Then
                            arr21C(8) = CStr(sdr2("t1_J0019"))
                        End If
                    End If

                    strSQL2 = ""
                    strSQL2 &= "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    strSQL2 &= " FROM JISY08F22C As t1"
                    ' JISY08F22C is matched on year, prefecture and insurer only, with no DIV
                    ' filter. The first row read supplies fields 93 to 99.
                    strSQL2 &= " WHERE  t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & sdr("tb1_TCD") & " AND t1.HCD=" & sdr("tb1_HCD")
                    If sdr2 IsNot Nothing Then sdr2.Dispose()
                    sdr2 = dbj.ExecuteSql2(strSQL2)
                    Dim arr22C(7) As String
                    ' All seven slots start as "0", so a missing row or a DBNull field is written
                    ' as zero.
                    For k As Integer = 0 To 6
                        arr22C(k) = "0"
                    Next
                    If sdr2.HasRows AndAlso sdr2.Read() Then
                        If Not IsDBNull(sdr2("t1_J3501")) Then
                            arr22C(0) = CStr(sdr2("t1_J3501"))
                        End If
                        If Not IsDBNull(sdr2("t1_J3502")) Then
                            arr22C(1) = CStr(sdr2("t1_J3502"))
                        End If
                        If Not IsDBNull(sdr2("t1_J3503")) Then
                            arr22C(2) = CStr(sdr2("t1_J3503"))
                        End If
                        If Not IsDBNull(sdr2("t1_J3504")) Then
                            arr22C(3) = CStr(sdr2("t1_J3504"))
                        End If
                        If Not IsDBNull(sdr2("t1_J3505")) Then
                            arr22C(4) = CStr(sdr2("t1_J3505"))
                        End If
                        If Not IsDBNull(sdr2("t1_J3508")) Then
                            arr22C(5) = CStr(sdr2("t1_J3508"))
                        End If
                        If Not IsDBNull(sdr2("t1_J3509")) Then
                            arr22C(6) = CStr(sdr2("t1_J3509"))
                        End If
                    End If

                    Dim sJ0001 As String = arr21C(0)
                    Dim sJ0011 As String = arr21C(1)
                    Dim sJ0012 As String = arr21C(2)
                    Dim sJ0013 As String = arr21C(3)
                    Dim sJ0014 As String = arr21C(4)
                    Dim sJ0015 As String = arr21C(5)
                    Dim sJ0017 As String = arr21C(6)
                    Dim sJ0018 As String = arr21C(7)
                    Dim sJ0019 As String = arr21C(8)
                    Dim sJ3501 As String = arr22C(0)
                    Dim sJ3502 As String = arr22C(1)
                    Dim sJ3503 As String = arr22C(2)
                    Dim sJ3504 As String = arr22C(3)
                    Dim sJ3505 As String = arr22C(4)
                    Dim sJ3508 As String = arr22C(5)
                    Dim sJ3509 As String = arr22C(6)

                    ' OUTCNT is advanced before use, so column OUTCNT always holds the record
                    ' being written. If it starts at 0, records fill columns 1 upward.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why the record
                    ' index is the second subscript. Each pass keeps the 201 field slots of every
                    ' earlier record and adds one column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Fields 0 to 4 form the record header: two-digit year, two-digit prefecture,
                    ' three-digit insurer, the fixed type "06", and today's date as yyMMdd. For
                    ' example, NENDO 2016/04/01 with TCD 1 and HCD 23 gives "16", "01" and "023".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(sdr("tb1_NENDO"))).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(sdr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(sdr("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The lookup is keyed by HCD and TCD. A non-numeric result becomes
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & sdr("tb1_HCD") & " and TCD=" & sdr("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces. Slots this method never assigns stay
                    ' Nothing in the new column.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' J0001 is right-padded with spaces to a width of 10 as counted by LenB; a
                    ' longer value is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(sdr("tb1_J0001")) < 10, sdr("tb1_J0001") & New String(" "c, 10 - LenB(sdr("tb1_J0001"))), sdr("tb1_J0001"))
                    ' Each amount becomes a 13-character signed field: "0" or "-", then the
                    ' absolute value in 12 digits. So 567 gives "0000000000567" and -1234 gives
                    ' "-000000001234", and the integer format rounds off any fraction.
                    JISYFDW(77, OUTCNT) = If(sdr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(sdr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(sdr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(sdr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(sdr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0015")))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which carries five decimals as
                    ' an integer: 0.12345 gives "0000000012345".
                    JISYFDW(82, OUTCNT) = If(sdr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(sdr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(sdr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(sdr("tb1_J0019")))).ToString("000000000000"))
                    ' Fields 48 and 85 to 92 repeat the layout of fields 47 and 77 to 84, using
                    ' the DIV 27 companion row instead of the outer row.
                    JISYFDW(48, OUTCNT) = If(LenB(sJ0001) < 10, sJ0001 & New String(" "c, 10 - LenB(sJ0001)), sJ0001)
                    ' If the related-year row is missing or a field is DBNull, the value stays
                    ' "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(CDbl(sJ0011) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(sJ0012) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(sJ0013) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(sJ0014) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(sJ0015) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0015)).ToString("000000000000"))
                    ' The same five-decimal scaling as field 82 applies here, with CDbl converting
                    ' the string before the multiplication.
                    JISYFDW(90, OUTCNT) = If(CDbl(sJ0017) >= 0, "0" & Math.Abs(Decimal.Parse(CStr(CDbl(sJ0017) * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(CDbl(sJ0017) * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(sJ0018) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(sJ0019) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0019)).ToString("000000000000"))
                    ' Fields 93 to 99 carry the seven JISY08F22C values in the same signed
                    ' 13-character layout.
                    JISYFDW(93, OUTCNT) = If(CDbl(sJ3501) >= 0, "0" & Math.Abs(Decimal.Parse(sJ3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ3501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(sJ3502) >= 0, "0" & Math.Abs(Decimal.Parse(sJ3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(sJ3503) >= 0, "0" & Math.Abs(Decimal.Parse(sJ3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(sJ3504) >= 0, "0" & Math.Abs(Decimal.Parse(sJ3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(sJ3505) >= 0, "0" & Math.Abs(Decimal.Parse(sJ3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(sJ3508) >= 0, "0" & Math.Abs(Decimal.Parse(sJ3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(sJ3509) >= 0, "0" & Math.Abs(Decimal.Parse(sJ3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ3509)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner one, so callers can see which extraction failed.
            Throw New Exception("DJOY07022F06 " & ex.Message, ex)
        Finally
            ' Both readers are disposed here whether or not an exception occurred. sdr2 is still
            ' Nothing if no outer row was read.
            If sdr2 IsNot Nothing Then sdr2.Dispose()
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If
        End Try

        ret = True
        Return ret
    End Function

End Class
