' Reads the DIV 17 rows of JISY08F41 for a range of NENDO values and one prefecture code (TCD),
' optionally limited to one insurer code (HCD). For each row it looks up the DIV 18 row of
' JISY08F41 and the JISY08F42 row with the same NENDO, TCD and HCD. It then appends one record to
' the shared two-dimensional array JISYFDW. OUTCNT indexes the newest record and both persist
' across calls, so repeated calls keep appending after earlier records. Each record holds header
' fields plus fixed-width signed amount fields built from the three rows.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every selected row has been appended; an empty result appends nothing and
    ''' still returns True. Any failure while querying or formatting is rethrown with the method
    ''' name prefixed, so the caller never receives False.
    ''' </summary>
    Public Function DJOY07041F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim Tsql As String = ""
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim dr2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim AITE As String = ""
        Dim GYMD As Date

        'select文
        Tsql = "Select "
        ' Only DIV 17 rows are read here. NENDO, TCD and HCD key the follow-up queries and fill
        ' the header fields, while J0001 and J0011–J0019 fill fields 47 and 77–85.
        Tsql += " tb1.NENDO As tb1_NENDO"
        Tsql += ", tb1.TCD As tb1_TCD"
        Tsql += ", tb1.HCD As tb1_HCD"
        Tsql += ", tb1.J0001 As tb1_J0001"
        Tsql += ", tb1.J0011 As tb1_J0011"
        Tsql += ", tb1.J0012 As tb1_J0012"
        Tsql += ", tb1.J0013 As tb1_J0013"
        Tsql += ", tb1.J0014 As tb1_J0014"
        Tsql += ", tb1.J0015 As tb1_J0015"
        Tsql += ", tb1.J0016 As tb1_J0016"
        Tsql += ", tb1.J0017 As tb1_J0017"
        Tsql += ", tb1.J0018 As tb1_J0018"
        Tsql += ", tb1.J0019 As tb1_J0019"
        Tsql += ", tb1.NENDO  As tb1_NENDO "
        Tsql += ", tb1.TCD  As tb1_TCD "
        Tsql += ", tb1.HCD  As tb1_HCD "
        Tsql += " from JISY08F41 As tb1 "

        'where文　いずれの場合も開始年度/終了年度/都道府県/保険者で絞り込む

        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then


            ' Without an insurer number, every insurer of the prefecture is taken. Single quotes
            ' in the year bounds are doubled. The prefecture goes through Val, so "13" becomes 13
            ' and non-numeric text becomes 0. Rows must also exist in 保険者マスタ, have J_FPD = 1 in
            ' 報告マスタ, and have an HCD outside 901–914.
            Tsql += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
                  "'  " &
                 " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() &
                  "  and   tb1.DIV=17" &
                 " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" & " and TCD=tb1.TCD)" &
                 "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                 " and   HCD=tb1.HCD)=1" &
                 " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            ' Same filter narrowed to one insurer. HCD is compared with Val of the argument, so
            ' "012" is written into the SQL as 12.
            Tsql += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
                  "'  " &
                 " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() &
                 "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() &
                 "   and   tb1.DIV=17" &
                 " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" & " and TCD=tb1.TCD)" &
                 "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                 " and   HCD=tb1.HCD)=1" &
                 " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        Dim rtn As Boolean = False
        Try

            'クエリー実行
            dr = dbj.ExecuteSql2(Tsql)
            If dr.HasRows Then

                ' Each DIV 17 row yields exactly one output record, whether or not the follow-up
                ' rows exist.
                While dr.Read

                    ' NENDO is held as a Date so it can be written back as yyyy/MM/dd in the
                    ' follow-up WHERE clauses; the '/' there is the current culture's date
                    ' separator.
                    GYMD = dr("tb1_NENDO")

                    Dim z41 As String() = New String(10) {}
                    Dim z42 As String() = New String(8) {}
                    ' Slots 1–9 of z41 and 0–7 of z42 default to "0", so a missing follow-up row
                    ' or a null column becomes a zero amount.
                    For k As Integer = 1 To 9
                        z41(k) = "0"
                    Next
                    For k As Integer = 0 To 7
                        z42(k) = "0"
                    Next

                    AITE = ""
                    AITE &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    AITE &= " FROM JISY08F41 As t1"
                    AITE &= " WHERE  t1.NENDO='" & GYMD.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD")
                    ' DIV 1+17 = 18 selects the companion row for the same year, prefecture and
                    ' insurer; only its first row is read.
                    AITE &= " AND t1.DIV=1+17"

                    'クエリー実行
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    ' dr2 is reused for each follow-up query. The Dispose just above keeps at most
                    ' one secondary reader open next to dr, and Finally disposes the last one.
                    dr2 = dbj.ExecuteSql2(AITE)

                    ' A null column leaves the slot at its preset value.
                    If dr2.HasRows AndAlso dr2.Read() Then
                        If Not IsDBNull(dr2("t1_J0001")) Then
                            z41(0) = dr2("t1_J0001")
                        End If
                        If Not IsDBNull(dr2("t1_J0011")) Then
                            z41(1) = dr2("t1_J0011")
                        End If
                        If Not IsDBNull(dr2("t1_J0012")) Then
                            z41(2) = dr2("t1_J0012")
                        End If
                        If Not IsDBNull(dr2("t1_J0013")) Then
                            z41(3) = dr2("t1_J0013")
                        End If
                        If Not IsDBNull(dr2("t1_J0014")) Then
                            z41(4) = dr2("t1_J0014")
                        End If
                        If Not IsDBNull(dr2("t1_J0015")) Then
                            z41(5) = dr2("t1_J0015")
                        End If
                        If Not IsDBNull(dr2("t1_J0016")) Then
                            z41(6) = dr2("t1_J0016")
                        End If
                        If Not IsDBNull(dr2("t1_J0017")) Then
                            z41(7) = dr2("t1_J0017")
                        End If
                        If Not IsDBNull(dr2("t1_J0018")) Then
                            z41(8) = dr2("t1_J0018")
                        End If
                        If Not IsDBNull(dr2("t1_J0019")) Then
                            z41(9) = dr2("t1_J0019")
                        End If
                    End If

                    AITE = ""
                    ' J2507 is not selected, so z42 slots 0–7 map to J2501–J2506, J2508 and J2509.
                    AITE &= "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    AITE &= " FROM JISY08F42 As t1"
                    ' JISY08F42 is matched without a DIV filter; only the first matching row is
                    ' used.
                    AITE &= " WHERE  t1.NENDO='" & GYMD.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD")

                    'クエリー実行
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(AITE)

                    If dr2.HasRows AndAlso dr2.Read() Then
                        If Not IsDBNull(dr2("t1_J2501")) Then
                            z42(0) = dr2("t1_J2501")
                        End If
                        If Not IsDBNull(dr2("t1_J2502")) Then
                            z42(1) = dr2("t1_J2502")
                        End If
                        If Not IsDBNull(dr2("t1_J2503")) Then
                            z42(2) = dr2("t1_J2503")
                        End If
                        If Not IsDBNull(dr2("t1_J2504")) Then
                            z42(3) = dr2("t1_J2504")
                        End If
                        If Not IsDBNull(dr2("t1_J2505")) Then
                            z42(4) = dr2("t1_J2505")
                        End If
                        If Not IsDBNull(dr2("t1_J2506")) Then
                            z42(5) = dr2("t1_J2506")
                        End If
                        If Not IsDBNull(dr2("t1_J2508")) Then
                            z42(6) = dr2("t1_J2508")
                        End If
                        If Not IsDBNull(dr2("t1_J2509")) Then
                            z42(7) = dr2("t1_J2509")
                        End If
                    End If

                    ' These names only label positions: z41 feeds output fields 48 and 86–94, and
                    ' z42 feeds fields 95–102.
                    Dim J2401A = z41(0)
                    Dim J2402A = z41(1)
                    Dim J2403A = z41(2)
                    Dim J2404A = z41(3)
                    Dim J2405A = z41(4)
                    Dim J2406A = z41(5)
                    Dim J2407A = z41(6)
                    Dim J2408A = z41(7)
                    Dim J2409A = z41(8)
                    Dim J2410A = z41(9)

                    Dim J2411A = z42(0)
                    Dim J2412A = z42(1)
                    Dim J2413A = z42(2)
                    Dim J2414A = z42(3)
                    Dim J2415A = z42(4)
                    Dim J2416A = z42(5)
                    Dim J2416B = z42(6)
                    Dim J2416C = z42(7)

                    ' ReDim Preserve can only grow the last dimension, so records run along the
                    ' second index and each record has field slots 0–200.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Header fields: a NENDO in 2018 gives "18", TCD 7 gives "07" and HCD 12 gives
                    ' "012". Field 3 is always "04", and field 4 is today's date as yyMMdd.
                    JISYFDW(0, OUTCNT) = Date.Parse(dr.Item("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(dr.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "04"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Field 5 is the insurer's DIV from 保険者マスタ, looked up by HCD and TCD and
                    ' written as a plain integer.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Field 47 is J0001 right-padded with spaces to a LenB length of 10; longer
                    ' values are kept uncut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr.Item("tb1_J0001")) < 10, dr.Item("tb1_J0001") & New String(" "c, 10 - LenB(dr.Item("tb1_J0001"))), dr.Item("tb1_J0001"))
                    ' Each amount becomes a sign character plus 12 digits: 1234 gives
                    ' "0000000001234" and -345 gives "-000000000345". The format rounds fractions
                    ' to a whole number, and magnitudes of 10^12 or more produce more than 12
                    ' digits.
                    JISYFDW(77, OUTCNT) = If(dr.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 first, so 0.12345 becomes 12345 and is written
                    ' "0000000012345". Digits past the fifth decimal place are rounded away.
                    JISYFDW(83, OUTCNT) = If(dr.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dr.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0019"))).ToString("000000000000"))

                    ' The DIV 18 values fill fields 48 and 86–94 with the same padding and sign
                    ' rules. A defaulted "0" amount is written as "0000000000000".
                    JISYFDW(48, OUTCNT) = If(LenB(J2401A) < 10, J2401A & New String(" "c, 10 - LenB(J2401A)), J2401A)
                    JISYFDW(86, OUTCNT) = If(J2402A >= 0, "0" & Math.Abs(Decimal.Parse(J2402A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2402A)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J2403A >= 0, "0" & Math.Abs(Decimal.Parse(J2403A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2403A)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J2404A >= 0, "0" & Math.Abs(Decimal.Parse(J2404A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2404A)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J2405A >= 0, "0" & Math.Abs(Decimal.Parse(J2405A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2405A)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J2406A >= 0, "0" & Math.Abs(Decimal.Parse(J2406A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2406A)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J2407A >= 0, "0" & Math.Abs(Decimal.Parse(J2407A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2407A)).ToString("000000000000"))
                    ' J2408A holds J0017 of the DIV 18 row, so it gets the same 100000 scaling as
                    ' field 83.
                    JISYFDW(92, OUTCNT) = If(J2408A >= 0, "0" & Math.Abs(Decimal.Parse(J2408A * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2408A * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J2409A >= 0, "0" & Math.Abs(Decimal.Parse(J2409A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2409A)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J2410A >= 0, "0" & Math.Abs(Decimal.Parse(J2410A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2410A)).ToString("000000000000"))
                    ' JISY08F42 values fill fields 95–102 in the order J2501–J2506, J2508, J2509.
                    JISYFDW(95, OUTCNT) = If(J2411A >= 0, "0" & Math.Abs(Decimal.Parse(J2411A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2411A)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J2412A >= 0, "0" & Math.Abs(Decimal.Parse(J2412A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2412A)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J2413A >= 0, "0" & Math.Abs(Decimal.Parse(J2413A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2413A)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J2414A >= 0, "0" & Math.Abs(Decimal.Parse(J2414A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2414A)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J2415A >= 0, "0" & Math.Abs(Decimal.Parse(J2415A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2415A)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J2416A >= 0, "0" & Math.Abs(Decimal.Parse(J2416A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2416A)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J2416B >= 0, "0" & Math.Abs(Decimal.Parse(J2416B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2416B)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J2416C >= 0, "0" & Math.Abs(Decimal.Parse(J2416C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2416C)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception. Records appended before the
            ' failure remain in JISYFDW, and OUTCNT still counts them.
            Throw New Exception("DJOY07041F04 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        rtn = True

        Return rtn
    End Function

End Class
