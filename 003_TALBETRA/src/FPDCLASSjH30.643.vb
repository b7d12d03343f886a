' Builds FPD records (type "06") from the DIV 26 rows of JISY08F31D for a year range, a prefecture
' and an optional insurer, appending one column per record to the JISYFDW array. Each selected row
' drives two detail queries: the DIV 27 row of the same table for the same date, prefecture and
' insurer, and the matching row of JISY08F32D. The header fields 0–6 and the data fields 47–48 and
' 77–99 are written as fixed-width text. JISYFDW and OUTCNT live outside the method, so records
' pile up across calls and a caller reads columns up to the final OUTCNT.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every selected row has been written; any failure surfaces as an exception
    ''' rather than as a False result.
    ''' </summary>
    Public Function DJOY07034F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        DJOY07034F06 = False

        Dim dbReader1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim dbReader2 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim strSQL1 As String = ""
        Dim strSQL2 As String = ""

        ' The main query picks the rows that become records; the detail queries later reuse each
        ' row's NENDO, TCD and HCD as their keys.
        strSQL1 = "Select "

        strSQL1 = strSQL1 & " tb1.NENDO As tb1_NENDO"
        strSQL1 = strSQL1 & ", tb1.TCD As tb1_TCD"
        strSQL1 = strSQL1 & ", tb1.HCD As tb1_HCD"
        strSQL1 = strSQL1 & ", tb1.J0001 As tb1_J0001"
        strSQL1 = strSQL1 & ", tb1.J0011 As tb1_J0011"
        strSQL1 = strSQL1 & ", tb1.J0012 As tb1_J0012"
        strSQL1 = strSQL1 & ", tb1.J0013 As tb1_J0013"
        strSQL1 = strSQL1 & ", tb1.J0014 As tb1_J0014"
        strSQL1 = strSQL1 & ", tb1.J0015 As tb1_J0015"
        strSQL1 = strSQL1 & ", tb1.J0017 As tb1_J0017"
        strSQL1 = strSQL1 & ", tb1.J0018 As tb1_J0018"
        strSQL1 = strSQL1 & ", tb1.J0019 As tb1_J0019"

        strSQL1 = strSQL1 & ", tb1.NENDO  As tb1_NENDO "
        strSQL1 = strSQL1 & ", tb1.TCD  As tb1_TCD "
        strSQL1 = strSQL1 & ", tb1.HCD  As tb1_HCD "
        strSQL1 = strSQL1 & " from JISY08F31D As tb1 "

        ' An empty insurer number means every qualifying insurer of the prefecture. The prefecture
        ' code is passed through Val, so "13" and "013" both become 13, and an empty one becomes
        ' 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row qualifies only if its insurer is in 保険者マスタ under the same prefecture, its
            ' 報告マスタ entry has J_FPD = 1, and HCD is not one of '901' to '914'.
            strSQL1 = strSQL1 & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "  and   tb1.DIV=26" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ" _
                     & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as above, with the insurer number also narrowed through Val to one HCD.
            strSQL1 = strSQL1 & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                & "   and   tb1.DIV=26" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ" _
                     & " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        Try
            ' Rows are read forward only, and each one adds one record.
            dbReader1 = dbj.ExecuteSql2(strSQL1)
            If dbReader1.HasRows = True Then
                Do While dbReader1.Read
                    ' NENDO is read as a Date so the detail queries can match it in the yyyy/MM/dd
                    ' text form; 2019-04-01 becomes '2019/04/01'.
                    Dim u年度 As Date = dbReader1("tb1_NENDO")

                    'その１　第１表
                    strSQL2 = ""
                    ' This row has the same columns as the main row, but it comes from the DIV 27
                    ' record instead of the DIV 26 one.
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & " FROM JISY08F31D As t1"
                    strSQL2 = strSQL2 & " WHERE  t1.NENDO='" & u年度.ToString("yyyy/MM/dd") & "'" _
                         & " AND t1.TCD=" & dbReader1("tb1_TCD") _
                         & " AND t1.HCD=" & dbReader1("tb1_HCD")
                    ' 1+26 evaluates to DIV 27 in SQL.
                    strSQL2 = strSQL2 & " AND t1.DIV=1+26"
                    ' The reader from the previous query or loop pass is released before the next
                    ' query replaces it.
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = dbj.ExecuteSql2(strSQL2)
                    ' A slot keeps its start value when there is no matching row or the column is null.
                    Dim t1ary(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        t1ary(k) = "0"
                    Next
                    ' Only the first matching row is used, and any later rows for the same key are
                    ' ignored.
                    If dbReader2.HasRows = True AndAlso dbReader2.Read() Then
                        If IsDBNull(dbReader2("t1_J0001")) = False Then t1ary(0) = dbReader2("t1_J0001")
                        If IsDBNull(dbReader2("t1_J0011")) = False Then t1ary(1) = dbReader2("t1_J0011")
                        If IsDBNull(dbReader2("t1_J0012")) = False Then t1ary(2) = dbReader2("t1_J0012")
                        If IsDBNull(dbReader2("t1_J0013")) = False Then t1ary(3) = dbReader2("t1_J0013")
                        If IsDBNull(dbReader2("t1_J0014")) = False Then t1ary(4) = dbReader2("t1_J0014")
                        If IsDBNull(dbReader2("t1_J0015")) = False Then t1ary(5) = dbReader2("t1_J0015")
                        If IsDBNull(dbReader2("t1_J0017")) = False Then t1ary(6) = dbReader2("t1_J0017")
                        If IsDBNull(dbReader2("t1_J0018")) = False Then t1ary(7) = dbReader2("t1_J0018")
                        If IsDBNull(dbReader2("t1_J0019")) = False Then t1ary(8) = dbReader2("t1_J0019")
                    End If

                    'その２　第３表
                    strSQL2 = ""
                    ' Table-3 values come from JISY08F32D, which is matched on date, prefecture
                    ' and insurer with no DIV filter.
                    strSQL2 = strSQL2 & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    strSQL2 = strSQL2 & " FROM JISY08F32D As t1"
                    strSQL2 = strSQL2 & " WHERE  t1.NENDO='" & u年度.ToString("yyyy/MM/dd") & "'" _
                         & " AND t1.TCD=" & dbReader1("tb1_TCD") _
                         & " AND t1.HCD=" & dbReader1("tb1_HCD")
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = dbj.ExecuteSql2(strSQL2)
                    ' All seven used slots start at "0", so a missing JISY08F32D row writes
                    ' thirteen zeros into fields 93–99.
                    Dim t3ary(7) As String
                    For k As Integer = 0 To 6
                        t3ary(k) = "0"
                    Next
                    If dbReader2.HasRows = True AndAlso dbReader2.Read() Then
                        If IsDBNull(dbReader2("t1_J3501")) = False Then t3ary(0) = dbReader2("t1_J3501")
                        If IsDBNull(dbReader2("t1_J3502")) = False Then t3ary(1) = dbReader2("t1_J3502")
                        If IsDBNull(dbReader2("t1_J3503")) = False Then t3ary(2) = dbReader2("t1_J3503")
                        If IsDBNull(dbReader2("t1_J3504")) = False Then t3ary(3) = dbReader2("t1_J3504")
                        If IsDBNull(dbReader2("t1_J3505")) = False Then t3ary(4) = dbReader2("t1_J3505")
                        If IsDBNull(dbReader2("t1_J3508")) = False Then t3ary(5) = dbReader2("t1_J3508")
                        If IsDBNull(dbReader2("t1_J3509")) = False Then t3ary(6) = dbReader2("t1_J3509")
                    End If

                    Dim t1_0001 = t1ary(0)
                    Dim t1_0011 = t1ary(1)
                    Dim t1_0012 = t1ary(2)
                    Dim t1_0013 = t1ary(3)
                    Dim t1_0014 = t1ary(4)
                    Dim t1_0015 = t1ary(5)
                    Dim t1_0017 = t1ary(6)
                    Dim t1_0018 = t1ary(7)
                    Dim t1_0019 = t1ary(8)

                    Dim t3_3501 = t3ary(0)
                    Dim t3_3502 = t3ary(1)
                    Dim t3_3503 = t3ary(2)
                    Dim t3_3504 = t3ary(3)
                    Dim t3_3505 = t3ary(4)
                    Dim t3_3508 = t3ary(5)
                    Dim t3_3509 = t3ary(6)

                    ' The counter moves first and the new record is written at the new OUTCNT, so
                    ' index OUTCNT always holds the latest record.
                    OUTCNT = OUTCNT + 1
                    ' Preserve lets only the last dimension grow, so every record has 201 field
                    ' slots (0–200) and earlier records are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' This gives a two-digit year from NENDO; a date in 2019 becomes "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader1("tb1_NENDO")).ToString("yy")
                    ' Prefecture code padded to two digits: 1 becomes "01".
                    JISYFDW(1, OUTCNT) = Val(dbReader1("tb1_TCD")).ToString("00")
                    ' Insurer code padded to three digits: 7 becomes "007", while 1234 stays
                    ' "1234".
                    JISYFDW(2, OUTCNT) = Val(dbReader1("tb1_HCD")).ToString("000")
                    '06:FPD
                    JISYFDW(3, OUTCNT) = "06"
                    ' Creation date is the run day as yyMMdd, so reruns on different days give
                    ' different field 4 values.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    ' The insurer's DIV is looked up by HCD and TCD and written with no padding, so
                    ' a value of 10 or more takes two characters.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD" & "=" & dbReader1("tb1_HCD") & " and TCD=" & dbReader1("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces of filler.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    '★データ（法別経由構成)
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader1("tb1_J0001")) < 10, dbReader1("tb1_J0001") & New String(" ", 10 - LenB(dbReader1("tb1_J0001"))), dbReader1("tb1_J0001"))
                    ' Each number field is a sign character and then twelve digits: "0" for zero
                    ' or positive, "-" for negative, followed by the absolute value. For example
                    ' -4500 becomes "-000000004500" and 45 becomes "0000000000045". Values of 13
                    ' or more digits are not cut, so the field grows.
                    JISYFDW(77, OUTCNT) = If(dbReader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbReader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as whole digits: 1.5 becomes 150000 and then "0000000150000". Any
                    ' digits beyond five decimals are lost in the twelve-digit format.
                    JISYFDW(82, OUTCNT) = If(dbReader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dbReader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0019"))).ToString("000000000000"))

                    ' Fields 48 and 85–92 repeat the layout of 47 and 77–84, using the DIV 27
                    ' values in place of the main row's values.
                    JISYFDW(48, OUTCNT) = If(LenB(t1_0001) < 10, t1_0001 & New String(" ", 10 - LenB(t1_0001)), t1_0001)
                    JISYFDW(85, OUTCNT) = If(t1_0011 >= 0, "0" & Math.Abs(Decimal.Parse(t1_0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(t1_0012 >= 0, "0" & Math.Abs(Decimal.Parse(t1_0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(t1_0013 >= 0, "0" & Math.Abs(Decimal.Parse(t1_0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t1_0014 >= 0, "0" & Math.Abs(Decimal.Parse(t1_0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t1_0015 >= 0, "0" & Math.Abs(Decimal.Parse(t1_0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_0015)).ToString("000000000000"))
                    ' The same ×100000 scaling as field 82 applies to this J0017 value.
                    JISYFDW(90, OUTCNT) = If(t1_0017 >= 0, "0" & Math.Abs(Decimal.Parse(t1_0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t1_0018 >= 0, "0" & Math.Abs(Decimal.Parse(t1_0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(t1_0019 >= 0, "0" & Math.Abs(Decimal.Parse(t1_0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_0019)).ToString("000000000000"))

                    ' Fields 93–99 hold the JISY08F32D values in the same signed
                    ' thirteen-character form.
                    JISYFDW(93, OUTCNT) = If(t3_3501 >= 0, "0" & Math.Abs(Decimal.Parse(t3_3501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_3501)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t3_3502 >= 0, "0" & Math.Abs(Decimal.Parse(t3_3502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_3502)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(t3_3503 >= 0, "0" & Math.Abs(Decimal.Parse(t3_3503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_3503)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t3_3504 >= 0, "0" & Math.Abs(Decimal.Parse(t3_3504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_3504)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t3_3505 >= 0, "0" & Math.Abs(Decimal.Parse(t3_3505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_3505)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(t3_3508 >= 0, "0" & Math.Abs(Decimal.Parse(t3_3508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_3508)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t3_3509 >= 0, "0" & Math.Abs(Decimal.Parse(t3_3509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_3509)).ToString("000000000000"))

                    '----データ　終わり----

                Loop
            End If
        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner exception, so the failing query or conversion can still be traced.
            Throw New Exception("DJOY07034F06 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure, releasing whichever detail reader is still
            ' open and then the main reader.
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
            If dbReader1 IsNot Nothing Then
                dbReader1.Dispose()
            End If
        End Try

        ' Only reached when the loop completes without an exception.
        DJOY07034F06 = True

    End Function

End Class
