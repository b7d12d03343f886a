' Collects settlement rows for one prefecture, and optionally one insurer, over a range of years,
' and appends each as a fixed-width record to the shared two-dimensional table JISYFDW. The main
' query picks DIV 26 rows of JISY08F31C. For each row, two follow-up queries fetch the DIV 27 row
' of the same table and the JISY08F32C row for the same NENDO, TCD and HCD. The three sources then
' fill separate column ranges of one record. OUTCNT is shared state: each record raises it by one
' and grows JISYFDW along its second dimension, so records from earlier calls stay in place.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The start and end years bound an inclusive BETWEEN on NENDO. The prefecture code is
    ''' required. An empty insurer code selects every insurer of that prefecture instead of
    ''' filtering by HCD. When the method returns at all it returns True, because any failure leaves
    ''' through the rethrow below.
    ''' </summary>
    Public Function DJOY07033F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim odrData As System.Data.Odbc.OdbcDataReader = Nothing
        Dim odrData2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL2 As String = ""
        ' Values are read below by these aliases. NENDO, TCD and HCD appear twice under the same
        ' alias names.
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0001 As tb1_J0001"
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        SQL += " from JISY08F31C As tb1 "
        ' The two branches differ only in the extra HCD equality test.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Rows must be DIV 26 and have a matching insurer in 保険者マスタ for the same TCD and HCD.
            ' Their 報告マスタ J_FPD flag must be 1, and HCD codes 901 through 914 are dropped. Single
            ' quotes in the year values are doubled so they cannot end the SQL literal early.
            SQL += " where " _
                                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                                    & "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                     & "  and   tb1.DIV=26" _
                                      & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                       & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' These are the same filters as the other branch, narrowed to the single insurer
            ' passed in.
            SQL += " where " _
                                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                                & "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                & "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                                & "   and   tb1.DIV=26" _
                                 & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                                   & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' Set first so the result is False until the loop finishes.
        DJOY07033F06 = False
        Try
            odrData = dbj.ExecuteSql2(SQL)
            ' With no matching rows the loop is skipped, nothing is appended, OUTCNT is unchanged
            ' and the method still returns True.
            If odrData.HasRows Then
                Do Until Not odrData.Read
                    ' NENDO is taken as a Date so the follow-up queries can match it exactly in
                    ' yyyy/MM/dd form.
                    Dim wNENDO As Date = odrData.Item("tb1_NENDO")

                    SQL2 = ""
                    SQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQL2 += " FROM JISY08F31C As t1"
                    SQL2 += " WHERE " _
                            & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & odrData.Item("tb1_TCD") _
                            & " AND t1.HCD=" & odrData.Item("tb1_HCD")
                    ' Selects the DIV 27 row (26 + 1) for the same year, prefecture and insurer,
                    ' which supplies the second set of J00xx values.
                    SQL2 += " AND t1.DIV=1+26"
                    ' The reader left open by the previous row's second query is closed before the
                    ' variable is reused.
                    If odrData2 IsNot Nothing Then odrData2.Dispose()
                    odrData2 = dbj.ExecuteSql2(SQL2)
                    ' Amount elements stay "0" when there is no companion row or a column is
                    ' NULL, and the formatting below writes zero.
                    Dim 減免特会決算(9) As String
                    ' The array has ten slots, 0 to 9. Slot 9 is never read, and slots 0 and 6 get
                    ' a value only from the query result.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        減免特会決算(k) = "0"
                    Next
                    ' Only the first matching row is read; any further matches are ignored.
                    If odrData2.HasRows AndAlso odrData2.Read() Then
                        If IsDBNull(odrData2.Item("t1_J0001")) = False Then
                            減免特会決算(0) = odrData2.Item("t1_J0001")
                        End If
                        If IsDBNull(odrData2.Item("t1_J0011")) = False Then
                            減免特会決算(1) = odrData2.Item("t1_J0011")
                        End If
                        If IsDBNull(odrData2.Item("t1_J0012")) = False Then
                            減免特会決算(2) = odrData2.Item("t1_J0012")
                        End If
                        If IsDBNull(odrData2.Item("t1_J0013")) = False Then
                            減免特会決算(3) = odrData2.Item("t1_J0013")
                        End If
                        If IsDBNull(odrData2.Item("t1_J0014")) = False Then
                            減免特会決算(4) = odrData2.Item("t1_J0014")
                        End If
                        If IsDBNull(odrData2.Item("t1_J0015")) = False Then
                            減免特会決算(5) = odrData2.Item("t1_J0015")
                        End If
                        If IsDBNull(odrData2.Item("t1_J0017")) = False Then
                            減免特会決算(6) = odrData2.Item("t1_J0017")
                        End If
                        If IsDBNull(odrData2.Item("t1_J0018")) = False Then
                            減免特会決算(7) = odrData2.Item("t1_J0018")
                        End If
                        If IsDBNull(odrData2.Item("t1_J0019")) = False Then
                            減免特会決算(8) = odrData2.Item("t1_J0019")
                        End If
                    End If


                    SQL2 = ""
                    SQL2 += "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    ' The second follow-up reads JISY08F32C for the same NENDO, TCD and HCD, with
                    ' no DIV filter.
                    SQL2 += " FROM JISY08F32C As t1"
                    SQL2 += " WHERE " _
                            & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & odrData.Item("tb1_TCD") _
                            & " AND t1.HCD=" & odrData.Item("tb1_HCD")
                    ' This disposes the DIV 27 reader before the variable takes the new one.
                    If odrData2 IsNot Nothing Then odrData2.Dispose()
                    odrData2 = dbj.ExecuteSql2(SQL2)
                    Dim 減免特会決算_2(7) As String
                    ' All seven slots start as "0", so a missing JISY08F32C row yields zero
                    ' amounts in columns 93 to 99.
                    For k As Integer = 0 To 6
                        減免特会決算_2(k) = "0"
                    Next
                    If odrData2.HasRows AndAlso odrData2.Read() Then
                        If IsDBNull(odrData2.Item("t1_J3501")) = False Then
                            減免特会決算_2(0) = odrData2.Item("t1_J3501")
                        End If
                        If IsDBNull(odrData2.Item("t1_J3502")) = False Then
                            減免特会決算_2(1) = odrData2.Item("t1_J3502")
                        End If
                        If IsDBNull(odrData2.Item("t1_J3503")) = False Then
                            減免特会決算_2(2) = odrData2.Item("t1_J3503")
                        End If
                        If IsDBNull(odrData2.Item("t1_J3504")) = False Then
                            減免特会決算_2(3) = odrData2.Item("t1_J3504")
                        End If
                        If IsDBNull(odrData2.Item("t1_J3505")) = False Then
                            減免特会決算_2(4) = odrData2.Item("t1_J3505")
                        End If
                        If IsDBNull(odrData2.Item("t1_J3508")) = False Then
                            減免特会決算_2(5) = odrData2.Item("t1_J3508")
                        End If
                        If IsDBNull(odrData2.Item("t1_J3509")) = False Then
                            減免特会決算_2(6) = odrData2.Item("t1_J3509")
                        End If
                    End If


                    ' Named copies of both arrays feed the formatting block, where each local maps
                    ' to one output column.
                    Dim wJ0001 As String = 減免特会決算(0)
                    Dim wJ0011 As String = 減免特会決算(1)
                    Dim wJ0012 As String = 減免特会決算(2)
                    Dim wJ0013 As String = 減免特会決算(3)
                    Dim wJ0014 As String = 減免特会決算(4)
                    Dim wJ0015 As String = 減免特会決算(5)
                    Dim wJ0017 As String = 減免特会決算(6)
                    Dim wJ0018 As String = 減免特会決算(7)
                    Dim wJ0019 As String = 減免特会決算(8)
                    Dim wJ3501 As String = 減免特会決算_2(0)
                    Dim wJ3502 As String = 減免特会決算_2(1)
                    Dim wJ3503 As String = 減免特会決算_2(2)
                    Dim wJ3504 As String = 減免特会決算_2(3)
                    Dim wJ3505 As String = 減免特会決算_2(4)
                    Dim wJ3508 As String = 減免特会決算_2(5)
                    Dim wJ3509 As String = 減免特会決算_2(6)


                    ' OUTCNT is shared across calls. After the increment it is the index of the
                    ' record about to be written.
                    OUTCNT += 1
                    ' ReDim Preserve can resize only the last dimension, so the field position (0
                    ' to 200) is the fixed first index and records grow along the second. Earlier
                    ' records keep their values.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' This keeps two digits of the year; for example, a NENDO in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(odrData.Item("tb1_NENDO")).ToString("yy")
                    ' Val drops the text form and "00" or "000" pads with zeros, so TCD 1 becomes
                    ' "01" and HCD 7 becomes "007".
                    JISYFDW(1, OUTCNT) = Val(odrData.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(odrData.Item("tb1_HCD")).ToString("000")
                    ' Every record written by this method carries the constant "06" in column 3.
                    JISYFDW(3, OUTCNT) = "06"
                    ' This is the run date, not NENDO, so rerunning on another day changes column
                    ' 4.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup filters by HCD and TCD and keeps one digit. A non-numeric result
                    ' becomes "0" through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odrData.Item("tb1_HCD") & " and TCD=" & odrData.Item("tb1_TCD"))).ToString("0")
                    ' Column 6 is a blank run of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Text shorter than 10 by LenB is padded with spaces to 10; "ABC" becomes
                    ' "ABC" plus seven spaces. Text of 10 or more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(odrData.Item("tb1_J0001")) < 10, odrData.Item("tb1_J0001") & New String(" ", 10 - LenB(odrData.Item("tb1_J0001"))), odrData.Item("tb1_J0001"))
                    ' Each amount becomes 13 characters: a sign slot ("0" when the value is at
                    ' least 0, "-" when negative) and then the absolute value as 12 zero-padded
                    ' digits. For example, 1234 gives "0000000001234", -1234 gives
                    ' "-000000001234", and 0 gives thirteen zeros.
                    JISYFDW(77, OUTCNT) = If(odrData.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(odrData.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(odrData.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(odrData.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(odrData.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 1.5 becomes 150000 and is
                    ' written "0000000150000". Without the scale, any fraction would be lost to
                    ' the integer-only format.
                    JISYFDW(82, OUTCNT) = If(odrData.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(odrData.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(odrData.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odrData.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Column 48 is the same 10-width padding as column 47, applied to the DIV 27
                    ' row's J0001.
                    JISYFDW(48, OUTCNT) = If(LenB(wJ0001) < 10, wJ0001 & New String(" ", 10 - LenB(wJ0001)), wJ0001)
                    ' The DIV 27 values are held as strings. The >= 0 test converts them to
                    ' numbers at run time, and the text form "0" set as the default passes it and
                    ' formats as zero.
                    JISYFDW(85, OUTCNT) = If(wJ0011 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wJ0012 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wJ0013 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wJ0014 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wJ0015 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"))
                    ' This applies the same ×100000 scaling as column 82, so the J0017 value from
                    ' both DIV rows lands in the same form.
                    JISYFDW(90, OUTCNT) = If(wJ0017 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wJ0018 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(wJ0019 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"))

                    ' Columns 93 to 99 come from JISY08F32C, in the order J3501 to J3505, then
                    ' J3508 and J3509.
                    JISYFDW(93, OUTCNT) = If(wJ3501 >= 0, "0" & Math.Abs(Decimal.Parse(wJ3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ3501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wJ3502 >= 0, "0" & Math.Abs(Decimal.Parse(wJ3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(wJ3503 >= 0, "0" & Math.Abs(Decimal.Parse(wJ3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wJ3504 >= 0, "0" & Math.Abs(Decimal.Parse(wJ3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wJ3505 >= 0, "0" & Math.Abs(Decimal.Parse(wJ3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wJ3508 >= 0, "0" & Math.Abs(Decimal.Parse(wJ3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wJ3509 >= 0, "0" & Math.Abs(Decimal.Parse(wJ3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ3509)).ToString("000000000000"))
                Loop
            End If


        Catch ex As Exception
            ' The exception is rethrown with the method name prefixed to its message, and the
            ' original is kept as InnerException. Records appended before the failure stay in
            ' JISYFDW, and OUTCNT already counts them.
            Throw New Exception("DJOY07033F06 " + ex.Message, ex)
        Finally
            ' This runs on success and failure alike, so neither reader stays open. The follow-up
            ' reader is closed first, and the main reader last.
            If odrData2 IsNot Nothing Then odrData2.Dispose()
            If odrData IsNot Nothing Then
                odrData.Dispose()
            End If
        End Try
        ' This is reached only when every selected row was appended without error.
        DJOY07033F06 = True

    End Function

End Class
