' Builds fixed-width export records for one prefecture, and optionally one insurer, over a range
' of years from table JISY08F11A, and appends them to the shared two-dimensional array JISYFDW. A
' main query selects DIV 38 rows that pass checks against two master tables. For each of those
' rows, a second query fetches the six related rows with DIV 39 to 44 that share its NENDO, TCD
' and HCD. The values of these seven rows are formatted into one record column: header fields,
' seven space-padded service codes in slots 47 to 53, and seven blocks of eight signed
' 13-character numbers in slots 77 to 132. OUTCNT is shared state that this method advances once
' per main row, so records land after whatever other writers have already placed in JISYFDW.
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it finishes. The False assigned before the Try is overridden by that
    ''' Return, and any failure reaches the caller as an exception instead. The start and end years
    ''' are compared as quoted text against NENDO, while the prefecture and insurer numbers go
    ''' through Val. An empty insurer number selects every insurer in the prefecture, and each
    ''' matching main row adds exactly one record.
    ''' </summary>
    Public Function DJOY07015F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader over the DIV 38 rows. It stays open for the whole loop while sub-queries run, and
        ' it is closed in Finally.
        Dim cmd0 As OdbcDataReader = Nothing
        ' Reader for the per-row sub-query. It is replaced for each main row, and only the last
        ' one is left for Finally to close.
        Dim cmd2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Rebuilt from empty for every main row, since its key values come from that row.
        Dim strSQL2 As String = ""

        ' The select list yields the DIV 38 row's key columns and nine value columns: J0001, J0011
        ' to J0015, and J0017 to J0019. J0016 is not read. These values feed record slot 47 and
        ' slots 77 to 84.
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

        ' Only DIV 38 rows come from this query. The related DIV 39 to 44 rows are fetched one key
        ' at a time inside the loop.
        strSQL = strSQL & " from JISY08F11A As tb1 "

        ' An empty insurer number leaves HCD unconstrained apart from the master checks and the
        ' 901 to 914 exclusion.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row is kept only when all of these hold: NENDO is within the inclusive year range,
            ' TCD is the given prefecture, DIV is 38, 保険者マスタ has the same HCD and TCD, 報告マスタ has
            ' J_FPD equal to 1 for that pair, and HCD is not one of the fourteen codes 901 to 914.
            ' Single quotes in the year strings are doubled so they stay inside the SQL literals.
            ' Val takes the leading number of the prefecture text, so "13" gives 13 and text with
            ' no leading digits gives 0.
            strSQL = strSQL & " where " & " " & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & " and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & " and " & "  tb1.DIV=38" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter with an extra HCD match. The insurer number also passes through Val, so
            ' "0123" is written into the SQL as 123.
            strSQL = strSQL & " where " & " " & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & " and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & " and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " & " and " & "  tb1.DIV=38" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        DJOY07015F08 = False

        Try

            ' Runs the main query through dbj. Rows are then consumed forward-only, one record per
            ' row.
            cmd0 = dbj.ExecuteSql2(strSQL)
            ' When no row matches, nothing is appended, OUTCNT is unchanged, and the method still
            ' returns True.
            If cmd0.HasRows = True Then

                ' Each Read advances to the next DIV 38 row. The body below runs once per row and
                ' ends by writing one record column.
                While cmd0.Read

                    ' NENDO read as a Date. It is written back into the sub-query with the
                    ' yyyy/MM/dd pattern (four-digit year, two-digit month and day) so the related
                    ' rows are matched on the same year key as this row.
                    Dim w访問通所及び短期入所生活介護通常規模型事業所 As Date = cmd0("tb1_NENDO")

                    '地域密着型通所介護
                    strSQL2 = ""
                    ' Every alias tK exposes the same nine value columns under a tK_ prefix, so
                    ' the six copies of the table can be read apart from a single reader row.
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019"
                    strSQL2 = strSQL2 & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019"
                    strSQL2 = strSQL2 & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019"
                    strSQL2 = strSQL2 & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019"
                    strSQL2 = strSQL2 & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"


                    ' The six self-joins are all tied to t1's NENDO, TCD and HCD. Combined with
                    ' the DIV filters below, a result row exists only when all six DIV rows are
                    ' present for that key. If any one is missing, the query returns no rows and
                    ' every block falls back to its seeded values.
                    strSQL2 = strSQL2 & " FROM JISY08F11A As t1,JISY08F11A As t2,JISY08F11A As t3,JISY08F11A As t4,JISY08F11A As t5,JISY08F11A As t6"
                    ' The key values are taken straight from the current main-row reader, so the
                    ' sub-query always targets that row's prefecture and insurer.
                    strSQL2 = strSQL2 & " WHERE " _
                    & "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND " _
                    & "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND " _
                    & "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND " _
                    & "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND " _
                     & "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                    & " " _
                    & "t1.NENDO='" & w访問通所及び短期入所生活介護通常規模型事業所.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & cmd0("tb1_TCD") & " AND t1.HCD=" & cmd0("tb1_HCD")
                    ' The SQL sums select DIV 39 to 44, so alias tK is the row whose DIV is 38+K.
                    ' For example, t4 reads DIV 42 and t6 reads DIV 44.
                    strSQL2 = strSQL2 & " AND t1.DIV=01+38 AND t2.DIV=02+38 AND t3.DIV=03+38 AND t4.DIV=04+38 AND t5.DIV=05+38 AND t6.DIV=06+38"
                    ' Closes the previous row's reader before the next query runs, so at most one
                    ' sub-query reader is open at a time.
                    If cmd2 IsNot Nothing Then cmd2.Dispose()
                    cmd2 = dbj.ExecuteSql2(strSQL2)

                    ' Slots 0 to 54 hold six blocks of nine values. The slot index is 9*(K-1) plus
                    ' an offset that runs 0 to 8 over J0001, J0011 to J0015, J0017, J0018 and
                    ' J0019. For example, t4_J0015 lands in slot 27+5 = 32.
                    Dim tmp地域密着型通所介護(54) As String
                    ' Numeric slots are seeded with "0" so that a missing sub-row or a null column
                    ' formats as zero later. Offsets 0 (J0001) and 6 (J0017) of each block are not
                    ' in this list, so those slots stay Nothing in the same cases.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        tmp地域密着型通所介護(k) = "0"
                    Next
                    ' Only the first result row is read. Because the key fixes NENDO, TCD and HCD
                    ' and each DIV is fixed, further rows could only come from duplicate keys in
                    ' the table.
                    If cmd2.HasRows = True Then

                        cmd2.Read()

                        ' Each non-null column overwrites its slot, and a null column keeps the
                        ' seeded value. Slot 0 has no seed, so it stays Nothing when t1_J0001 is
                        ' null.
                        If Not IsDBNull(cmd2("t1_J0001")) Then
                            tmp地域密着型通所介護(0) = cmd2("t1_J0001")
                        End If

                        If Not IsDBNull(cmd2("t1_J0011")) Then
                            tmp地域密着型通所介護(1) = cmd2("t1_J0011")
                        End If
                        If Not IsDBNull(cmd2("t1_J0012")) Then
                            tmp地域密着型通所介護(2) = cmd2("t1_J0012")
                        End If
                        If Not IsDBNull(cmd2("t1_J0013")) Then
                            tmp地域密着型通所介護(3) = cmd2("t1_J0013")
                        End If
                        If Not IsDBNull(cmd2("t1_J0014")) Then
                            tmp地域密着型通所介護(4) = cmd2("t1_J0014")
                        End If
                        If Not IsDBNull(cmd2("t1_J0015")) Then
                            tmp地域密着型通所介護(5) = cmd2("t1_J0015")
                        End If
                        If Not IsDBNull(cmd2("t1_J0017")) Then
                            ' Offset 6 of the t1 block. It is unseeded like offset 0, so a null
                            ' here leaves slot 6 as Nothing.
                            tmp地域密着型通所介護(6) = cmd2("t1_J0017")
                        End If
                        If Not IsDBNull(cmd2("t1_J0018")) Then
                            tmp地域密着型通所介護(7) = cmd2("t1_J0018")
                        End If
                        If Not IsDBNull(cmd2("t1_J0019")) Then
                            tmp地域密着型通所介護(8) = cmd2("t1_J0019")
                        End If

                        ' The t2 (DIV 40) columns fill slots 9 to 17 in the same column order as
                        ' the t1 block.
                        If Not IsDBNull(cmd2("t2_J0001")) Then
                            tmp地域密着型通所介護(9) = cmd2("t2_J0001")
                        End If
                        If Not IsDBNull(cmd2("t2_J0011")) Then
                            tmp地域密着型通所介護(10) = cmd2("t2_J0011")
                        End If
                        If Not IsDBNull(cmd2("t2_J0012")) Then
                            tmp地域密着型通所介護(11) = cmd2("t2_J0012")
                        End If
                        If Not IsDBNull(cmd2("t2_J0013")) Then
                            tmp地域密着型通所介護(12) = cmd2("t2_J0013")
                        End If
                        If Not IsDBNull(cmd2("t2_J0014")) Then
                            tmp地域密着型通所介護(13) = cmd2("t2_J0014")
                        End If
                        If Not IsDBNull(cmd2("t2_J0015")) Then
                            tmp地域密着型通所介護(14) = cmd2("t2_J0015")
                        End If
                        If Not IsDBNull(cmd2("t2_J0017")) Then
                            tmp地域密着型通所介護(15) = cmd2("t2_J0017")
                        End If
                        If Not IsDBNull(cmd2("t2_J0018")) Then
                            tmp地域密着型通所介護(16) = cmd2("t2_J0018")
                        End If
                        If Not IsDBNull(cmd2("t2_J0019")) Then
                            tmp地域密着型通所介護(17) = cmd2("t2_J0019")
                        End If

                        ' The t3 (DIV 41) columns fill slots 18 to 26.
                        If Not IsDBNull(cmd2("t3_J0001")) Then
                            tmp地域密着型通所介護(18) = cmd2("t3_J0001")
                        End If
                        If Not IsDBNull(cmd2("t3_J0011")) Then
                            tmp地域密着型通所介護(19) = cmd2("t3_J0011")
                        End If
                        If Not IsDBNull(cmd2("t3_J0012")) Then
                            tmp地域密着型通所介護(20) = cmd2("t3_J0012")
                        End If
                        If Not IsDBNull(cmd2("t3_J0013")) Then
                            tmp地域密着型通所介護(21) = cmd2("t3_J0013")
                        End If
                        If Not IsDBNull(cmd2("t3_J0014")) Then
                            tmp地域密着型通所介護(22) = cmd2("t3_J0014")
                        End If
                        If Not IsDBNull(cmd2("t3_J0015")) Then
                            tmp地域密着型通所介護(23) = cmd2("t3_J0015")
                        End If
                        If Not IsDBNull(cmd2("t3_J0017")) Then
                            tmp地域密着型通所介護(24) = cmd2("t3_J0017")
                        End If
                        If Not IsDBNull(cmd2("t3_J0018")) Then
                            tmp地域密着型通所介護(25) = cmd2("t3_J0018")
                        End If
                        If Not IsDBNull(cmd2("t3_J0019")) Then
                            tmp地域密着型通所介護(26) = cmd2("t3_J0019")
                        End If

                        ' The t4 (DIV 42) columns fill slots 27 to 35.
                        If Not IsDBNull(cmd2("t4_J0001")) Then
                            tmp地域密着型通所介護(27) = cmd2("t4_J0001")
                        End If
                        If Not IsDBNull(cmd2("t4_J0011")) Then
                            tmp地域密着型通所介護(28) = cmd2("t4_J0011")
                        End If
                        If Not IsDBNull(cmd2("t4_J0012")) Then
                            tmp地域密着型通所介護(29) = cmd2("t4_J0012")
                        End If
                        If Not IsDBNull(cmd2("t4_J0013")) Then
                            tmp地域密着型通所介護(30) = cmd2("t4_J0013")
                        End If
                        If Not IsDBNull(cmd2("t4_J0014")) Then
                            tmp地域密着型通所介護(31) = cmd2("t4_J0014")
                        End If
                        If Not IsDBNull(cmd2("t4_J0015")) Then
                            tmp地域密着型通所介護(32) = cmd2("t4_J0015")
                        End If
                        If Not IsDBNull(cmd2("t4_J0017")) Then
                            tmp地域密着型通所介護(33) = cmd2("t4_J0017")
                        End If
                        If Not IsDBNull(cmd2("t4_J0018")) Then
                            tmp地域密着型通所介護(34) = cmd2("t4_J0018")
                        End If
                        If Not IsDBNull(cmd2("t4_J0019")) Then
                            tmp地域密着型通所介護(35) = cmd2("t4_J0019")
                        End If

                        ' The t5 (DIV 43) columns fill slots 36 to 44.
                        If Not IsDBNull(cmd2("t5_J0001")) Then
                            tmp地域密着型通所介護(36) = cmd2("t5_J0001")
                        End If
                        If Not IsDBNull(cmd2("t5_J0011")) Then
                            tmp地域密着型通所介護(37) = cmd2("t5_J0011")
                        End If
                        If Not IsDBNull(cmd2("t5_J0012")) Then
                            tmp地域密着型通所介護(38) = cmd2("t5_J0012")
                        End If
                        If Not IsDBNull(cmd2("t5_J0013")) Then
                            tmp地域密着型通所介護(39) = cmd2("t5_J0013")
                        End If
                        If Not IsDBNull(cmd2("t5_J0014")) Then
                            tmp地域密着型通所介護(40) = cmd2("t5_J0014")
                        End If
                        If Not IsDBNull(cmd2("t5_J0015")) Then
                            tmp地域密着型通所介護(41) = cmd2("t5_J0015")
                        End If
                        If Not IsDBNull(cmd2("t5_J0017")) Then
                            tmp地域密着型通所介護(42) = cmd2("t5_J0017")
                        End If
                        If Not IsDBNull(cmd2("t5_J0018")) Then
                            tmp地域密着型通所介護(43) = cmd2("t5_J0018")
                        End If
                        If Not IsDBNull(cmd2("t5_J0019")) Then
                            tmp地域密着型通所介護(44) = cmd2("t5_J0019")
                        End If

                        ' The t6 (DIV 44) columns fill slots 45 to 53, the last block the array
                        ' receives.
                        If Not IsDBNull(cmd2("t6_J0001")) Then
                            tmp地域密着型通所介護(45) = cmd2("t6_J0001")
                        End If
                        If Not IsDBNull(cmd2("t6_J0011")) Then
                            tmp地域密着型通所介護(46) = cmd2("t6_J0011")
                        End If
                        If Not IsDBNull(cmd2("t6_J0012")) Then
                            tmp地域密着型通所介護(47) = cmd2("t6_J0012")
                        End If
                        If Not IsDBNull(cmd2("t6_J0013")) Then
                            tmp地域密着型通所介護(48) = cmd2("t6_J0013")
                        End If
                        If Not IsDBNull(cmd2("t6_J0014")) Then
                            tmp地域密着型通所介護(49) = cmd2("t6_J0014")
                        End If
                        If Not IsDBNull(cmd2("t6_J0015")) Then
                            tmp地域密着型通所介護(50) = cmd2("t6_J0015")
                        End If
                        If Not IsDBNull(cmd2("t6_J0017")) Then
                            tmp地域密着型通所介護(51) = cmd2("t6_J0017")
                        End If
                        If Not IsDBNull(cmd2("t6_J0018")) Then
                            tmp地域密着型通所介護(52) = cmd2("t6_J0018")
                        End If
                        If Not IsDBNull(cmd2("t6_J0019")) Then
                            tmp地域密着型通所介護(53) = cmd2("t6_J0019")
                        End If
                    End If

                    ' These named locals only re-slice the array by column. The yobou set reads t1
                    ' (DIV 39), the unsuffixed set t2 (DIV 40), kifu_dokyo t3 (DIV 41), tsusho t4
                    ' (DIV 42), messhi t5 (DIV 43), and tanki t6 (DIV 44).
                    Dim J0001yobou As String
                    Dim J0001 As String
                    Dim J0001kifu_dokyo As String
                    Dim J0001tsusho As String
                    Dim J0001messhi As String
                    Dim J0001tanki As String

                    ' Offset 0 of each block holds the J0001 service codes, from slots 0, 9, 18,
                    ' 27, 36 and 45.
                    J0001yobou = tmp地域密着型通所介護(0)
                    J0001 = tmp地域密着型通所介護(9)
                    J0001kifu_dokyo = tmp地域密着型通所介護(18)
                    J0001tsusho = tmp地域密着型通所介護(27)
                    J0001messhi = tmp地域密着型通所介護(36)
                    J0001tanki = tmp地域密着型通所介護(45)

                    Dim J0011yobou As String
                    Dim J0011 As String
                    Dim J0011kifu_dokyo As String
                    Dim J0011tsusho As String
                    Dim J0011messhi As String
                    Dim J0011tanki As String

                    ' Offset 1, J0011, taken from slots 1, 10, 19, 28, 37 and 46. Each later group
                    ' shifts every index by one.
                    J0011yobou = tmp地域密着型通所介護(1)
                    J0011 = tmp地域密着型通所介護(10)
                    J0011kifu_dokyo = tmp地域密着型通所介護(19)
                    J0011tsusho = tmp地域密着型通所介護(28)
                    J0011messhi = tmp地域密着型通所介護(37)
                    J0011tanki = tmp地域密着型通所介護(46)

                    Dim J0012yobou As String
                    Dim J0012 As String
                    Dim J0012kifu_dokyo As String
                    Dim J0012tsusho As String
                    Dim J0012messhi As String
                    Dim J0012tanki As String

                    J0012yobou = tmp地域密着型通所介護(2)
                    J0012 = tmp地域密着型通所介護(11)
                    J0012kifu_dokyo = tmp地域密着型通所介護(20)
                    J0012tsusho = tmp地域密着型通所介護(29)
                    J0012messhi = tmp地域密着型通所介護(38)
                    J0012tanki = tmp地域密着型通所介護(47)

                    Dim J0013yobou As String
                    Dim J0013 As String
                    Dim J0013kifu_dokyo As String
                    Dim J0013tsusho As String
                    Dim J0013messhi As String
                    Dim J0013tanki As String

                    J0013yobou = tmp地域密着型通所介護(3)
                    J0013 = tmp地域密着型通所介護(12)
                    J0013kifu_dokyo = tmp地域密着型通所介護(21)
                    J0013tsusho = tmp地域密着型通所介護(30)
                    J0013messhi = tmp地域密着型通所介護(39)
                    J0013tanki = tmp地域密着型通所介護(48)

                    Dim J0014yobou As String
                    Dim J0014 As String
                    Dim J0014kifu_dokyo As String
                    Dim J0014tsusho As String
                    Dim J0014messhi As String
                    Dim J0014tanki As String

                    J0014yobou = tmp地域密着型通所介護(4)
                    J0014 = tmp地域密着型通所介護(13)
                    J0014kifu_dokyo = tmp地域密着型通所介護(22)
                    J0014tsusho = tmp地域密着型通所介護(31)
                    J0014messhi = tmp地域密着型通所介護(40)
                    J0014tanki = tmp地域密着型通所介護(49)

                    Dim J0015yobou As String
                    Dim J0015 As String
                    Dim J0015kifu_dokyo As String
                    Dim J0015tsusho As String
                    Dim J0015messhi As String
                    Dim J0015tanki As String

                    J0015yobou = tmp地域密着型通所介護(5)
                    J0015 = tmp地域密着型通所介護(14)
                    J0015kifu_dokyo = tmp地域密着型通所介護(23)
                    J0015tsusho = tmp地域密着型通所介護(32)
                    J0015messhi = tmp地域密着型通所介護(41)
                    J0015tanki = tmp地域密着型通所介護(50)

                    Dim J0017yobou As String
                    Dim J0017 As String
                    Dim J0017kifu_dokyo As String
                    Dim J0017tsusho As String
                    Dim J0017messhi As String
                    Dim J0017tanki As String

                    ' Offset 6, J0017, taken from slots 6, 15, 24, 33, 42 and 51. None of these
                    ' was seeded with "0".
                    J0017yobou = tmp地域密着型通所介護(6)
                    J0017 = tmp地域密着型通所介護(15)
                    J0017kifu_dokyo = tmp地域密着型通所介護(24)
                    J0017tsusho = tmp地域密着型通所介護(33)
                    J0017messhi = tmp地域密着型通所介護(42)
                    J0017tanki = tmp地域密着型通所介護(51)

                    Dim J0018yobou As String
                    Dim J0018 As String
                    Dim J0018kifu_dokyo As String
                    Dim J0018tsusho As String
                    Dim J0018messhi As String
                    Dim J0018tanki As String

                    J0018yobou = tmp地域密着型通所介護(7)
                    J0018 = tmp地域密着型通所介護(16)
                    J0018kifu_dokyo = tmp地域密着型通所介護(25)
                    J0018tsusho = tmp地域密着型通所介護(34)
                    J0018messhi = tmp地域密着型通所介護(43)
                    J0018tanki = tmp地域密着型通所介護(52)

                    Dim J0019yobou As String
                    Dim J0019 As String
                    Dim J0019kifu_dokyo As String
                    Dim J0019tsusho As String
                    Dim J0019messhi As String
                    Dim J0019tanki As String

                    ' Offset 8, J0019, taken from slots 8, 17, 26, 35, 44 and 53.
                    J0019yobou = tmp地域密着型通所介護(8)
                    J0019 = tmp地域密着型通所介護(17)
                    J0019kifu_dokyo = tmp地域密着型通所介護(26)
                    J0019tsusho = tmp地域密着型通所介護(35)
                    J0019messhi = tmp地域密着型通所介護(44)
                    J0019tanki = tmp地域密着型通所介護(53)

                    ' OUTCNT is shared with any other writer of JISYFDW and is incremented before
                    ' use. If it was 5, this record fills column 6.
                    OUTCNT = OUTCNT + 1

                    ' Grows the second dimension to hold the new record while keeping earlier
                    ' ones. ReDim Preserve only lets the last dimension change, so every writer of
                    ' JISYFDW must keep the first bound at 200 (slots 0 to 200).
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps only the last two digits of the NENDO year.
                    JISYFDW(0, OUTCNT) = Date.Parse(cmd0("tb1_NENDO")).ToString("yy")      '年度
                    ' Val followed by the "00" format pads the prefecture to two digits, so 7
                    ' becomes "07".
                    JISYFDW(1, OUTCNT) = Val(cmd0("tb1_TCD")).ToString("00")        '都道府県番号
                    ' Padded to three digits, so an HCD of 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(cmd0("tb1_HCD")).ToString("000")      '保険者番号
                    JISYFDW(3, OUTCNT) = "08"                                     'ﾚｺｰﾄﾞ種類ｺｰﾄﾞ
                    ' Uses the current date on the machine running the export, in yyMMdd form.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")    '作成年月日
                    ' The insurer class is looked up by HCD and TCD. Val makes a non-numeric lookup
                    ' result "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmd0("tb1_HCD") & " and TCD=" & cmd0("tb1_TCD"))).ToString("0")  '保険者区分
                    ' A fixed filler of 84 spaces occupies slot 6.
                    JISYFDW(6, OUTCNT) = Space(84)


                    ' Pads the code with spaces until LenB reaches 10; a value with LenB 6 gets 4
                    ' spaces. Values with LenB 10 or more pass through unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(cmd0("tb1_J0001")) < 10, cmd0("tb1_J0001") & Space(10 - LenB(cmd0("tb1_J0001"))), cmd0("tb1_J0001")) ' サービスコード

                    ' Produces a signed 13-character number: "0" or "-" followed by the absolute
                    ' value in 12 zero-padded digits. For example, 1234 gives "0000000001234" and
                    ' -56 gives "-000000000056". Slots 77 to 84 hold the DIV 38 row's eight
                    ' numbers in column order.
                    JISYFDW(77, OUTCNT) = If(cmd0("tb1_J0011") >= 0, "0" & (Abs(Decimal.Parse(cmd0("tb1_J0011"))).ToString("000000000000")), "-" & (Abs(Decimal.Parse(cmd0("tb1_J0011"))).ToString("000000000000")))   '専門アセスメント加算Ⅰ
                    JISYFDW(78, OUTCNT) = If(cmd0("tb1_J0012") >= 0, "0" & (Abs(Decimal.Parse(cmd0("tb1_J0012"))).ToString("000000000000")), "-" & (Abs(Decimal.Parse(cmd0("tb1_J0012"))).ToString("000000000000")))   '専門アセスメント加算Ⅱ
                    JISYFDW(79, OUTCNT) = If(cmd0("tb1_J0013") >= 0, "0" & (Abs(Decimal.Parse(cmd0("tb1_J0013"))).ToString("000000000000")), "-" & (Abs(Decimal.Parse(cmd0("tb1_J0013"))).ToString("000000000000")))   '注１　　一月にサービスを利用した月数
                    JISYFDW(80, OUTCNT) = If(cmd0("tb1_J0014") >= 0, "0" & (Abs(Decimal.Parse(cmd0("tb1_J0014"))).ToString("000000000000")), "-" & (Abs(Decimal.Parse(cmd0("tb1_J0014"))).ToString("000000000000")))   '注２　　同一建物業利用者ロ
                    JISYFDW(81, OUTCNT) = If(cmd0("tb1_J0015") >= 0, "0" & (Abs(Decimal.Parse(cmd0("tb1_J0015"))).ToString("000000000000")), "-" & (Abs(Decimal.Parse(cmd0("tb1_J0015"))).ToString("000000000000")))   '注３　　同一建物業利用者ハ
                    ' J0017 is multiplied by 100000 before formatting, which turns five decimal
                    ' places into whole digits, so 1.5 becomes "0000000150000". The format has no
                    ' decimal places, so any smaller fraction is rounded off.
                    JISYFDW(82, OUTCNT) = If(cmd0("tb1_J0017") >= 0, "0" & (Abs(Decimal.Parse(cmd0("tb1_J0017") * 100000)).ToString("000000000000")), "-" & (Abs(Decimal.Parse(cmd0("tb1_J0017") * 100000)).ToString("000000000000")))   '同一建物以外-3kｍ以上7.5km未満
                    JISYFDW(83, OUTCNT) = If(cmd0("tb1_J0018") >= 0, "0" & (Abs(Decimal.Parse(cmd0("tb1_J0018"))).ToString("000000000000")), "-" & (Abs(Decimal.Parse(cmd0("tb1_J0018"))).ToString("000000000000")))   '同一建物以外-7.5km以上
                    JISYFDW(84, OUTCNT) = If(cmd0("tb1_J0019") >= 0, "0" & (Abs(Decimal.Parse(cmd0("tb1_J0019"))).ToString("000000000000")), "-" & (Abs(Decimal.Parse(cmd0("tb1_J0019"))).ToString("000000000000")))   'サービス回数


                    ' The DIV 39 block puts its code in slot 48 and its numbers in 85 to 92. Each
                    ' later block moves the code slot by 1 and the number block by 8, so DIV 38+K
                    ' uses code slot 47+K and numbers starting at 77+8K.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001yobou) < 10, J0001yobou & Space(10 - LenB(J0001yobou)), J0001yobou) 'サービスコード
                    ' The tmp values are strings, and the >= 0 test compares them numerically. A
                    ' seeded "0" therefore yields "0000000000000".
                    JISYFDW(85, OUTCNT) = If(J0011yobou >= 0, "0" & Abs(Decimal.Parse(J0011yobou)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0011yobou)).ToString("000000000000")) '専門アセスメント加算Ⅰ
                    JISYFDW(86, OUTCNT) = If(J0012yobou >= 0, "0" & Abs(Decimal.Parse(J0012yobou)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0012yobou)).ToString("000000000000")) '専門アセスメント加算Ⅱ
                    JISYFDW(87, OUTCNT) = If(J0013yobou >= 0, "0" & Abs(Decimal.Parse(J0013yobou)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0013yobou)).ToString("000000000000")) '注１　　一月にサービスを利用した月数
                    JISYFDW(88, OUTCNT) = If(J0014yobou >= 0, "0" & Abs(Decimal.Parse(J0014yobou)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0014yobou)).ToString("000000000000")) '注２　　同一建物業利用者ロ
                    JISYFDW(89, OUTCNT) = If(J0015yobou >= 0, "0" & Abs(Decimal.Parse(J0015yobou)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0015yobou)).ToString("000000000000")) '注３　　同一建物業利用者ハ
                    ' Scaled by 100000 in the same way as slot 82.
                    JISYFDW(90, OUTCNT) = If(J0017yobou >= 0, "0" & Abs(Decimal.Parse(J0017yobou * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0017yobou * 100000)).ToString("000000000000")) '同一建物以外-3kｍ以上7.5km未満
                    JISYFDW(91, OUTCNT) = If(J0018yobou >= 0, "0" & Abs(Decimal.Parse(J0018yobou)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0018yobou)).ToString("000000000000")) '同一建物以外-7.5km以上
                    JISYFDW(92, OUTCNT) = If(J0019yobou >= 0, "0" & Abs(Decimal.Parse(J0019yobou)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0019yobou)).ToString("000000000000")) 'サービス回数


                    ' The DIV 40 block uses code slot 49 and numbers 93 to 100, taken from the t2
                    ' values.
                    JISYFDW(49, OUTCNT) = If(LenB(J0001) < 10, J0001 & Space(10 - LenB(J0001)), J0001) 'サービスコード
                    JISYFDW(93, OUTCNT) = If(J0011 >= 0, "0" & Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0011)).ToString("000000000000")) '専門アセスメント加算Ⅰ
                    JISYFDW(94, OUTCNT) = If(J0012 >= 0, "0" & Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0012)).ToString("000000000000")) '専門アセスメント加算Ⅱ
                    JISYFDW(95, OUTCNT) = If(J0013 >= 0, "0" & Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0013)).ToString("000000000000")) '注１　　一月にサービスを利用した月数
                    JISYFDW(96, OUTCNT) = If(J0014 >= 0, "0" & Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0014)).ToString("000000000000")) '注２　　同一建物業利用者ロ
                    JISYFDW(97, OUTCNT) = If(J0015 >= 0, "0" & Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0015)).ToString("000000000000")) '注３　　同一建物業利用者ハ
                    ' Scaled by 100000 in the same way as slot 82.
                    JISYFDW(98, OUTCNT) = If(J0017 >= 0, "0" & Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000")) '同一建物以外-3kｍ以上7.5km未満
                    JISYFDW(99, OUTCNT) = If(J0018 >= 0, "0" & Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0018)).ToString("000000000000")) '同一建物以外-7.5km以上
                    JISYFDW(100, OUTCNT) = If(J0019 >= 0, "0" & Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0019)).ToString("000000000000")) 'サービス回数

                    ' The DIV 41 block uses code slot 50 and numbers 101 to 108, taken from the t3
                    ' values.
                    JISYFDW(50, OUTCNT) = If(LenB(J0001kifu_dokyo) < 10, J0001kifu_dokyo & Space(10 - LenB(J0001kifu_dokyo)), J0001kifu_dokyo) 'サービスコード
                    JISYFDW(101, OUTCNT) = If(J0011kifu_dokyo >= 0, "0" & Abs(Decimal.Parse(J0011kifu_dokyo)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0011kifu_dokyo)).ToString("000000000000")) '専門アセスメント加算Ⅰ
                    JISYFDW(102, OUTCNT) = If(J0012kifu_dokyo >= 0, "0" & Abs(Decimal.Parse(J0012kifu_dokyo)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0012kifu_dokyo)).ToString("000000000000")) '専門アセスメント加算Ⅱ
                    JISYFDW(103, OUTCNT) = If(J0013kifu_dokyo >= 0, "0" & Abs(Decimal.Parse(J0013kifu_dokyo)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0013kifu_dokyo)).ToString("000000000000")) '注１　　一月にサービスを利用した月数
                    JISYFDW(104, OUTCNT) = If(J0014kifu_dokyo >= 0, "0" & Abs(Decimal.Parse(J0014kifu_dokyo)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0014kifu_dokyo)).ToString("000000000000")) '注２　　同一建物業利用者ロ
                    JISYFDW(105, OUTCNT) = If(J0015kifu_dokyo >= 0, "0" & Abs(Decimal.Parse(J0015kifu_dokyo)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0015kifu_dokyo)).ToString("000000000000")) '注３　　同一建物業利用者ハ
                    JISYFDW(106, OUTCNT) = If(J0017kifu_dokyo >= 0, "0" & Abs(Decimal.Parse(J0017kifu_dokyo * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0017kifu_dokyo * 100000)).ToString("000000000000")) '同一建物以外-3kｍ以上7.5km未満
                    JISYFDW(107, OUTCNT) = If(J0018kifu_dokyo >= 0, "0" & Abs(Decimal.Parse(J0018kifu_dokyo)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0018kifu_dokyo)).ToString("000000000000")) '同一建物以外-7.5km以上
                    JISYFDW(108, OUTCNT) = If(J0019kifu_dokyo >= 0, "0" & Abs(Decimal.Parse(J0019kifu_dokyo)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0019kifu_dokyo)).ToString("000000000000")) 'サービス回数

                    ' The DIV 42 block uses code slot 51 and numbers 109 to 116, taken from the t4
                    ' values.
                    JISYFDW(51, OUTCNT) = If(LenB(J0001tsusho) < 10, J0001tsusho & Space(10 - LenB(J0001tsusho)), J0001tsusho) 'サービスコード
                    JISYFDW(109, OUTCNT) = If(J0011tsusho >= 0, "0" & Abs(Decimal.Parse(J0011tsusho)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0011tsusho)).ToString("000000000000")) '専門アセスメント加算Ⅰ
                    JISYFDW(110, OUTCNT) = If(J0012tsusho >= 0, "0" & Abs(Decimal.Parse(J0012tsusho)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0012tsusho)).ToString("000000000000")) '専門アセスメント加算Ⅱ
                    JISYFDW(111, OUTCNT) = If(J0013tsusho >= 0, "0" & Abs(Decimal.Parse(J0013tsusho)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0013tsusho)).ToString("000000000000")) '注１　　一月にサービスを利用した月数
                    JISYFDW(112, OUTCNT) = If(J0014tsusho >= 0, "0" & Abs(Decimal.Parse(J0014tsusho)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0014tsusho)).ToString("000000000000")) '注２　　同一建物業利用者ロ
                    JISYFDW(113, OUTCNT) = If(J0015tsusho >= 0, "0" & Abs(Decimal.Parse(J0015tsusho)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0015tsusho)).ToString("000000000000")) '注３　　同一建物業利用者ハ
                    JISYFDW(114, OUTCNT) = If(J0017tsusho >= 0, "0" & Abs(Decimal.Parse(J0017tsusho * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0017tsusho * 100000)).ToString("000000000000")) '同一建物以外-3kｍ以上7.5km未満
                    JISYFDW(115, OUTCNT) = If(J0018tsusho >= 0, "0" & Abs(Decimal.Parse(J0018tsusho)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0018tsusho)).ToString("000000000000")) '同一建物以外-7.5km以上
                    JISYFDW(116, OUTCNT) = If(J0019tsusho >= 0, "0" & Abs(Decimal.Parse(J0019tsusho)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0019tsusho)).ToString("000000000000")) 'サービス回数

                    ' The DIV 43 block uses code slot 52 and numbers 117 to 124, taken from the t5
                    ' values.
                    JISYFDW(52, OUTCNT) = If(LenB(J0001messhi) < 10, J0001messhi & Space(10 - LenB(J0001messhi)), J0001messhi) 'サービスコード
                    JISYFDW(117, OUTCNT) = If(J0011messhi >= 0, "0" & Abs(Decimal.Parse(J0011messhi)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0011messhi)).ToString("000000000000")) '専門アセスメント加算Ⅰ
                    JISYFDW(118, OUTCNT) = If(J0012messhi >= 0, "0" & Abs(Decimal.Parse(J0012messhi)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0012messhi)).ToString("000000000000")) '専門アセスメント加算Ⅱ
                    JISYFDW(119, OUTCNT) = If(J0013messhi >= 0, "0" & Abs(Decimal.Parse(J0013messhi)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0013messhi)).ToString("000000000000")) '注１　　一月にサービスを利用した月数
                    JISYFDW(120, OUTCNT) = If(J0014messhi >= 0, "0" & Abs(Decimal.Parse(J0014messhi)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0014messhi)).ToString("000000000000")) '注２　　同一建物業利用者ロ
                    JISYFDW(121, OUTCNT) = If(J0015messhi >= 0, "0" & Abs(Decimal.Parse(J0015messhi)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0015messhi)).ToString("000000000000")) '注３　　同一建物業利用者ハ
                    JISYFDW(122, OUTCNT) = If(J0017messhi >= 0, "0" & Abs(Decimal.Parse(J0017messhi * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0017messhi * 100000)).ToString("000000000000")) '同一建物以外-3kｍ以上7.5km未満
                    JISYFDW(123, OUTCNT) = If(J0018messhi >= 0, "0" & Abs(Decimal.Parse(J0018messhi)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0018messhi)).ToString("000000000000")) '同一建物以外-7.5km以上
                    JISYFDW(124, OUTCNT) = If(J0019messhi >= 0, "0" & Abs(Decimal.Parse(J0019messhi)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0019messhi)).ToString("000000000000")) 'サービス回数

                    ' The DIV 44 block uses code slot 53 and numbers 125 to 132. Slot 132 is the
                    ' highest this method writes within the 0 to 200 range.
                    JISYFDW(53, OUTCNT) = If(LenB(J0001tanki) < 10, J0001tanki & Space(10 - LenB(J0001tanki)), J0001tanki) 'サービスコード
                    JISYFDW(125, OUTCNT) = If(J0011tanki >= 0, "0" & Abs(Decimal.Parse(J0011tanki)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0011tanki)).ToString("000000000000")) '専門アセスメント加算Ⅰ
                    JISYFDW(126, OUTCNT) = If(J0012tanki >= 0, "0" & Abs(Decimal.Parse(J0012tanki)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0012tanki)).ToString("000000000000")) '専門アセスメント加算Ⅱ
                    JISYFDW(127, OUTCNT) = If(J0013tanki >= 0, "0" & Abs(Decimal.Parse(J0013tanki)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0013tanki)).ToString("000000000000")) '注１　　一月にサービスを利用した月数
                    JISYFDW(128, OUTCNT) = If(J0014tanki >= 0, "0" & Abs(Decimal.Parse(J0014tanki)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0014tanki)).ToString("000000000000")) '注２　　同一建物業利用者ロ
                    JISYFDW(129, OUTCNT) = If(J0015tanki >= 0, "0" & Abs(Decimal.Parse(J0015tanki)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0015tanki)).ToString("000000000000")) '注３　　同一建物業利用者ハ
                    JISYFDW(130, OUTCNT) = If(J0017tanki >= 0, "0" & Abs(Decimal.Parse(J0017tanki * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0017tanki * 100000)).ToString("000000000000")) '同一建物以外-3kｍ以上7.5km未満
                    JISYFDW(131, OUTCNT) = If(J0018tanki >= 0, "0" & Abs(Decimal.Parse(J0018tanki)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0018tanki)).ToString("000000000000")) '同一建物以外-7.5km以上
                    ' After this slot the loop moves to the next DIV 38 row, so the next record
                    ' goes to the following column.
                    JISYFDW(132, OUTCNT) = If(J0019tanki >= 0, "0" & Abs(Decimal.Parse(J0019tanki)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J0019tanki)).ToString("000000000000")) 'サービス回数


                End While
            End If
        Catch ex As Exception
            ' Wraps any failure with the method name and keeps the original as the inner
            ' exception. Records appended before the failure remain in JISYFDW, and OUTCNT keeps
            ' counting them.
            Throw New Exception("DJOY07015F08 " & ex.Message, ex)
        Finally
            ' Closes whichever readers were opened, on success or failure, with the sub-query
            ' reader first.
            If cmd2 IsNot Nothing Then cmd2.Dispose()
            If cmd0 IsNot Nothing Then cmd0.Dispose()
        End Try

        ' Reached only when the loop finishes without an exception.
        Return True

    End Function

End Class
