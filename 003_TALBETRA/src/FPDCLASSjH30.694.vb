' Builds fixed-width output records from JISY08F41C rows for one prefecture code over a range of
' years, optionally narrowed to one insurer code. For each selected DIV 35 row, a second query
' fetches the matching DIV 36 row from the same table, and a third fetches the matching JISY08F42C
' row. Both lookups use that row's NENDO, TCD and HCD as keys. The three sources are formatted
' into one column of the shared two-dimensional JISYFDW array, and OUTCNT grows by one for each
' selected row. Readers come from dbj and are disposed in the Finally block whatever the outcome.
Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row is appended, including when the query finds none. Any
    ''' failure is rethrown instead, so a caller never receives False. g開始年度 and g終了年度 are inclusive
    ''' bounds on NENDO.
    ''' </summary>
    Public Function DJOY07043F08(g開始年度 As String, g終了年度 As String,
                                gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dbReader walks the outer DIV 35 rows. dbReader2 is reused for each inner lookup and is
        ' disposed before every reassignment and again in Finally.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim dbReader2 As Odbc.OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim hsql As String = ""
        ' Holds the outer row's NENDO as a DateTime so both inner queries can match it in
        ' yyyy/MM/dd text form.
        Dim KANRENDO As DateTime


        SQLtxt = "Select "
        SQLtxt += " tb1.NENDO As tb1_NENDO"
        SQLtxt += ", tb1.TCD As tb1_TCD"
        SQLtxt += ", tb1.HCD As tb1_HCD"
        SQLtxt += ", tb1.J0001 As tb1_J0001"
        SQLtxt += ", tb1.J0011 As tb1_J0011"
        SQLtxt += ", tb1.J0012 As tb1_J0012"
        SQLtxt += ", tb1.J0013 As tb1_J0013"
        SQLtxt += ", tb1.J0014 As tb1_J0014"
        SQLtxt += ", tb1.J0015 As tb1_J0015"
        SQLtxt += ", tb1.J0017 As tb1_J0017"
        SQLtxt += ", tb1.J0018 As tb1_J0018"
        SQLtxt += ", tb1.J0019 As tb1_J0019"


        SQLtxt += ", tb1.NENDO  As tb1_NENDO "
        SQLtxt += ", tb1.TCD  As tb1_TCD "
        SQLtxt += ", tb1.HCD  As tb1_HCD "


        SQLtxt += " from JISY08F41C As tb1 "

        ' An empty insurer number selects every insurer in the prefecture; otherwise only that HCD
        ' is selected. Both branches otherwise apply the same filters: DIV 35, the TCD and HCD
        ' pair present in 保険者マスタ, J_FPD equal to 1 in 報告マスタ, and HCD outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLtxt += " where "
            ' Quotes in the year strings are doubled before being spliced into the literal, so a
            ' value such as 20'23 appears as '20''23' in the SQL text.
            SQLtxt += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            SQLtxt += "   and   tb1.TCD=" & ToSqlInteger2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            SQLtxt += "  and   tb1.DIV=35" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            SQLtxt += " where "
            SQLtxt += " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            SQLtxt += "   and   tb1.TCD=" & ToSqlInteger2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            SQLtxt += "   and   tb1.HCD=" & ToSqlInteger2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
            SQLtxt += "   and   tb1.DIV=35" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and " &
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Starts as False and is set to True only after the Try completes without throwing.
        DJOY07043F08 = False
        Try
            dbReader = dbj.ExecuteSql2(SQLtxt)

            If dbReader.HasRows = True Then

                While dbReader.Read = True

                    KANRENDO = dbReader.Item("tb1_NENDO")

                    hsql = ""
                    hsql += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    hsql += " FROM JISY08F41C As t1"
                    hsql += " WHERE "
                    hsql += " t1.NENDO='" & KANRENDO.ToString("yyyy/MM/dd") & "'"
                    hsql += " AND t1.TCD=" & dbReader!tb1_TCD
                    hsql += " AND t1.HCD=" & dbReader!tb1_HCD
                    ' The companion row differs from the outer row only in DIV, 36 instead of 35,
                    ' with the same year, prefecture and insurer.
                    hsql += " AND t1.DIV=1+35"

                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = dbj.ExecuteSql2(hsql)
                    ' Only slots 0 to 8 are used. A missing row or a NULL column leaves its slot
                    ' at its start value ("0" for an amount).
                    Dim AA(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        AA(k) = "0"
                    Next
                    ' Only the first returned row is read; any further rows with the same keys are
                    ' ignored.
                    If dbReader2.HasRows = True AndAlso dbReader2.Read() Then
                        If IsDBNull(dbReader2.Item("t1_J0001")) = False Then
                            AA(0) = dbReader2.Item("t1_J0001")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J0011")) = False Then
                            AA(1) = dbReader2.Item("t1_J0011")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J0012")) = False Then
                            AA(2) = dbReader2.Item("t1_J0012")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J0013")) = False Then
                            AA(3) = dbReader2.Item("t1_J0013")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J0014")) = False Then
                            AA(4) = dbReader2.Item("t1_J0014")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J0015")) = False Then
                            AA(5) = dbReader2.Item("t1_J0015")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J0017")) = False Then
                            AA(6) = dbReader2.Item("t1_J0017")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J0018")) = False Then
                            AA(7) = dbReader2.Item("t1_J0018")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J0019")) = False Then
                            AA(8) = dbReader2.Item("t1_J0019")
                        End If
                    End If


                    hsql = ""
                    ' JISY08F42C is matched on year, prefecture and insurer only, with no DIV
                    ' condition.
                    hsql += "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    hsql += " FROM JISY08F42C As t1"
                    hsql += " WHERE "
                    hsql += " t1.NENDO='" & KANRENDO.ToString("yyyy/MM/dd") & "'"
                    hsql += " AND t1.TCD=" & dbReader!tb1_TCD
                    hsql += " AND t1.HCD=" & dbReader!tb1_HCD

                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = dbj.ExecuteSql2(hsql)
                    ' All seven amounts default to "0", so a missing JISY08F42C row yields
                    ' zero-valued fields 93 to 99.
                    Dim BB(7) As String
                    For k As Integer = 0 To 6
                        BB(k) = "0"
                    Next
                    If dbReader2.HasRows = True AndAlso dbReader2.Read() Then
                        If IsDBNull(dbReader2.Item("t1_J4501")) = False Then
                            BB(0) = dbReader2.Item("t1_J4501")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J4502")) = False Then
                            BB(1) = dbReader2.Item("t1_J4502")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J4503")) = False Then
                            BB(2) = dbReader2.Item("t1_J4503")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J4504")) = False Then
                            BB(3) = dbReader2.Item("t1_J4504")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J4505")) = False Then
                            BB(4) = dbReader2.Item("t1_J4505")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J4508")) = False Then
                            BB(5) = dbReader2.Item("t1_J4508")
                        End If
                        If IsDBNull(dbReader2.Item("t1_J4509")) = False Then
                            BB(6) = dbReader2.Item("t1_J4509")
                        End If
                    End If


                    ' v0 to v8 come from the DIV 36 row and v9 to v15 from JISY08F42C; they fill
                    ' field 48 and fields 85 to 99 below.
                    Dim v0 As String = AA(0)
                    Dim v1 As String = AA(1)
                    Dim v2 As String = AA(2)
                    Dim v3 As String = AA(3)
                    Dim v4 As String = AA(4)
                    Dim v5 As String = AA(5)
                    Dim v6 As String = AA(6)
                    Dim v7 As String = AA(7)
                    Dim v8 As String = AA(8)


                    Dim v9 As String = BB(0)
                    Dim v10 As String = BB(1)
                    Dim v11 As String = BB(2)
                    Dim v12 As String = BB(3)
                    Dim v13 As String = BB(4)
                    Dim v14 As String = BB(5)
                    Dim v15 As String = BB(6)

                    ' OUTCNT is not reset here, so each record is appended after whatever the
                    ' array already holds. It is incremented before use, so when it starts at 0
                    ' the first record lands in column 1 and column 0 is left unwritten.
                    OUTCNT += 1

                    ' ReDim Preserve can only change the last dimension, so records are columns.
                    ' The field index stays fixed at 0 to 200 and only the OUTCNT dimension grows.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO; for example, a NENDO in 2023 gives "23".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dbReader("tb1_NENDO")).ToString("yy") '年度
                    ' Val followed by the "00" format zero-pads, so TCD 1 gives "01". HCD is
                    ' padded the same way to three digits, so HCD 5 gives "005".
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")         'TCD
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")         'HCD
                    JISYFDW(3, OUTCNT) = "08"
                    ' Today's date as six digits (year, month, day), taken from the clock rather
                    ' than from the data.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")
                    ' The DIV is looked up by HCD and TCD and written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader!tb1_HCD & " and TCD=" & dbReader!tb1_TCD)).ToString("0")
                    ' Field 6 is a block of 84 spaces. Fields 7 to 46 and the other gaps are not
                    ' set by this function.
                    JISYFDW(6, OUTCNT) = Space(84)


                    ' Padded with trailing spaces until LenB reaches 10. A value whose LenB is
                    ' already 10 or more is written unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader!tb1_J0001 & New String(" "c, 10 - LenB(dbReader("tb1_J0001"))), dbReader!tb1_J0001)

                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative), then the absolute value in 12 digits. For
                    ' example, -1234 gives "-000000001234" and 1234 gives "0000000001234".
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become whole digits; for example, 1.5 gives "0000000150000".
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"))
                    ' The DIV 36 values follow the same layouts: J0001 goes in field 48 and the
                    ' amounts in 85 to 92, with the J0017 value in field 90 scaled by 100000.
                    JISYFDW(48, OUTCNT) = If(LenB(v0) < 10, v0 & New String(" "c, 10 - LenB(v0)), v0)
                    JISYFDW(85, OUTCNT) = If(v1 >= 0, "0" & Math.Abs(Decimal.Parse(v1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(v2 >= 0, "0" & Math.Abs(Decimal.Parse(v2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(v3 >= 0, "0" & Math.Abs(Decimal.Parse(v3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(v4 >= 0, "0" & Math.Abs(Decimal.Parse(v4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(v5 >= 0, "0" & Math.Abs(Decimal.Parse(v5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v5)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(v6 >= 0, "0" & Math.Abs(Decimal.Parse(v6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v6 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(v7 >= 0, "0" & Math.Abs(Decimal.Parse(v7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(v8 >= 0, "0" & Math.Abs(Decimal.Parse(v8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v8)).ToString("000000000000"))
                    ' The JISY08F42C amounts take fields 93 to 99 in the order J4501 to J4505,
                    ' J4508, J4509.
                    JISYFDW(93, OUTCNT) = If(v9 >= 0, "0" & Math.Abs(Decimal.Parse(v9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v9)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(v10 >= 0, "0" & Math.Abs(Decimal.Parse(v10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v10)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(v11 >= 0, "0" & Math.Abs(Decimal.Parse(v11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v11)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(v12 >= 0, "0" & Math.Abs(Decimal.Parse(v12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v12)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(v13 >= 0, "0" & Math.Abs(Decimal.Parse(v13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v13)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(v14 >= 0, "0" & Math.Abs(Decimal.Parse(v14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v14)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(v15 >= 0, "0" & Math.Abs(Decimal.Parse(v15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v15)).ToString("000000000000"))

                End While

            End If
        Catch ex As Exception

            ' The original exception is kept as InnerException. The message is prefixed with the
            ' function name so a caller can tell which record builder failed.
            Throw New Exception("DJOY07043F08 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and on failure; dbReader2 may still hold the
            ' last inner query's reader.
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If

        End Try
        ' Reached only when no exception escaped the Try.
        DJOY07043F08 = True

    End Function

End Class
