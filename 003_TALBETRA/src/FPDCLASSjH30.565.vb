' Builds fixed-width output records in the shared JISYFDW array, one for each DIV 26 row of
' JISY08F21E that matches the requested year range, prefecture and optional insurer. For each such
' row it runs two more queries keyed on the same NENDO, TCD and HCD: one on JISY08F21E with DIV 27
' and one on JISY08F22E. It also looks up the insurer's DIV in 保険者マスタ through Refer2. Amounts from
' these sources become 13-character signed, zero-padded fields, and J0001 text becomes
' space-padded 10-unit fields. Records are appended by raising the shared counter OUTCNT, so
' callers set up OUTCNT and JISYFDW before the call and read them after it.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The start and end year strings bound an inclusive BETWEEN on NENDO. The prefecture and
    ''' insurer numbers go through Val, so "13" becomes 13 and non-numeric text becomes 0. An empty
    ''' insurer number drops the HCD filter and takes every insurer of the prefecture. The Catch
    ''' rethrows, so a caller gets either True or an exception, never False.
    ''' </summary>
    Public Function DJOY07024F06(g開始年度 As String, g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQL As String = ""
        Dim READDR As OdbcDataReader = Nothing
        Dim READDR2 As OdbcDataReader = Nothing
        Dim TMPACCOUNT As String = ""
        ' WW_JISY holds the DIV 27 values of the current outer row and WW_JI22Y holds its
        ' JISY08F22E values; both are rebuilt for every outer row.
        Dim WW_JISY() As String
        Dim WW_JI22Y() As String

        ' Columns are read later by their tb1_ aliases, so renaming an alias means changing the
        ' matching READDR lookups too.
        SQL = "Select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"
        SQL &= ", tb1.J0001 As tb1_J0001"
        SQL &= ", tb1.J0011 As tb1_J0011"
        SQL &= ", tb1.J0012 As tb1_J0012"
        SQL &= ", tb1.J0013 As tb1_J0013"
        SQL &= ", tb1.J0014 As tb1_J0014"
        SQL &= ", tb1.J0015 As tb1_J0015"
        SQL &= ", tb1.J0017 As tb1_J0017"
        SQL &= ", tb1.J0018 As tb1_J0018"
        SQL &= ", tb1.J0019 As tb1_J0019"
        SQL &= ", tb1.NENDO  As tb1_NENDO "
        SQL &= ", tb1.TCD  As tb1_TCD "
        SQL &= ", tb1.HCD  As tb1_HCD "
        SQL &= " from JISY08F21E As tb1 "
        ' A row is kept only when its insurer exists in 保険者マスタ for the same prefecture, its J_FPD
        ' flag in 報告マスタ is 1, and HCD is none of 901 to 914. In the year strings, single quotes
        ' are doubled; the numbers are inserted as Val results and carry no quotes.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & "  tb1.DIV=26" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as above, with HCD fixed to the Val of the insurer number, so "012" is
            ' matched as 12.
            SQL &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " & " and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " & " and " & "  tb1.DIV=26" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY07024F06 = False

        Try
            ' The outer reader stays open for the whole loop while the lookups below open their
            ' own readers.
            READDR = dbj.ExecuteSql2(SQL)
            ' With no matching rows nothing is appended, and the function still returns True.
            If (READDR.HasRows) Then
                While READDR.Read
                    ' NENDO is read as a date and written back as yyyy/MM/dd text to key the
                    ' lookups. A NENDO of 1 April 2021 is matched as '2021/04/01'.
                    Dim WT_NENDO As Date = CDate(READDR("tb1_NENDO"))
                    TMPACCOUNT = ""
                    TMPACCOUNT = TMPACCOUNT & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    TMPACCOUNT = TMPACCOUNT & " FROM JISY08F21E As t1"
                    ' TCD and HCD are inlined from the outer row as read, with no quotes.
                    TMPACCOUNT = TMPACCOUNT & " WHERE " & " t1.NENDO='" & WT_NENDO.ToString("yyyy/MM/dd") & "' AND " & "t1.TCD=" & READDR("tb1_TCD") & " AND " & "t1.HCD=" & READDR("tb1_HCD")

                    ' 1+26 is 27, which selects the companion row for the same year, prefecture
                    ' and insurer.
                    TMPACCOUNT = TMPACCOUNT & " AND t1.DIV=1+26"
                    ' The previous lookup reader is disposed before the variable takes a new one,
                    ' so at most one lookup reader is open beside the outer reader.
                    If READDR2 IsNot Nothing Then READDR2.Dispose()
                    READDR2 = dbj.ExecuteSql2(TMPACCOUNT)

                    ' ReDim gives a fresh array for every insurer row, so a missing or NULL
                    ' lookup value leaves the start value ("0" for an amount) rather than the
                    ' previous insurer's value. Ten slots are made, but only 0 to 8 are filled.
                    ReDim WW_JISY(9)
                    ' Slot 0 holds the J0001 text and is not preset, so it stays Nothing when the
                    ' DIV 27 row or that column is missing.
                    For k As Integer = 1 To 8
                        WW_JISY(k) = "0"
                    Next
                    ' Only the first matching row is read; any further rows are ignored.
                    If READDR2.HasRows AndAlso READDR2.Read() Then
                        If Not IsDBNull(READDR2("t1_J0001")) Then
                            WW_JISY(0) = READDR2("t1_J0001")
                        End If
                        If Not IsDBNull(READDR2("t1_J0011")) Then
                            WW_JISY(1) = READDR2("t1_J0011")
                        End If
                        If Not IsDBNull(READDR2("t1_J0012")) Then
                            WW_JISY(2) = READDR2("t1_J0012")
                        End If
                        If Not IsDBNull(READDR2("t1_J0013")) Then
                            WW_JISY(3) = READDR2("t1_J0013")
                        End If
                        If Not IsDBNull(READDR2("t1_J0014")) Then
                            WW_JISY(4) = READDR2("t1_J0014")
                        End If
                        If Not IsDBNull(READDR2("t1_J0015")) Then
                            WW_JISY(5) = READDR2("t1_J0015")
                        End If
                        If Not IsDBNull(READDR2("t1_J0017")) Then
                            WW_JISY(6) = READDR2("t1_J0017")
                        End If
                        If Not IsDBNull(READDR2("t1_J0018")) Then
                            WW_JISY(7) = READDR2("t1_J0018")
                        End If
                        If Not IsDBNull(READDR2("t1_J0019")) Then
                            WW_JISY(8) = READDR2("t1_J0019")
                        End If
                    End If
                    TMPACCOUNT = ""
                    ' JISY08F22E is keyed only on NENDO, TCD and HCD, with no DIV condition.
                    TMPACCOUNT = TMPACCOUNT & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    TMPACCOUNT = TMPACCOUNT & " FROM JISY08F22E As t1"
                    TMPACCOUNT = TMPACCOUNT & " WHERE " & " t1.NENDO='" & WT_NENDO.ToString("yyyy/MM/dd") & "' AND " & "t1.TCD=" & READDR("tb1_TCD") & " AND " & "t1.HCD=" & READDR("tb1_HCD")
                    If READDR2 IsNot Nothing Then READDR2.Dispose()
                    READDR2 = dbj.ExecuteSql2(TMPACCOUNT)

                    ' Eight slots are made and slots 0 to 6 are preset to "0", so every JISY08F22E
                    ' value falls back to "0" when the row or column is missing.
                    ReDim WW_JI22Y(7)
                    For k As Integer = 0 To 6
                        WW_JI22Y(k) = "0"
                    Next
                    ' As above, only the first matching row is used.
                    If READDR2.HasRows AndAlso READDR2.Read() Then
                        If Not IsDBNull(READDR2("t1_J3501")) Then
                            WW_JI22Y(0) = READDR2("t1_J3501")
                        End If
                        If Not IsDBNull(READDR2("t1_J3502")) Then
                            WW_JI22Y(1) = READDR2("t1_J3502")
                        End If
                        If Not IsDBNull(READDR2("t1_J3503")) Then
                            WW_JI22Y(2) = READDR2("t1_J3503")
                        End If
                        If Not IsDBNull(READDR2("t1_J3504")) Then
                            WW_JI22Y(3) = READDR2("t1_J3504")
                        End If
                        If Not IsDBNull(READDR2("t1_J3505")) Then
                            WW_JI22Y(4) = READDR2("t1_J3505")
                        End If
                        If Not IsDBNull(READDR2("t1_J3508")) Then
                            WW_JI22Y(5) = READDR2("t1_J3508")
                        End If
                        If Not IsDBNull(READDR2("t1_J3509")) Then
                            WW_JI22Y(6) = READDR2("t1_J3509")
                        End If
                    End If


                    Dim wf07wj As String
                    Dim wf07kj As String
                    Dim wf07k1 As String
                    Dim wf07k2 As String
                    Dim wf07k3 As String
                    Dim wf07k4 As String
                    Dim wf07k5 As String
                    Dim wf07k6 As String
                    Dim wf07k7 As String
                    Dim wf08wj As String
                    Dim wf08kj As String
                    Dim wf08k1 As String
                    Dim wf08k2 As String
                    Dim wf08k3 As String
                    Dim wf08k4 As String
                    Dim wf08k5 As String

                    ' The wf07 values take the DIV 27 columns and the wf08 values take the
                    ' JISY08F22E columns, each in the order they were selected.
                    wf07wj = WW_JISY(0)
                    wf07kj = WW_JISY(1)
                    wf07k1 = WW_JISY(2)
                    wf07k2 = WW_JISY(3)
                    wf07k3 = WW_JISY(4)
                    wf07k4 = WW_JISY(5)
                    wf07k5 = WW_JISY(6)
                    wf07k6 = WW_JISY(7)
                    wf07k7 = WW_JISY(8)

                    wf08wj = WW_JI22Y(0)
                    wf08kj = WW_JI22Y(1)
                    wf08k1 = WW_JI22Y(2)
                    wf08k2 = WW_JI22Y(3)
                    wf08k3 = WW_JI22Y(4)
                    wf08k4 = WW_JI22Y(5)
                    wf08k5 = WW_JI22Y(6)

                    ' ReDim Preserve can only grow the last dimension, so the record number is the
                    ' second index and the field number is the first, with 201 field slots (0 to
                    ' 200) per record. The counter is raised first, so this call's first record
                    ' goes to one past the value OUTCNT had on entry.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The two-digit year of NENDO comes first: 2021 gives "21". TCD 5 gives "05",
                    ' and HCD 12 gives "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(READDR("tb1_NENDO"))).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(READDR("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(READDR("tb1_HCD")).ToString("000")

                    ' Every record carries "06" in field 3 and the run date as six digits (year,
                    ' month, day) in field 4.
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup uses HCD and TCD. The result is written with at least one
                    ' digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & READDR("tb1_HCD") & " and TCD=" & READDR("tb1_TCD"))).ToString("0")

                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' J0001 is padded with spaces to a width of 10, as measured by LenB. Longer
                    ' values are kept whole and are not cut.
                    If LenB(READDR("tb1_J0001")) < 10 Then
                        JISYFDW(47, OUTCNT) = READDR("tb1_J0001") & New String(" ", (10 - LenB(READDR("tb1_J0001"))))
                    Else
                        JISYFDW(47, OUTCNT) = READDR("tb1_J0001")
                    End If

                    ' Each amount becomes a sign character ("0" for zero or positive, "-" for
                    ' negative) plus its absolute value in 12 zero-padded digits, 13 characters in
                    ' all. So 1234 gives "0000000001234" and -56 gives "-000000000056". An
                    ' absolute value of 10^12 or more needs more than 12 digits, and the field
                    ' then grows past 13 characters.
                    JISYFDW(77, OUTCNT) = If((READDR("tb1_J0011") >= 0), "0" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If((READDR("tb1_J0012") >= 0), "0" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If((READDR("tb1_J0013") >= 0), "0" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If((READDR("tb1_J0014") >= 0), "0" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If((READDR("tb1_J0015") >= 0), "0" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0015")))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.12345 becomes 12345
                    ' and is written "0000000012345". Any fraction left after scaling is rounded
                    ' off by the integer format.
                    JISYFDW(82, OUTCNT) = If((READDR("tb1_J0017") >= 0), "0" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If((READDR("tb1_J0018") >= 0), "0" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If((READDR("tb1_J0019") >= 0), "0" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR("tb1_J0019")))).ToString("000000000000"))

                    ' The DIV 27 J0001 text gets the same padding to 10 units.
                    If LenB(wf07wj) < 10 Then
                        JISYFDW(48, OUTCNT) = wf07wj & New String(" ", (10 - LenB(wf07wj)))
                    Else
                        JISYFDW(48, OUTCNT) = wf07wj
                    End If
                    ' These values come from the DIV 27 lookup, so they are "0" when that row is
                    ' missing or the column is NULL.
                    JISYFDW(85, OUTCNT) = If((wf07kj >= 0), "0" & Math.Abs(Decimal.Parse(wf07kj)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf07kj)).ToString("000000000000"))
                    ' The string values are compared with 0 and parsed through late binding, which
                    ' reads them as numbers, so the fallback "0" gives "0000000000000".
                    JISYFDW(86, OUTCNT) = If((wf07k1 >= 0), "0" & Math.Abs(Decimal.Parse(wf07k1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf07k1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If((wf07k2 >= 0), "0" & Math.Abs(Decimal.Parse(wf07k2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf07k2)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If((wf07k3 >= 0), "0" & Math.Abs(Decimal.Parse(wf07k3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf07k3)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If((wf07k4 >= 0), "0" & Math.Abs(Decimal.Parse(wf07k4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf07k4)).ToString("000000000000"))
                    ' The DIV 27 J0017 value gets the same 100000 scaling as field 82.
                    JISYFDW(90, OUTCNT) = If((wf07k5 >= 0), "0" & Math.Abs(Decimal.Parse(wf07k5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf07k5 * 100000)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If((wf07k6 >= 0), "0" & Math.Abs(Decimal.Parse(wf07k6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf07k6)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If((wf07k7 >= 0), "0" & Math.Abs(Decimal.Parse(wf07k7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf07k7)).ToString("000000000000"))
                    ' Fields 93 to 99 hold the seven JISY08F22E values in query order: J3501 to
                    ' J3505, then J3508 and J3509.
                    JISYFDW(93, OUTCNT) = If((wf08wj >= 0), "0" & Math.Abs(Decimal.Parse(wf08wj)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf08wj)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If((wf08kj >= 0), "0" & Math.Abs(Decimal.Parse(wf08kj)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf08kj)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If((wf08k1 >= 0), "0" & Math.Abs(Decimal.Parse(wf08k1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf08k1)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If((wf08k2 >= 0), "0" & Math.Abs(Decimal.Parse(wf08k2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf08k2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If((wf08k3 >= 0), "0" & Math.Abs(Decimal.Parse(wf08k3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf08k3)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If((wf08k4 >= 0), "0" & Math.Abs(Decimal.Parse(wf08k4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf08k4)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If((wf08k5 >= 0), "0" & Math.Abs(Decimal.Parse(wf08k5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wf08k5)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' Any failure, such as a parse error on one row, stops the whole run. Records already
            ' appended stay in JISYFDW, and OUTCNT stays raised.
            Throw New Exception("DJOY07024F06 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, closing the last lookup reader and then the outer
            ' reader.
            If READDR2 IsNot Nothing Then READDR2.Dispose()
            If READDR IsNot Nothing Then READDR.Dispose()
        End Try

        ' This line is reached only when no exception was thrown.
        DJOY07024F06 = True
        Exit Function

    End Function

End Class
