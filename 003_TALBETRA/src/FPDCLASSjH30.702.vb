' Builds fixed-width output records for a range of years from the JISY08F41A table and appends
' them to the shared JISYFDW array. A driving query picks the DIV 26 rows for one prefecture, and
' optionally one insurer, that pass the master-table filters. For each row, two follow-up queries
' fetch the DIV 27 row from the same table and the JISY08F42A row for the same year, prefecture
' and insurer. Each row's values become padded text and signed 13-character amount fields. OUTCNT
' and JISYFDW live outside the method, so each call adds records after those already present.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every matching row has been written into JISYFDW. The year bounds are
    ''' quoted as text, and the prefecture and insurer numbers go through ToSqlNumber. An empty
    ''' insurer number selects every insurer in the prefecture.
    ''' </summary>
    Public Function DJOY07045F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim MyReader1 As OdbcDataReader = Nothing
        Dim MyReader2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY08F41A As tb1 "
        ' Both branches apply the same filters: DIV 26 only, the insurer must exist in 保険者マスタ for
        ' that prefecture, J_FPD in 報告マスタ must equal 1, and HCD must not be one of the text codes
        ' 901 to 914. The second branch also pins HCD to the given insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " &
                      " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                       "  and   tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                       "  and   tb1.DIV=26" &
                       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
             " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                      " and   HCD=tb1.HCD)=1" &
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" &
                      " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" &
                      " and tb1.HCD<>'913' and tb1.HCD<>'914')"


        Else
            strSQL = strSQL & " where " &
                       " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and   tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                        "   and   tb1.HCD=" & ToSqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                        "   and   tb1.DIV=26" &
                       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
              " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                       " and   HCD=tb1.HCD)=1" &
                       " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" &
                       " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" &
                       " and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' An exception is wrapped and rethrown below, so a caller sees either True or an
        ' exception. False is never returned.
        DJOY07045F06 = False
        Try
            MyReader1 = dbj.ExecuteSql2(strSQL)
            ' With no matching rows, nothing is appended to JISYFDW, OUTCNT is unchanged and the
            ' method still returns True.
            If MyReader1.HasRows = True Then
                Do While MyReader1.Read()
                    ' The year is read as a date so it can be written back as yyyy/MM/dd in the
                    ' follow-up queries. This keeps their NENDO match in the same text form for
                    ' every row.
                    Dim dt As DateTime = CType(MyReader1("tb1_NENDO"), Date)
                    strSQL2 = ""
                    strSQL2 = strSQL2 + "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 + " FROM JISY08F41A As t1"
                    ' TCD and HCD are copied unquoted from the driving row. The follow-up row is
                    ' the one with the same year, prefecture and insurer, and with DIV 27 (written
                    ' as 1+26) instead of 26.
                    strSQL2 = strSQL2 + " WHERE  t1.NENDO='" + dt.ToString("yyyy/MM/dd") + "' AND t1.TCD=" & MyReader1("tb1_TCD") & " AND t1.HCD=" & MyReader1("tb1_HCD")
                    strSQL2 = strSQL2 + " AND t1.DIV=1+26"
                    ' The previous follow-up reader is disposed before a new one is opened, so at
                    ' most one second reader is open alongside MyReader1.
                    If MyReader2 IsNot Nothing Then MyReader2.Dispose()
                    MyReader2 = dbj.ExecuteSql2(strSQL2)


                    ' sJYOY has indices 0 to 9 and maps position by position onto J0001, J0011 to
                    ' J0015 and J0017 to J0019. The loop presets indices 1 to 5, 7 and 8 to "0".
                    ' Index 0 holds the name text.
                    Dim sJYOY() As String
                    ReDim sJYOY(9)
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        sJYOY(k) = "0"
                    Next

                    ' Entries keep their start value ("0" for an amount) when there is no row or
                    ' the field is null, and are written as zero below.
                    If MyReader2.HasRows = True AndAlso MyReader2.Read() Then
                        ' Only the first row of the DIV 27 query is read. Any further rows are
                        ' ignored.
                        If Not IsDBNull(MyReader2("t1_J0001")) Then sJYOY(0) = MyReader2("t1_J0001")
                        If Not IsDBNull(MyReader2("t1_J0011")) Then sJYOY(1) = MyReader2("t1_J0011")
                        If Not IsDBNull(MyReader2("t1_J0012")) Then sJYOY(2) = MyReader2("t1_J0012")
                        If Not IsDBNull(MyReader2("t1_J0013")) Then sJYOY(3) = MyReader2("t1_J0013")
                        If Not IsDBNull(MyReader2("t1_J0014")) Then sJYOY(4) = MyReader2("t1_J0014")
                        If Not IsDBNull(MyReader2("t1_J0015")) Then sJYOY(5) = MyReader2("t1_J0015")
                        If Not IsDBNull(MyReader2("t1_J0017")) Then sJYOY(6) = MyReader2("t1_J0017")
                        If Not IsDBNull(MyReader2("t1_J0018")) Then sJYOY(7) = MyReader2("t1_J0018")
                        If Not IsDBNull(MyReader2("t1_J0019")) Then sJYOY(8) = MyReader2("t1_J0019")
                    End If
                    ' Second follow-up query, on JISY08F42A with the same year, prefecture and
                    ' insurer keys but no DIV filter.
                    strSQL2 = ""
                    strSQL2 = strSQL2 + "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    strSQL2 = strSQL2 + " FROM JISY08F42A As t1"
                    strSQL2 = strSQL2 + " WHERE  t1.NENDO='" + dt.ToString("yyyy/MM/dd") + "' AND t1.TCD=" & MyReader1("tb1_TCD") & " AND t1.HCD=" & MyReader1("tb1_HCD")
                    If MyReader2 IsNot Nothing Then MyReader2.Dispose()
                    MyReader2 = dbj.ExecuteSql2(strSQL2)
                    Dim sT2JYOY() As String
                    ' Indices 0 to 6 hold J3501 to J3505, J3508 and J3509, in that order. All
                    ' seven start at "0", so a missing row or null field becomes a zero amount.
                    ReDim sT2JYOY(7)
                    For k As Integer = 0 To 6
                        sT2JYOY(k) = "0"
                    Next
                    If MyReader2.HasRows = True AndAlso MyReader2.Read() Then
                        If Not IsDBNull(MyReader2("t1_J3501")) Then sT2JYOY(0) = MyReader2("t1_J3501")
                        If Not IsDBNull(MyReader2("t1_J3502")) Then sT2JYOY(1) = MyReader2("t1_J3502")
                        If Not IsDBNull(MyReader2("t1_J3503")) Then sT2JYOY(2) = MyReader2("t1_J3503")
                        If Not IsDBNull(MyReader2("t1_J3504")) Then sT2JYOY(3) = MyReader2("t1_J3504")
                        If Not IsDBNull(MyReader2("t1_J3505")) Then sT2JYOY(4) = MyReader2("t1_J3505")
                        If Not IsDBNull(MyReader2("t1_J3508")) Then sT2JYOY(5) = MyReader2("t1_J3508")
                        If Not IsDBNull(MyReader2("t1_J3509")) Then sT2JYOY(6) = MyReader2("t1_J3509")
                    End If
                    ' Named copies of both arrays, used as the sources for fields 48 and 85 to 99
                    ' below.
                    Dim strSDA1 As String = sJYOY(0)
                    Dim strSDA2 As String = sJYOY(1)
                    Dim strSDA3 As String = sJYOY(2)
                    Dim strSDA4 As String = sJYOY(3)
                    Dim strSDA5 As String = sJYOY(4)
                    Dim strSDA6 As String = sJYOY(5)
                    Dim strSDA7 As String = sJYOY(6)
                    Dim strSDA8 As String = sJYOY(7)
                    Dim strSDA9 As String = sJYOY(8)
                    Dim strT2SDA1 As String = sT2JYOY(0)
                    Dim strT2SDA2 As String = sT2JYOY(1)
                    Dim strT2SDA3 As String = sT2JYOY(2)
                    Dim strT2SDA4 As String = sT2JYOY(3)
                    Dim strT2SDA5 As String = sT2JYOY(4)
                    Dim strT2SDA6 As String = sT2JYOY(5)
                    Dim strT2SDA7 As String = sT2JYOY(6)

                    ' Each driving row takes the next column of JISYFDW. ReDim Preserve can only
                    ' grow the last dimension, so the field index stays first and the record
                    ' number second.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The header fields are the last two digits of the year, a two-digit
                    ' prefecture (7 gives "07"), a three-digit insurer (12 gives "012"), the
                    ' constant "06" and today's date as yyMMdd.
                    JISYFDW(0, OUTCNT) = Date.Parse(MyReader1("tb1_NENDO")).ToString("yy")   'ｹﾝｼﾞﾂ     1 1-2
                    JISYFDW(1, OUTCNT) = Val(MyReader1("tb1_TCD")).ToString("00")           '都道府県   2 3-4
                    JISYFDW(2, OUTCNT) = Val(MyReader1("tb1_HCD")).ToString("000")           '保険者番号          3 5-7
                    JISYFDW(3, OUTCNT) = "06"                                        'DATEKBN    4 8-9
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")               '交換情報識別番号     5  10-15
                    ' DIV of the insurer's 保険者マスタ row, fetched through Refer2 by HCD and TCD and
                    ' written as a plain integer with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyReader1("tb1_HCD") & " and TCD=" & MyReader1("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                         '空白                 6 16-99

                    ' Pads the name on the right with spaces to 10 bytes as counted by
                    ' modString.LenB. A value reported as 6 gets four spaces. A value at or above
                    ' 10 is passed through unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(MyReader1("tb1_J0001")) < 10, MyReader1("tb1_J0001") & New String(" ", 10 - modString.LenB(MyReader1("tb1_J0001"))), MyReader1("tb1_J0001"))   '保険者名称      48 264-273
                    ' Each amount becomes a sign character followed by 12 zero-padded digits of
                    ' its absolute value: 5678 gives "0000000005678" and -1234 gives
                    ' "-000000001234". Fields 77 to 84 take J0011 to J0015 and J0017 to J0019 from
                    ' the DIV 26 row.
                    JISYFDW(77, OUTCNT) = If(MyReader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(MyReader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(MyReader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(MyReader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(MyReader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting. A value of 0.12345 therefore
                    ' gives "0000000012345", and any fraction still left after scaling is rounded
                    ' off by the digit format.
                    JISYFDW(82, OUTCNT) = If(MyReader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(MyReader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(MyReader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(MyReader1("tb1_J0019"))).ToString("000000000000"))

                    ' Field 48 is the DIV 27 counterpart of field 47, padded the same way.
                    JISYFDW(48, OUTCNT) = If(modString.LenB(strSDA1) < 10, strSDA1 & New String(" ", 10 - modString.LenB(strSDA1)), strSDA1)
                    ' Fields 85 to 92 repeat the layout of fields 77 to 84 using the DIV 27
                    ' values. Each still holds "0" when the DIV 27 row or field was missing.
                    JISYFDW(85, OUTCNT) = If(strSDA2 >= 0, "0" & Math.Abs(Decimal.Parse(strSDA2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSDA2)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(strSDA3 >= 0, "0" & Math.Abs(Decimal.Parse(strSDA3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSDA3)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(strSDA4 >= 0, "0" & Math.Abs(Decimal.Parse(strSDA4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSDA4)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(strSDA5 >= 0, "0" & Math.Abs(Decimal.Parse(strSDA5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSDA5)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(strSDA6 >= 0, "0" & Math.Abs(Decimal.Parse(strSDA6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSDA6)).ToString("000000000000"))
                    ' Same 100000 scaling as field 82, applied to the DIV 27 value of J0017.
                    JISYFDW(90, OUTCNT) = If(strSDA7 >= 0, "0" & Math.Abs(Decimal.Parse(strSDA7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSDA7 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(strSDA8 >= 0, "0" & Math.Abs(Decimal.Parse(strSDA8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSDA8)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(strSDA9 >= 0, "0" & Math.Abs(Decimal.Parse(strSDA9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strSDA9)).ToString("000000000000"))
                    ' Fields 93 to 99 hold the seven JISY08F42A amounts in the same signed
                    ' 13-character form, with no scaling.
                    JISYFDW(93, OUTCNT) = If(strT2SDA1 >= 0, "0" & Math.Abs(Decimal.Parse(strT2SDA1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strT2SDA1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(strT2SDA2 >= 0, "0" & Math.Abs(Decimal.Parse(strT2SDA2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strT2SDA2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(strT2SDA3 >= 0, "0" & Math.Abs(Decimal.Parse(strT2SDA3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strT2SDA3)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(strT2SDA4 >= 0, "0" & Math.Abs(Decimal.Parse(strT2SDA4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strT2SDA4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(strT2SDA5 >= 0, "0" & Math.Abs(Decimal.Parse(strT2SDA5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strT2SDA5)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(strT2SDA6 >= 0, "0" & Math.Abs(Decimal.Parse(strT2SDA6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strT2SDA6)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(strT2SDA7 >= 0, "0" & Math.Abs(Decimal.Parse(strT2SDA7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(strT2SDA7)).ToString("000000000000"))


                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the failing step stays traceable.
            Throw New Exception("DJOY07045F06 " & ex.Message, ex)
        Finally
            ' Both readers are closed whether the loop finishes or throws. MyReader2 can still be
            ' open from the last row.
            If MyReader2 IsNot Nothing Then MyReader2.Dispose()
            If MyReader1 IsNot Nothing Then MyReader1.Dispose()
        End Try
        ' Reached only after the Try block finishes without an exception.
        DJOY07045F06 = True
    End Function

End Class
