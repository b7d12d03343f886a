' Builds report records in the shared two-dimensional array JISYFDW from yearly insurer data. One
' query reads the DIV=1 rows of JISY09F21B for a year range and a prefecture, and optionally one
' insurer. It keeps only insurers found in 保険者マスタ whose 報告マスタ J_FPD is 1 and whose HCD is not 901
' to 914. For each such row, two more queries fetch the DIV 2 to 7 rows of JISY09F21B and the
' J0151 value of JISY09F22B for the same NENDO, TCD and HCD. Every value is then formatted into
' one field of a new JISYFDW record, and OUTCNT tracks the index of the last record written.
Imports Microsoft.VisualBasic

Imports System
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The year strings are compared to NENDO as given. The prefecture and insurer numbers pass
    ''' through Val, so text that is not numeric becomes 0. An empty insurer number means every
    ''' qualifying insurer of the prefecture. On return JISYFDW holds OUTCNT+1 records. With no
    ''' matching rows, OUTCNT stays -1 and only an empty column 0 exists. A failure raises an
    ''' exception carrying this method's name; it does not return a value.
    ''' </summary>
    Public Function DJOY08021FZ01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV=1 rows; it stays open while dbReader1 runs the two lookups for
        ' the current row.
        Dim dbReader As OdbcDataReader = Nothing
        ' Shared by both per-row lookups. Each new query disposes the previous reader first, and
        ' the Finally block disposes the last one.
        Dim dbReader1 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""
        ' OUTCNT is the index of the last record written, so -1 means none yet. It is raised just
        ' before each record is filled, which makes the first record index 0.
        OUTCNT = -1

        ' Drops records left from any earlier call. The first dimension, 0 to 200, holds field
        ' positions and the second holds records, because ReDim Preserve can only grow the last
        ' dimension.
        ReDim JISYFDW(200, 0)

        'データ検索　→　該当データＭＴＢへ書込み
        '＊＊＊　支払基金　＊＊＊
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "

        ' Rows of JISY09F21B are matched by NENDO, TCD and HCD and told apart by DIV. This query
        ' takes DIV 1, and the per-row join takes DIV 2 to 7.
        strSQL = strSQL & " from JISY09F21B As tb1 "
        ' An empty insurer number leaves out the HCD filter, so every insurer of the prefecture
        ' that passes the other tests is returned; otherwise only that HCD is returned.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled, so 20'21 becomes 20''21 inside the
            ' literal, and BETWEEN includes both bounds. The prefecture goes through Val: "13"
            ' gives 13 and "abc" gives 0. The 報告マスタ subquery must yield 1, so an insurer with no
            ' 報告マスタ row yields NULL and is left out. HCD codes 901 to 914 are excluded as strings.
            strSQL = strSQL &
                " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                "  and   tb1.DIV=1" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " &
                "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " &
                "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " &
                "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same tests as the empty-insurer branch, plus tb1.HCD equal to Val of the insurer
            ' number; for example "005" compares HCD=5.
            strSQL = strSQL &
                " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                "   and   tb1.DIV=1" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " &
                "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " &
                "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " &
                "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The result stays False until the loop completes. An exception leaves through the Catch,
        ' so True is set only on the last line.
        DJOY08021FZ01 = False

        Try
            ' dbj.ExecuteSql2 returns the reader that the loop walks. Each of its rows yields
            ' exactly one record.
            dbReader = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is written, and the method still returns True with
            ' OUTCNT at -1.
            If dbReader.HasRows Then

                While dbReader.Read()

                    ' NENDO is converted to Date here, so a value that does not convert raises an
                    ' exception and stops the whole run. This date is formatted into both per-row
                    ' queries.
                    Dim s_開始年月日 As Date = dbReader("tb1_NENDO")

                    strSQL1 = ""
                    ' Ten columns per alias, J0001 and then J0011 to J0019, for t1 to t6. The
                    ' ARCODE1 assignments below read them through their t<n>_ aliases.
                    strSQL1 = strSQL1 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL1 = strSQL1 & " FROM JISY09F21B As t1,JISY09F21B As t2,JISY09F21B As t3,JISY09F21B As t4,JISY09F21B As t5,JISY09F21B As t6"
                    ' The six aliases are inner-joined on NENDO, TCD and HCD. A row comes back
                    ' only when all six DIV rows, 2 to 7, exist for this insurer and year. If any
                    ' one is absent, every ARCODE1 slot keeps its start value. The year is formatted
                    ' yyyy/MM/dd so it matches the NENDO value of the outer row.
                    strSQL1 = strSQL1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " &
                                      " t1.NENDO='" & s_開始年月日.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbReader("tb1_TCD") & " AND t1.HCD=" & dbReader("tb1_HCD")
                    ' 01+1 to 06+1 evaluate to DIV 2 to 7, so t1 is the DIV 2 row and t6 is the
                    ' DIV 7 row. These feed the record blocks that follow the DIV=1 block.
                    strSQL1 = strSQL1 & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' Disposes the join reader left from the previous outer row before a new one
                    ' is opened in the same variable.
                    If dbReader1 IsNot Nothing Then dbReader1.Dispose()
                    dbReader1 = dbj.ExecuteSql2(strSQL1)
                    ' ARCODE1(60) has 61 slots, 0 to 60. Slots 0 to 59 take the join row: alias tN
                    ' starts at 10*(N-1), plus 0 for J0001 and 1 to 9 for J0011 to J0019.
                    Dim ARCODE1(60) As String
                    ' Numeric slots start as "0", so an absent row or a NULL column still formats
                    ' as zero. The list skips every slot ending in 0 or 7, which hold J0001 and
                    ' J0017. Those slots start as Nothing and keep it when the join finds no row
                    ' or the column is NULL. Slot 60 is never set.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ARCODE1(k) = "0"
                    Next
                    ' Only the first joined row is read; any further rows for the same key are
                    ' ignored.
                    If dbReader1.HasRows AndAlso dbReader1.Read() Then
                        ' Null columns are skipped, so the slot keeps its start value rather than DBNull.
                        If Not IsDBNull(dbReader1("t1_J0001")) Then
                            ' t1, the DIV 2 row, fills slots 0 to 9. Slot 0 takes its J0001 text,
                            ' which later becomes field 48.
                            ARCODE1(0) = dbReader1("t1_J0001")
                        End If

                        If Not IsDBNull(dbReader1("t1_J0011")) Then
                            ARCODE1(1) = dbReader1("t1_J0011")
                        End If
                        If Not IsDBNull(dbReader1("t1_J0012")) Then
                            ARCODE1(2) = dbReader1("t1_J0012")
                        End If
                        If Not IsDBNull(dbReader1("t1_J0013")) Then
                            ARCODE1(3) = dbReader1("t1_J0013")
                        End If
                        If Not IsDBNull(dbReader1("t1_J0014")) Then
                            ARCODE1(4) = dbReader1("t1_J0014")
                        End If
                        If Not IsDBNull(dbReader1("t1_J0015")) Then
                            ARCODE1(5) = dbReader1("t1_J0015")
                        End If
                        If Not IsDBNull(dbReader1("t1_J0016")) Then
                            ARCODE1(6) = dbReader1("t1_J0016")
                        End If
                        If Not IsDBNull(dbReader1("t1_J0017")) Then
                            ARCODE1(7) = dbReader1("t1_J0017")
                        End If
                        If Not IsDBNull(dbReader1("t1_J0018")) Then
                            ARCODE1(8) = dbReader1("t1_J0018")
                        End If
                        If Not IsDBNull(dbReader1("t1_J0019")) Then
                            ARCODE1(9) = dbReader1("t1_J0019")
                        End If

                        If Not IsDBNull(dbReader1("t2_J0001")) Then
                            ' t2, the DIV 3 row, fills slots 10 to 19. Slot 10 later becomes field
                            ' 49.
                            ARCODE1(10) = dbReader1("t2_J0001")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0011")) Then
                            ARCODE1(11) = dbReader1("t2_J0011")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0012")) Then
                            ARCODE1(12) = dbReader1("t2_J0012")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0013")) Then
                            ARCODE1(13) = dbReader1("t2_J0013")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0014")) Then
                            ARCODE1(14) = dbReader1("t2_J0014")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0015")) Then
                            ARCODE1(15) = dbReader1("t2_J0015")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0016")) Then
                            ARCODE1(16) = dbReader1("t2_J0016")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0017")) Then
                            ARCODE1(17) = dbReader1("t2_J0017")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0018")) Then
                            ARCODE1(18) = dbReader1("t2_J0018")
                        End If
                        If Not IsDBNull(dbReader1("t2_J0019")) Then
                            ARCODE1(19) = dbReader1("t2_J0019")
                        End If

                        If Not IsDBNull(dbReader1("t3_J0001")) Then
                            ' t3, the DIV 4 row, fills slots 20 to 29. For example, t3_J0015 lands
                            ' at 20+5 = 25 and is read later as wbunkatsu_hi_2.
                            ARCODE1(20) = dbReader1("t3_J0001")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0011")) Then
                            ARCODE1(21) = dbReader1("t3_J0011")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0012")) Then
                            ARCODE1(22) = dbReader1("t3_J0012")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0013")) Then
                            ARCODE1(23) = dbReader1("t3_J0013")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0014")) Then
                            ARCODE1(24) = dbReader1("t3_J0014")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0015")) Then
                            ARCODE1(25) = dbReader1("t3_J0015")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0016")) Then
                            ARCODE1(26) = dbReader1("t3_J0016")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0017")) Then
                            ARCODE1(27) = dbReader1("t3_J0017")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0018")) Then
                            ARCODE1(28) = dbReader1("t3_J0018")
                        End If
                        If Not IsDBNull(dbReader1("t3_J0019")) Then
                            ARCODE1(29) = dbReader1("t3_J0019")
                        End If

                        If Not IsDBNull(dbReader1("t4_J0001")) Then
                            ' t4, the DIV 5 row, fills slots 30 to 39. Slot 37 is the J0017 slot
                            ' with no "0" start value.
                            ARCODE1(30) = dbReader1("t4_J0001")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0011")) Then
                            ARCODE1(31) = dbReader1("t4_J0011")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0012")) Then
                            ARCODE1(32) = dbReader1("t4_J0012")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0013")) Then
                            ARCODE1(33) = dbReader1("t4_J0013")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0014")) Then
                            ARCODE1(34) = dbReader1("t4_J0014")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0015")) Then
                            ARCODE1(35) = dbReader1("t4_J0015")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0016")) Then
                            ARCODE1(36) = dbReader1("t4_J0016")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0017")) Then
                            ARCODE1(37) = dbReader1("t4_J0017")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0018")) Then
                            ARCODE1(38) = dbReader1("t4_J0018")
                        End If
                        If Not IsDBNull(dbReader1("t4_J0019")) Then
                            ARCODE1(39) = dbReader1("t4_J0019")
                        End If

                        If Not IsDBNull(dbReader1("t5_J0001")) Then
                            ' t5, the DIV 6 row, fills slots 40 to 49.
                            ARCODE1(40) = dbReader1("t5_J0001")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0011")) Then
                            ARCODE1(41) = dbReader1("t5_J0011")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0012")) Then
                            ARCODE1(42) = dbReader1("t5_J0012")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0013")) Then
                            ARCODE1(43) = dbReader1("t5_J0013")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0014")) Then
                            ARCODE1(44) = dbReader1("t5_J0014")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0015")) Then
                            ARCODE1(45) = dbReader1("t5_J0015")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0016")) Then
                            ARCODE1(46) = dbReader1("t5_J0016")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0017")) Then
                            ARCODE1(47) = dbReader1("t5_J0017")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0018")) Then
                            ARCODE1(48) = dbReader1("t5_J0018")
                        End If
                        If Not IsDBNull(dbReader1("t5_J0019")) Then
                            ARCODE1(49) = dbReader1("t5_J0019")
                        End If

                        If Not IsDBNull(dbReader1("t6_J0001")) Then
                            ' t6, the DIV 7 row, fills slots 50 to 59, the last slots read from
                            ' the join.
                            ARCODE1(50) = dbReader1("t6_J0001")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0011")) Then
                            ARCODE1(51) = dbReader1("t6_J0011")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0012")) Then
                            ARCODE1(52) = dbReader1("t6_J0012")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0013")) Then
                            ARCODE1(53) = dbReader1("t6_J0013")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0014")) Then
                            ARCODE1(54) = dbReader1("t6_J0014")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0015")) Then
                            ARCODE1(55) = dbReader1("t6_J0015")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0016")) Then
                            ARCODE1(56) = dbReader1("t6_J0016")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0017")) Then
                            ARCODE1(57) = dbReader1("t6_J0017")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0018")) Then
                            ARCODE1(58) = dbReader1("t6_J0018")
                        End If
                        If Not IsDBNull(dbReader1("t6_J0019")) Then
                            ARCODE1(59) = dbReader1("t6_J0019")
                        End If
                    End If

                    strSQL1 = ""
                    ' Reads J0151 of JISY09F22B for the same year, prefecture and insurer; it
                    ' becomes field 140 with eight implied decimals.
                    strSQL1 = strSQL1 & "SELECT t1.J0151 As t1_J0151"
                    strSQL1 = strSQL1 & " FROM JISY09F22B As t1"
                    strSQL1 = strSQL1 & " WHERE  t1.NENDO='" & s_開始年月日.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbReader("tb1_TCD") & " AND t1.HCD=" & dbReader("tb1_HCD")

                    ' Disposes the join reader before the same variable takes the JISY09F22B
                    ' reader.
                    If dbReader1 IsNot Nothing Then dbReader1.Dispose()
                    dbReader1 = dbj.ExecuteSql2(strSQL1)
                    ' Only slot 0 is used. It has no "0" start value, so it stays Nothing when no
                    ' row is found or J0151 is NULL.
                    Dim ARCODE2(1) As String
                    ' Only the first row is read, as with the join.
                    If dbReader1.HasRows AndAlso dbReader1.Read() Then
                        If Not IsDBNull(dbReader1("t1_J0151")) Then
                            ARCODE2(0) = dbReader1("t1_J0151")
                        End If
                    End If

                    Dim wmaegaku As String = ARCODE2(0)
                    ' The locals name slots by two digits. The ones digit picks the column: 0 is
                    ' J0001, and 1 to 9 are J0011 to J0019. The tens digit picks the DIV: no
                    ' suffix means DIV 2, and suffixes _1 to _5 mean DIV 3 to 7. For example,
                    ' waben_3 is slot 30, the J0001 of DIV 5.
                    Dim waben As String = ARCODE1(0)
                    Dim waben_1 As String = ARCODE1(10)
                    Dim waben_2 As String = ARCODE1(20)
                    Dim waben_3 As String = ARCODE1(30)
                    Dim waben_4 As String = ARCODE1(40)
                    Dim waben_5 As String = ARCODE1(50)
                    ' The wdekidaka group reads the slots ending in 1 (J0011). Each following
                    ' group moves one column along: wsokutei_1 reads J0012, and so on up to wcd_1
                    ' with J0019.
                    Dim wdekidaka As String = ARCODE1(1)
                    Dim wdekidaka_1 As String = ARCODE1(11)
                    Dim wdekidaka_2 As String = ARCODE1(21)
                    Dim wdekidaka_3 As String = ARCODE1(31)
                    Dim wdekidaka_4 As String = ARCODE1(41)
                    Dim wdekidaka_5 As String = ARCODE1(51)
                    Dim wsokutei_1 As String = ARCODE1(2)
                    Dim wsokutei_1_1 As String = ARCODE1(12)
                    Dim wsokutei_1_2 As String = ARCODE1(22)
                    Dim wsokutei_1_3 As String = ARCODE1(32)
                    Dim wsokutei_1_4 As String = ARCODE1(42)
                    Dim wsokutei_1_5 As String = ARCODE1(52)
                    Dim wtoukei_1 As String = ARCODE1(3)
                    Dim wtoukei_1_1 As String = ARCODE1(13)
                    Dim wtoukei_1_2 As String = ARCODE1(23)
                    Dim wtoukei_1_3 As String = ARCODE1(33)
                    Dim wtoukei_1_4 As String = ARCODE1(43)
                    Dim wtoukei_1_5 As String = ARCODE1(53)
                    Dim wjuryou_1 As String = ARCODE1(4)
                    Dim wjuryou_1_1 As String = ARCODE1(14)
                    Dim wjuryou_1_2 As String = ARCODE1(24)
                    Dim wjuryou_1_3 As String = ARCODE1(34)
                    Dim wjuryou_1_4 As String = ARCODE1(44)
                    Dim wjuryou_1_5 As String = ARCODE1(54)
                    Dim wbunkatsu_hi As String = ARCODE1(5)
                    Dim wbunkatsu_hi_1 As String = ARCODE1(15)
                    Dim wbunkatsu_hi_2 As String = ARCODE1(25)
                    Dim wbunkatsu_hi_3 As String = ARCODE1(35)
                    Dim wbunkatsu_hi_4 As String = ARCODE1(45)
                    Dim wbunkatsu_hi_5 As String = ARCODE1(55)
                    Dim wjyoho_ichiran_1 As String = ARCODE1(6)
                    Dim wjyoho_ichiran_1_1 As String = ARCODE1(16)
                    Dim wjyoho_ichiran_1_2 As String = ARCODE1(26)
                    Dim wjyoho_ichiran_1_3 As String = ARCODE1(36)
                    Dim wjyoho_ichiran_1_4 As String = ARCODE1(46)
                    Dim wjyoho_ichiran_1_5 As String = ARCODE1(56)
                    ' The wtoshokan group reads the slots ending in 7 (J0017). These slots had no
                    ' "0" start value and get the 100000 scaling when formatted.
                    Dim wtoshokan_1 As String = ARCODE1(7)
                    Dim wtoshokan_1_1 As String = ARCODE1(17)
                    Dim wtoshokan_1_2 As String = ARCODE1(27)
                    Dim wtoshokan_1_3 As String = ARCODE1(37)
                    Dim wtoshokan_1_4 As String = ARCODE1(47)
                    Dim wtoshokan_1_5 As String = ARCODE1(57)
                    Dim wzouhyou_1 As String = ARCODE1(8)
                    Dim wzouhyou_1_1 As String = ARCODE1(18)
                    Dim wzouhyou_1_2 As String = ARCODE1(28)
                    Dim wzouhyou_1_3 As String = ARCODE1(38)
                    Dim wzouhyou_1_4 As String = ARCODE1(48)
                    Dim wzouhyou_1_5 As String = ARCODE1(58)
                    Dim wcd_1 As String = ARCODE1(9)
                    Dim wcd_1_1 As String = ARCODE1(19)
                    Dim wcd_1_2 As String = ARCODE1(29)
                    Dim wcd_1_3 As String = ARCODE1(39)
                    Dim wcd_1_4 As String = ARCODE1(49)
                    Dim wcd_1_5 As String = ARCODE1(59)

                    ' Moves to the next record index; the first outer row makes it 0.
                    OUTCNT = OUTCNT + 1
                    ' Grows only the record dimension and keeps earlier records. Fields not
                    ' assigned below, 7 to 46, 54 to 76 and 141 to 200, stay Nothing in the new
                    ' column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Last two digits of the year of NENDO, parsed again from the reader value.
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")             '西暦下２桁
                    ' Zero-padded to at least two digits; for example, TCD 7 gives "07". A value
                    ' above 99 keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")                 '都道府県番号
                    ' Zero-padded to at least three digits; for example, HCD 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")                 '保険者番号
                    ' The same "01" literal goes into every record.
                    JISYFDW(3, OUTCNT) = "01"                                             'ＣＤ
                    ' Six-digit yyMMdd of the day the method runs, not of the data, so a rerun on
                    ' another day changes this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                    'データ作成年月日
                    ' Refer2 looks up DIV in 保険者マスタ with a where-clause string for this HCD and
                    ' TCD. Val turns the result into a number, so text that is not numeric gives
                    ' 0. Format "0" writes it unpadded: 1 gives "1" and 12 gives "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0") '支払機関等区分
                    ' Field 6 is 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' J0151 is scaled by 100000000, which keeps eight implied decimal places, and
                    ' is then written as a sign plus 12 digits. For example, "-1.5" gives
                    ' -150000000, written "-000150000000". The comparison with 0 converts the
                    ' string to a number first.
                    JISYFDW(140, OUTCNT) = If(wmaegaku >= 0, "0" & Math.Abs(Decimal.Parse(wmaegaku * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wmaegaku * 100000000)).ToString("000000000000"))

                    ' J0001 of the DIV=1 row gets 10 minus LenB spaces added on the right when
                    ' LenB is under 10. For example, LenB 6 adds 4 spaces. A value at 10 or more
                    ' passes through uncut.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader("tb1_J0001") & Space(10 - LenB(dbReader("tb1_J0001"))), dbReader("tb1_J0001"))
                    ' Every numeric field uses one layout: "0" for zero or positive, or "-" for
                    ' negative, then the absolute value in 12 zero-padded digits. For example,
                    ' 1234 gives "0000000001234" and -1234 gives "-000000001234". The custom
                    ' format writes no fraction, so any fraction is rounded to a whole number. A
                    ' value with more than 12 digits is not cut, and the field grows.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is scaled by 100000 first, which keeps five implied decimals.
                    ' For example, 1.23456 becomes 123456 and is written "0000000123456".
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"))

                    ' Fields 48 and 86 to 94 come from the DIV 2 row: the J0001 text first, then
                    ' J0011 to J0019 in order, with the same padding and number layout as the
                    ' DIV=1 block.
                    JISYFDW(48, OUTCNT) = If(LenB(waben) < 10, waben & Space(10 - LenB(waben)), waben)
                    ' A slot still at its "0" start value writes "0000000000000", so a missing DIV
                    ' row yields zeros here rather than an error.
                    JISYFDW(86, OUTCNT) = If(wdekidaka >= 0, "0" & Math.Abs(Decimal.Parse(wdekidaka)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wdekidaka)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wsokutei_1 >= 0, "0" & Math.Abs(Decimal.Parse(wsokutei_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wsokutei_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wtoukei_1 >= 0, "0" & Math.Abs(Decimal.Parse(wtoukei_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoukei_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wjuryou_1 >= 0, "0" & Math.Abs(Decimal.Parse(wjuryou_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjuryou_1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wbunkatsu_hi >= 0, "0" & Math.Abs(Decimal.Parse(wbunkatsu_hi)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wbunkatsu_hi)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wjyoho_ichiran_1 >= 0, "0" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1)).ToString("000000000000"))
                    ' wtoshokan holds J0017, so it gets the same 100000 scaling as field 83. Its
                    ' slot has no "0" start value.
                    JISYFDW(92, OUTCNT) = If(wtoshokan_1 >= 0, "0" & Math.Abs(Decimal.Parse(wtoshokan_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoshokan_1 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wzouhyou_1 >= 0, "0" & Math.Abs(Decimal.Parse(wzouhyou_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wzouhyou_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wcd_1 >= 0, "0" & Math.Abs(Decimal.Parse(wcd_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wcd_1)).ToString("000000000000"))
                    ' DIV 3 block: field 49 and fields 95 to 103. Each later DIV moves the text
                    ' field up by one and the numeric run up by nine.
                    JISYFDW(49, OUTCNT) = If(LenB(waben_1) < 10, waben_1 & Space(10 - LenB(waben_1)), waben_1)
                    JISYFDW(95, OUTCNT) = If(wdekidaka_1 >= 0, "0" & Math.Abs(Decimal.Parse(wdekidaka_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wdekidaka_1)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wsokutei_1_1 >= 0, "0" & Math.Abs(Decimal.Parse(wsokutei_1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wsokutei_1_1)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wtoukei_1_1 >= 0, "0" & Math.Abs(Decimal.Parse(wtoukei_1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoukei_1_1)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wjuryou_1_1 >= 0, "0" & Math.Abs(Decimal.Parse(wjuryou_1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjuryou_1_1)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wbunkatsu_hi_1 >= 0, "0" & Math.Abs(Decimal.Parse(wbunkatsu_hi_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wbunkatsu_hi_1)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wjyoho_ichiran_1_1 >= 0, "0" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_1)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(wtoshokan_1_1 >= 0, "0" & Math.Abs(Decimal.Parse(wtoshokan_1_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoshokan_1_1 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wzouhyou_1_1 >= 0, "0" & Math.Abs(Decimal.Parse(wzouhyou_1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wzouhyou_1_1)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(wcd_1_1 >= 0, "0" & Math.Abs(Decimal.Parse(wcd_1_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wcd_1_1)).ToString("000000000000"))
                    ' DIV 4 block: field 50 and fields 104 to 112, from slots 20 to 29.
                    JISYFDW(50, OUTCNT) = If(LenB(waben_2) < 10, waben_2 & Space(10 - LenB(waben_2)), waben_2)
                    JISYFDW(104, OUTCNT) = If(wdekidaka_2 >= 0, "0" & Math.Abs(Decimal.Parse(wdekidaka_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wdekidaka_2)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(wsokutei_1_2 >= 0, "0" & Math.Abs(Decimal.Parse(wsokutei_1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wsokutei_1_2)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(wtoukei_1_2 >= 0, "0" & Math.Abs(Decimal.Parse(wtoukei_1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoukei_1_2)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(wjuryou_1_2 >= 0, "0" & Math.Abs(Decimal.Parse(wjuryou_1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjuryou_1_2)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(wbunkatsu_hi_2 >= 0, "0" & Math.Abs(Decimal.Parse(wbunkatsu_hi_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wbunkatsu_hi_2)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(wjyoho_ichiran_1_2 >= 0, "0" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_2)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(wtoshokan_1_2 >= 0, "0" & Math.Abs(Decimal.Parse(wtoshokan_1_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoshokan_1_2 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(wzouhyou_1_2 >= 0, "0" & Math.Abs(Decimal.Parse(wzouhyou_1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wzouhyou_1_2)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(wcd_1_2 >= 0, "0" & Math.Abs(Decimal.Parse(wcd_1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wcd_1_2)).ToString("000000000000"))
                    ' DIV 5 block: field 51 and fields 113 to 121, from slots 30 to 39.
                    JISYFDW(51, OUTCNT) = If(LenB(waben_3) < 10, waben_3 & Space(10 - LenB(waben_3)), waben_3)
                    JISYFDW(113, OUTCNT) = If(wdekidaka_3 >= 0, "0" & Math.Abs(Decimal.Parse(wdekidaka_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wdekidaka_3)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(wsokutei_1_3 >= 0, "0" & Math.Abs(Decimal.Parse(wsokutei_1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wsokutei_1_3)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(wtoukei_1_3 >= 0, "0" & Math.Abs(Decimal.Parse(wtoukei_1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoukei_1_3)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(wjuryou_1_3 >= 0, "0" & Math.Abs(Decimal.Parse(wjuryou_1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjuryou_1_3)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(wbunkatsu_hi_3 >= 0, "0" & Math.Abs(Decimal.Parse(wbunkatsu_hi_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wbunkatsu_hi_3)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(wjyoho_ichiran_1_3 >= 0, "0" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_3)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(wtoshokan_1_3 >= 0, "0" & Math.Abs(Decimal.Parse(wtoshokan_1_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoshokan_1_3 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(wzouhyou_1_3 >= 0, "0" & Math.Abs(Decimal.Parse(wzouhyou_1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wzouhyou_1_3)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(wcd_1_3 >= 0, "0" & Math.Abs(Decimal.Parse(wcd_1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wcd_1_3)).ToString("000000000000"))
                    ' DIV 6 block: field 52 and fields 122 to 130, from slots 40 to 49.
                    JISYFDW(52, OUTCNT) = If(LenB(waben_4) < 10, waben_4 & Space(10 - LenB(waben_4)), waben_4)
                    JISYFDW(122, OUTCNT) = If(wdekidaka_4 >= 0, "0" & Math.Abs(Decimal.Parse(wdekidaka_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wdekidaka_4)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(wsokutei_1_4 >= 0, "0" & Math.Abs(Decimal.Parse(wsokutei_1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wsokutei_1_4)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(wtoukei_1_4 >= 0, "0" & Math.Abs(Decimal.Parse(wtoukei_1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoukei_1_4)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(wjuryou_1_4 >= 0, "0" & Math.Abs(Decimal.Parse(wjuryou_1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjuryou_1_4)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(wbunkatsu_hi_4 >= 0, "0" & Math.Abs(Decimal.Parse(wbunkatsu_hi_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wbunkatsu_hi_4)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(wjyoho_ichiran_1_4 >= 0, "0" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_4)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(wtoshokan_1_4 >= 0, "0" & Math.Abs(Decimal.Parse(wtoshokan_1_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoshokan_1_4 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(wzouhyou_1_4 >= 0, "0" & Math.Abs(Decimal.Parse(wzouhyou_1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wzouhyou_1_4)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(wcd_1_4 >= 0, "0" & Math.Abs(Decimal.Parse(wcd_1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wcd_1_4)).ToString("000000000000"))
                    ' DIV 7 block: field 53 and fields 131 to 139, from slots 50 to 59.
                    JISYFDW(53, OUTCNT) = If(LenB(waben_5) < 10, waben_5 & Space(10 - LenB(waben_5)), waben_5)
                    JISYFDW(131, OUTCNT) = If(wdekidaka_5 >= 0, "0" & Math.Abs(Decimal.Parse(wdekidaka_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wdekidaka_5)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(wsokutei_1_5 >= 0, "0" & Math.Abs(Decimal.Parse(wsokutei_1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wsokutei_1_5)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(wtoukei_1_5 >= 0, "0" & Math.Abs(Decimal.Parse(wtoukei_1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoukei_1_5)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(wjuryou_1_5 >= 0, "0" & Math.Abs(Decimal.Parse(wjuryou_1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjuryou_1_5)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(wbunkatsu_hi_5 >= 0, "0" & Math.Abs(Decimal.Parse(wbunkatsu_hi_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wbunkatsu_hi_5)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(wjyoho_ichiran_1_5 >= 0, "0" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wjyoho_ichiran_1_5)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(wtoshokan_1_5 >= 0, "0" & Math.Abs(Decimal.Parse(wtoshokan_1_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wtoshokan_1_5 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(wzouhyou_1_5 >= 0, "0" & Math.Abs(Decimal.Parse(wzouhyou_1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wzouhyou_1_5)).ToString("000000000000"))
                    ' Field 139 is the last numeric field from the join. With 140 set earlier,
                    ' fields 77 to 140 are all filled for this record.
                    JISYFDW(139, OUTCNT) = If(wcd_1_5 >= 0, "0" & Math.Abs(Decimal.Parse(wcd_1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wcd_1_5)).ToString("000000000000"))


                End While
            End If
        Catch ex As Exception
            ' A failure from a query, a date or number conversion, or a format is rethrown with
            ' the method name in front of its message and the original as InnerException. Records
            ' written before the failure stay in JISYFDW, and OUTCNT still counts them.
            Throw New Exception("DJOY08021FZ01 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike: the per-row reader is disposed first, then the
            ' outer reader.
            If dbReader1 IsNot Nothing Then dbReader1.Dispose()
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' Reached only when no exception was thrown, so True means every selected row produced a
        ' record.
        DJOY08021FZ01 = True
    End Function
End Class
