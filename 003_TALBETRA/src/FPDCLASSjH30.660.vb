' Builds fixed-width export records from the JISY08F31B table. One query selects the DIV 10 rows
' for a range of years and a prefecture, and can be narrowed to one insurer. For each of those
' rows, a second query fetches the six rows that share its NENDO, TCD and HCD and have DIV 11 to
' 16. The base row's values and the six category blocks are formatted into text fields and stored
' as a new record in the class-level array JISYFDW, indexed by the class-level counter OUTCNT
' after it is raised. Records from earlier calls are kept, so repeated calls append rather than
' replace. Any failure is rethrown with the method name in front of its message.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.OleDb
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year values are placed in quotes for the BETWEEN range. The prefecture and insurer
    ''' values go through Val and are written as bare numbers. An empty insurer value selects every
    ''' insurer of the prefecture. Because the Catch always rethrows, a normal return always carries
    ''' True.
    ''' </summary>
    Public Function DJOY07036F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Holds the base-row reader, which stays open for the whole loop. It is declared before
        ' the Try so the Finally block can dispose it whether or not the query ran.
        Dim drJISY As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the reader for the six-way category join. It is replaced for each base row and
        ' disposed before each replacement and again in the Finally block.
        Dim drSHUKEIV As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the whole base SELECT statement, not only its WHERE clause.
        Dim WHERESTR As String = ""
        ' Rebuilt from empty for each base row, so it only ever holds the query for the current
        ' key.
        Dim SHUKEISTR As String = ""

        ' The base query reads the key columns NENDO, TCD and HCD, plus J0001 and J0011 to J0019
        ' of the DIV 10 row. Those ten values become fields 47 and 77 to 85 of each record.
        WHERESTR = "Select "
        WHERESTR &= " tb1.NENDO As tb1_NENDO"
        WHERESTR &= ", tb1.TCD As tb1_TCD"
        WHERESTR &= ", tb1.HCD As tb1_HCD"
        WHERESTR &= ", tb1.J0001 As tb1_J0001"
        WHERESTR &= ", tb1.J0011 As tb1_J0011"
        WHERESTR &= ", tb1.J0012 As tb1_J0012"
        WHERESTR &= ", tb1.J0013 As tb1_J0013"
        WHERESTR &= ", tb1.J0014 As tb1_J0014"
        WHERESTR &= ", tb1.J0015 As tb1_J0015"
        WHERESTR &= ", tb1.J0016 As tb1_J0016"
        WHERESTR &= ", tb1.J0017 As tb1_J0017"
        WHERESTR &= ", tb1.J0018 As tb1_J0018"
        WHERESTR &= ", tb1.J0019 As tb1_J0019"
        WHERESTR &= ", tb1.NENDO  As tb1_NENDO "
        WHERESTR &= ", tb1.TCD  As tb1_TCD "
        WHERESTR &= ", tb1.HCD  As tb1_HCD "
        ' Only columns of tb1 are returned. The insurer master and report master appear only
        ' inside the WHERE conditions.
        WHERESTR &= " from JISY08F31B As tb1 "
        ' Both branches add the same filters, except that the Else branch also requires a matching
        ' HCD. An empty insurer value therefore covers every insurer of the prefecture, and any
        ' other value narrows the result to one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Replace doubles each single quote in the year values, so A'B is sent as A''B and
            ' stays one string literal. Val keeps only the leading number of the prefecture text:
            ' "13" gives 13, "7x" gives 7, and text with no leading digits gives 0. The EXISTS
            ' test drops rows with no insurer master entry for the same HCD and TCD. The report
            ' master subquery must yield 1; when it finds no row it yields NULL, the comparison is
            ' not true, and the row is dropped. HCD values '901' to '914' are excluded.
            WHERESTR = WHERESTR & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" & _
                " and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and  " & _
                " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                " and " & _
                "  tb1.DIV=10" & _
                " and  " & _
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE" & _
                " HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                " and  " & _
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and   HCD=tb1.HCD)=1" & _
                " and " & _
                " (tb1.HCD<>'901' and " & _
                "tb1.HCD<>'902' and " & _
                "tb1.HCD<>'903' and " & _
                "tb1.HCD<>'904' and " & _
                "tb1.HCD<>'905' and " & _
                "tb1.HCD<>'906' and " & _
                "tb1.HCD<>'907' and " & _
                "tb1.HCD<>'908' and " & _
                "tb1.HCD<>'909' and " & _
                "tb1.HCD<>'910' and " & _
                "tb1.HCD<>'911' and " & _
                "tb1.HCD<>'912' and " & _
                "tb1.HCD<>'913' and " & _
                "tb1.HCD<>'914')"

        Else
            ' Uses the same conditions as the other branch, plus tb1.HCD equal to the numeric
            ' value of the insurer text. Val("012") gives 12, so the literal is written as 12,
            ' without leading zeros.
            WHERESTR = WHERESTR & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" & _
                " and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and  " & _
                " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                "  and  " & _
                " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " & _
                "  and " & _
                 "  tb1.DIV=10" & _
                " and  " & _
                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE" & _
                " HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                " and  " & _
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                " and   HCD=tb1.HCD)=1" & _
                " and " & _
                " (tb1.HCD<>'901' and " & _
                "tb1.HCD<>'902' and " & _
                "tb1.HCD<>'903' and " & _
                "tb1.HCD<>'904' and " & _
                "tb1.HCD<>'905' and " & _
                "tb1.HCD<>'906' and " & _
                "tb1.HCD<>'907' and " & _
                "tb1.HCD<>'908' and " & _
                "tb1.HCD<>'909' and " & _
                "tb1.HCD<>'910' and " & _
                "tb1.HCD<>'911' and " & _
                "tb1.HCD<>'912' and " & _
                "tb1.HCD<>'913' and " & _
                "tb1.HCD<>'914') "
        End If
        ' Set before the Try. Because every exception is rethrown, execution reaches the True at
        ' the end only when every base row has been written.
        DJOY07036F03 = False
        Try
            ' Runs the base query. Its reader is read forward once, handling one base row per pass
            ' of the loop.
            drJISY = dbj.ExecuteSql2(WHERESTR, True)
            ' When no base row matches, nothing is appended, OUTCNT and JISYFDW keep their values,
            ' and the method still returns True.
            If drJISY.HasRows Then
                Do While drJISY.Read
                    ' NENDO must convert to a Date. The value is used below to build the
                    ' exact-match key for the category query, formatted as four-digit year, month
                    ' and day.
                    Dim WKNEND5 As Date = drJISY("tb1_NENDO")
                    SHUKEISTR = ""
                    ' Selects J0001 and J0011 to J0019 from each of six aliases of the same table.
                    ' The aliases are prefixed t1_ to t6_ so the reader can tell the six copies of
                    ' each column apart.
                    SHUKEISTR &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Joins six copies of JISY08F31B. The WHERE below ties each copy to t1's
                    ' NENDO, TCD and HCD, so each result row combines one row per category for the
                    ' same key.
                    SHUKEISTR &= " FROM JISY08F31B As t1,JISY08F31B As t2,JISY08F31B As t3,JISY08F31B As t4,JISY08F31B As t5,JISY08F31B As t6"
                    ' The key comes from the current base row. The date from WKNEND5 is placed in
                    ' quotes, while TCD and HCD are written as the reader returned them, without
                    ' quotes.
                    SHUKEISTR &= " WHERE t1.NENDO = t2.NENDO" & _
                                            " AND t1.TCD   = t2.TCD" & _
                                            " AND t1.HCD   = t2.HCD" & _
                                            " AND t1.NENDO = t3.NENDO" & _
                                            " AND t1.TCD   = t3.TCD" & _
                                            " AND t1.HCD   = t3.HCD" & _
                                            " AND t1.NENDO = t4.NENDO" & _
                                            " AND t1.TCD   = t4.TCD" & _
                                            " AND t1.HCD   = t4.HCD" & _
                                            " AND t1.NENDO = t5.NENDO" & _
                                            " AND t1.TCD   = t5.TCD" & _
                                            " AND t1.HCD   = t5.HCD" & _
                                            " AND t1.NENDO = t6.NENDO" & _
                                            " AND t1.TCD   = t6.TCD" & _
                                            " AND t1.HCD   = t6.HCD" & _
                                            " AND  t1.NENDO='" & WKNEND5.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & drJISY("tb1_TCD") & " AND t1.HCD=" & drJISY("tb1_HCD")
                    ' 01+10 to 06+10 evaluate to 11 to 16 in SQL, so t1 is the DIV 11 row, t2 the
                    ' DIV 12 row, and so on up to t6 with DIV 16. Because the join is inner, if
                    ' any one of these six rows is missing for the key, no row comes back at all,
                    ' and all six categories fall back to their start values together.
                    SHUKEISTR &= " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"
                    ' The previous base row's reader is disposed before the new one opens, so at
                    ' most one category reader is open beside the base reader.
                    If drSHUKEIV IsNot Nothing Then drSHUKEIV.Dispose()
                    ' Opens the category query for the current base row only. Its first result
                    ' row, if any, is copied into WK_COLM below before the next base row replaces
                    ' this reader.
                    drSHUKEIV = dbj.ExecuteSql2(SHUKEISTR, True)
                    ' WK_COLM(60) holds 61 slots. Slots 0 to 59 are used, ten per category in the
                    ' order J0001, then J0011 to J0019. A null column leaves its slot at its start
                    ' value ("0" for the amounts).
                    Dim WK_COLM(60) As String
                    ' Sets the start values: in each block of ten slots (0 to 9, 10 to 19, up to
                    ' 50 to 59), offsets 1 to 6, 8 and 9 get "0". Offsets 0 and 7, which receive
                    ' J0001 and J0017, are not in the list and start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        WK_COLM(k) = "0"
                    Next
                    ' Only the first joined row is read. If a category has more than one row for
                    ' the key, the join returns several rows, and which comes first is up to the
                    ' database. When no row comes back, every slot keeps its start value.
                    If drSHUKEIV.HasRows AndAlso drSHUKEIV.Read Then
                        ' Category 1 (t1, DIV 11) fills slots 0 to 9: slot 0 takes J0001 and slots
                        ' 1 to 9 take J0011 to J0019. Each assignment converts the column value to
                        ' a String.
                        If Not (IsDBNull(drSHUKEIV("t1_J0001"))) Then
                            WK_COLM(0) = drSHUKEIV("t1_J0001")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0011"))) Then
                            WK_COLM(1) = drSHUKEIV("t1_J0011")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0012"))) Then
                            WK_COLM(2) = drSHUKEIV("t1_J0012")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0013"))) Then
                            WK_COLM(3) = drSHUKEIV("t1_J0013")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0014"))) Then
                            WK_COLM(4) = drSHUKEIV("t1_J0014")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0015"))) Then
                            WK_COLM(5) = drSHUKEIV("t1_J0015")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0016"))) Then
                            WK_COLM(6) = drSHUKEIV("t1_J0016")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0017"))) Then
                            WK_COLM(7) = drSHUKEIV("t1_J0017")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0018"))) Then
                            WK_COLM(8) = drSHUKEIV("t1_J0018")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t1_J0019"))) Then
                            WK_COLM(9) = drSHUKEIV("t1_J0019")
                        End If

                        ' Category 2 (t2, DIV 12) fills slots 10 to 19 in the same order, so slot
                        ' 10 plus k holds the same column as slot k of category 1.
                        If Not (IsDBNull(drSHUKEIV("t2_J0001"))) Then
                            WK_COLM(10) = drSHUKEIV("t2_J0001")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0011"))) Then
                            WK_COLM(11) = drSHUKEIV("t2_J0011")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0012"))) Then
                            WK_COLM(12) = drSHUKEIV("t2_J0012")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0013"))) Then
                            WK_COLM(13) = drSHUKEIV("t2_J0013")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0014"))) Then
                            WK_COLM(14) = drSHUKEIV("t2_J0014")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0015"))) Then
                            WK_COLM(15) = drSHUKEIV("t2_J0015")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0016"))) Then
                            WK_COLM(16) = drSHUKEIV("t2_J0016")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0017"))) Then
                            WK_COLM(17) = drSHUKEIV("t2_J0017")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0018"))) Then
                            WK_COLM(18) = drSHUKEIV("t2_J0018")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t2_J0019"))) Then
                            WK_COLM(19) = drSHUKEIV("t2_J0019")
                        End If

                        ' Category 3 (t3, DIV 13) fills slots 20 to 29 in the same column order.
                        If Not (IsDBNull(drSHUKEIV("t3_J0001"))) Then
                            WK_COLM(20) = drSHUKEIV("t3_J0001")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0011"))) Then
                            WK_COLM(21) = drSHUKEIV("t3_J0011")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0012"))) Then
                            WK_COLM(22) = drSHUKEIV("t3_J0012")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0013"))) Then
                            WK_COLM(23) = drSHUKEIV("t3_J0013")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0014"))) Then
                            WK_COLM(24) = drSHUKEIV("t3_J0014")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0015"))) Then
                            WK_COLM(25) = drSHUKEIV("t3_J0015")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0016"))) Then
                            WK_COLM(26) = drSHUKEIV("t3_J0016")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0017"))) Then
                            WK_COLM(27) = drSHUKEIV("t3_J0017")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0018"))) Then
                            WK_COLM(28) = drSHUKEIV("t3_J0018")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t3_J0019"))) Then
                            WK_COLM(29) = drSHUKEIV("t3_J0019")
                        End If

                        ' Category 4 (t4, DIV 14) fills slots 30 to 39 in the same column order.
                        If Not (IsDBNull(drSHUKEIV("t4_J0001"))) Then
                            WK_COLM(30) = drSHUKEIV("t4_J0001")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0011"))) Then
                            WK_COLM(31) = drSHUKEIV("t4_J0011")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0012"))) Then
                            WK_COLM(32) = drSHUKEIV("t4_J0012")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0013"))) Then
                            WK_COLM(33) = drSHUKEIV("t4_J0013")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0014"))) Then
                            WK_COLM(34) = drSHUKEIV("t4_J0014")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0015"))) Then
                            WK_COLM(35) = drSHUKEIV("t4_J0015")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0016"))) Then
                            WK_COLM(36) = drSHUKEIV("t4_J0016")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0017"))) Then
                            WK_COLM(37) = drSHUKEIV("t4_J0017")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0018"))) Then
                            WK_COLM(38) = drSHUKEIV("t4_J0018")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t4_J0019"))) Then
                            WK_COLM(39) = drSHUKEIV("t4_J0019")
                        End If

                        ' Category 5 (t5, DIV 15) fills slots 40 to 49 in the same column order.
                        If Not (IsDBNull(drSHUKEIV("t5_J0001"))) Then
                            WK_COLM(40) = drSHUKEIV("t5_J0001")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0011"))) Then
                            WK_COLM(41) = drSHUKEIV("t5_J0011")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0012"))) Then
                            WK_COLM(42) = drSHUKEIV("t5_J0012")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0013"))) Then
                            WK_COLM(43) = drSHUKEIV("t5_J0013")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0014"))) Then
                            WK_COLM(44) = drSHUKEIV("t5_J0014")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0015"))) Then
                            WK_COLM(45) = drSHUKEIV("t5_J0015")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0016"))) Then
                            WK_COLM(46) = drSHUKEIV("t5_J0016")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0017"))) Then
                            WK_COLM(47) = drSHUKEIV("t5_J0017")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0018"))) Then
                            WK_COLM(48) = drSHUKEIV("t5_J0018")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t5_J0019"))) Then
                            WK_COLM(49) = drSHUKEIV("t5_J0019")
                        End If

                        ' Category 6 (t6, DIV 16) fills slots 50 to 59. Together the six blocks
                        ' cover every slot from 0 to 59.
                        If Not (IsDBNull(drSHUKEIV("t6_J0001"))) Then
                            WK_COLM(50) = drSHUKEIV("t6_J0001")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0011"))) Then
                            WK_COLM(51) = drSHUKEIV("t6_J0011")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0012"))) Then
                            WK_COLM(52) = drSHUKEIV("t6_J0012")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0013"))) Then
                            WK_COLM(53) = drSHUKEIV("t6_J0013")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0014"))) Then
                            WK_COLM(54) = drSHUKEIV("t6_J0014")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0015"))) Then
                            WK_COLM(55) = drSHUKEIV("t6_J0015")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0016"))) Then
                            WK_COLM(56) = drSHUKEIV("t6_J0016")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0017"))) Then
                            WK_COLM(57) = drSHUKEIV("t6_J0017")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0018"))) Then
                            WK_COLM(58) = drSHUKEIV("t6_J0018")
                        End If
                        If Not (IsDBNull(drSHUKEIV("t6_J0019"))) Then
                            WK_COLM(59) = drSHUKEIV("t6_J0019")
                        End If
                    End If
                    ' The locals name each slot by column and category. Column J00xx of category n
                    ' sits in slot 10 × (n − 1) plus the column's offset, with J0001 at offset 0
                    ' and J0011 to J0019 at offsets 1 to 9. For example, J0014_5 is slot 10 × 4 +
                    ' 4 = 44.
                    Dim J0001_1 As String = WK_COLM(0)      '1.新規開業医療機関数
                    Dim J0001_2 As String = WK_COLM(10)     '2.防犯開業医療機関数  
                    Dim J0001_3 As String = WK_COLM(20)     '3.新規開設老人保健施設数  
                    Dim J0001_4 As String = WK_COLM(30)     '4.新規開設介護老人保健施設以外の介護保険施設数  
                    Dim J0001_5 As String = WK_COLM(40)     '5.新規開設介護予防居宅支援事業所数  
                    Dim J0001_6 As String = WK_COLM(50)     '6.新規開設居宅介護支援事業所（介護予防居宅介護支援事業所を含む。）数  
                    Dim J0011_1 As String = WK_COLM(1)      '1.新設医療機関の診療報酬請求に係る医療機関コード数  
                    Dim J0011_2 As String = WK_COLM(11)     '2.防犯開業医療機関の診療報酬請求に係る医療機関コード数  
                    Dim J0011_3 As String = WK_COLM(21)     '3.新設老人保健施設の介護給付費請求に係る医療機関コード数  
                    Dim J0011_4 As String = WK_COLM(31)     '4.新設介護老人保健施設以外の介護保険施設の介護給付費に係る事業所番号数  
                    Dim J0011_5 As String = WK_COLM(41)     '5.新設介護予防居宅支援事業所の介護給付費に係る事業所番号数  
                    Dim J0011_6 As String = WK_COLM(51)     '6.新設居宅介護支援事業所（介護予防居宅介護支援事業所を含む。）の介護給付費に係る事業所番号数  
                    Dim J0012_1 As String = WK_COLM(2)      '1.新設医療機関における指定前、かつ、診療報酬請求実績がないものの延日数
                    Dim J0012_2 As String = WK_COLM(12)     '2.防犯開業医療機関における指定前、かつ、診療報酬請求実績が無いものの延日数
                    Dim J0012_3 As String = WK_COLM(22)     '3.新設老人保健施設における指定前かかつ介護給付費の請求実績がないものの延日数
                    Dim J0012_4 As String = WK_COLM(32)     '4.新設介護老人保健施設以外の介護保険施設における指定前、かつ、介護給付費の請求実績がないものの延事業所数
                    Dim J0012_5 As String = WK_COLM(42)     '5.新設介護予防居宅支援事業所における指定前、かつ、介護給付費の請求所得がないものの延事業所数
                    Dim J0012_6 As String = WK_COLM(52)     '6.新設支援介護予防居宅支援事業所（介護予防居宅介護支援事業所を含む）における指定前、かつ介護給付費の請求実績がないものの延事業所数
                    Dim J0013_1 As String = WK_COLM(3)      '1.保険者が受け付けた診療報酬請求の延件数
                    Dim J0013_2 As String = WK_COLM(13)     '2.保険者が受け付けた診療報酬請求の延件数
                    Dim J0013_3 As String = WK_COLM(23)     '3.保険者が受け付けた老人保険施設に係る介護給付費請求の延件数
                    Dim J0013_4 As String = WK_COLM(33)     '4.保険者が受け付けた介護老人保健施設以外の介護保険施設に係る介護給付費請求の延件数
                    Dim J0013_5 As String = WK_COLM(43)     '5.保険者が受け付けた介護予防居宅支援事業所に係る介護給付費請求の延件数
                    Dim J0013_6 As String = WK_COLM(53)     '6.保険者が受け付けた居宅介護支援事業所（介護予防居宅介護支援事業所を含む）に係る介護給付費請求の延件数
                    Dim J0014_1 As String = WK_COLM(4)      '1.保険者が受け付けた診療報酬請求明細書その他の保険者が受け付けた書面の延枚数
                    Dim J0014_2 As String = WK_COLM(14)     '2.保険者が受け付けた診療報酬請求明細書その他の保険者が受け付けた書面の延枚数
                    Dim J0014_3 As String = WK_COLM(24)     '3.保険者が受け付けた老人保険施設に係る介護給付費明細書その他の保険者が受け付けた書面の延枚数
                    Dim J0014_4 As String = WK_COLM(34)     '4.保険者が受け付けた介護老人保険施設以外の介護保険施設に係る介護給付費明細書その他の保険者が受け付けた書面の延枚数
                    Dim J0014_5 As String = WK_COLM(44)     '5.保険者が受け付けた介護予防居宅支援事業所に係る介護給付費明細書その他の保険者が受け付けた書面の延枚数
                    Dim J0014_6 As String = WK_COLM(54)     '6.保険者が受け付けた居宅介護支援事業所（介護予防居宅介護支援事業所を含む）に係る介護給付費明細書その他の保険者が受け付けた書面の延枚数
                    Dim J0015_1 As String = WK_COLM(5)      '1.支払基金に提出された件数
                    Dim J0015_2 As String = WK_COLM(15)     '2.支払基金に提出された件数
                    Dim J0015_3 As String = WK_COLM(25)     '3.支払基金に提出された件数
                    Dim J0015_4 As String = WK_COLM(35)     '4.支払基金に提出された件数
                    Dim J0015_5 As String = WK_COLM(45)     '5.支払基金に提出された件数
                    Dim J0015_6 As String = WK_COLM(55)     '6.支払基金に提出された件数
                    Dim J0016_1 As String = WK_COLM(6)      '1.支払基金に提出された枚数
                    Dim J0016_2 As String = WK_COLM(16)     '2.支払基金に提出された枚数
                    Dim J0016_3 As String = WK_COLM(26)     '3.支払基金に提出された枚数
                    Dim J0016_4 As String = WK_COLM(36)     '4.支払基金に提出された枚数
                    Dim J0016_5 As String = WK_COLM(46)     '5.支払基金に提出された枚数
                    Dim J0016_6 As String = WK_COLM(56)     '6.支払基金に提出された枚数
                    Dim J0017_1 As String = WK_COLM(7)      '1.国保連合会に送付された件数（FDシステムを通じた件数に限る)
                    Dim J0017_2 As String = WK_COLM(17)     '2.国保連合会に送付された件数（FDシステムを通じた件数は限る)
                    Dim J0017_3 As String = WK_COLM(27)     '3.国保連合会に送付された件数（FDシステムを通じた件数に限る)
                    Dim J0017_4 As String = WK_COLM(37)     '4.国保連合会に送付された件数（FDシステムを通じた件数に限る)
                    Dim J0017_5 As String = WK_COLM(47)     '5.国保連合会に送付された件数（FDシステムを通じた件数に限る)
                    Dim J0017_6 As String = WK_COLM(57)     '6.国保連合会に送付された件数（FDシステムを通じた件数に限る)
                    Dim J0018_1 As String = WK_COLM(8)      '1.国保連合会に送付された枚数（FDシステムを通じた枚数に限る)
                    Dim J0018_2 As String = WK_COLM(18)     '2.国保連合会に送付された枚数（FDシステムを通じた枚数に限る)
                    Dim J0018_3 As String = WK_COLM(28)     '3.国保連合会に送付された枚数（FDシステムを通じた枚数に限る)
                    Dim J0018_4 As String = WK_COLM(38)     '4.国保連合会に送付された枚数（FDシステムを通じた枚数に限る)
                    Dim J0018_5 As String = WK_COLM(48)     '5.国保連合会に送付された枚数（FDシステムを通じた枚数に限る)
                    Dim J0018_6 As String = WK_COLM(58)     '6.国保連合会に送付された枚数（FDシステムを通じた枚数に限る)
                    Dim J0019_1 As String = WK_COLM(9)      '1.国保連合会が受け付けた件数
                    Dim J0019_2 As String = WK_COLM(19)     '2.国保連合会が受け付けた件数
                    Dim J0019_3 As String = WK_COLM(29)     '3.国保連合会が受け付けた件数
                    Dim J0019_4 As String = WK_COLM(39)     '4.国保連合会が受け付けた件数
                    Dim J0019_5 As String = WK_COLM(49)     '5.国保連合会が受け付けた件数
                    Dim J0019_6 As String = WK_COLM(59)     '6.国保連合会が受け付けた件数
                    ' OUTCNT is raised before the array is resized, so the new record goes into
                    ' the column numbered by the incremented count. A count left by an earlier
                    ' call is continued, not reset.
                    OUTCNT += 1
                    ' ReDim Preserve can only change the last dimension, so the field index stays
                    ' fixed at 0 to 200 and only the record index grows. Earlier records keep
                    ' their fields. Field slots not set below stay Nothing in each new record.
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)
                    ' Field 0 is the two-digit year of NENDO, parsed again from the reader value
                    ' rather than taken from WKNEND5.
                    JISYFDW(0, OUTCNT) = Date.Parse(drJISY("tb1_NENDO")).ToString("yy")
                    ' Fields 1 and 2 are zero-padded codes: TCD 1 becomes "01" and HCD 5 becomes
                    ' "005". A value with more digits than the pattern is written in full, not
                    ' cut.
                    JISYFDW(1, OUTCNT) = Val(drJISY("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(drJISY("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Field 4 is the day the method runs, written as two digits each for year,
                    ' month and day, so every record from one run carries the same value.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The insurer master's DIV is looked up by HCD and TCD and written as one digit.
                    ' Val turns a non-numeric result into 0, and a value of 10 or more widens the
                    ' field.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & drJISY("tb1_HCD") & " and TCD=" & drJISY("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces. Fields 7 to 46 and 54 to 76 are not set by
                    ' this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)            'SPACE
                    ' Field 47 takes the base row's J0001 text and pads it on the right with
                    ' spaces until LenB reports 10; a value with LenB 3, for example, gets 7
                    ' spaces. A value whose LenB is already 10 or more is kept as it is, never
                    ' cut.
                    JISYFDW(47, OUTCNT) = If(LenB(drJISY("tb1_J0001")) < 10, drJISY("tb1_J0001") & New String(" ", 10 - LenB(drJISY("tb1_J0001"))), drJISY("tb1_J0001"))
                    ' Fields 77 to 85 hold the base row's J0011 to J0019 as 13-character signed
                    ' numbers. Each starts with "0" for zero or above, or "-" for below zero,
                    ' followed by the absolute value in twelve zero-padded digits. For example,
                    ' 1234 becomes "0000000001234" and -56 becomes "-000000000056". Any fractional
                    ' part is rounded away by the integer pattern.
                    JISYFDW(77, OUTCNT) = If(drJISY("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(drJISY("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(drJISY("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(drJISY("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(drJISY("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(drJISY("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0016"))).ToString("000000000000"))
                    ' Only J0017 is multiplied by 100000 before formatting, which moves five
                    ' decimal places into the integer digits. For example, 0.12345 becomes 12345
                    ' and is written as "0000000012345". A value with more than five decimals is
                    ' rounded at the fifth.
                    JISYFDW(83, OUTCNT) = If(drJISY("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(drJISY("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(drJISY("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(drJISY("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(drJISY("tb1_J0019"))).ToString("000000000000"))


                    ' The six category blocks share one layout. The J0001 text of category n goes
                    ' to field 47 + n, padded as for field 47. Its nine amounts go to nine
                    ' consecutive fields starting at 86 + 9 × (n − 1), in the order J0011 to
                    ' J0019. Category 1 thus uses field 48 and fields 86 to 94, and category 6
                    ' uses field 53 and fields 131 to 139.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001_1) < 10, J0001_1 & New String(" ", 10 - LenB(J0001_1)), J0001_1)
                    ' The string is turned into a number for the sign test and parsed again by
                    ' Decimal.Parse for the digits. A missing amount is "0" here and is written
                    ' as zero.
                    JISYFDW(86, OUTCNT) = If(J0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_1)).ToString("000000000000"))
                    ' Follows the sign-and-twelve-digit rule of field 86. A slot holding text that
                    ' is not a number makes the numeric conversion throw, and the Catch then
                    ' reports it with the method name.
                    JISYFDW(87, OUTCNT) = If(J0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_1)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0016_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_1)).ToString("000000000000"))
                    ' As for field 83, J0017 is scaled by 100000. Its slot starts as Nothing
                    ' rather than "0". With Option Strict Off, a Nothing string converts to 0 in
                    ' both the sign test and the multiplication, so a missing value is written as
                    ' "0000000000000".
                    JISYFDW(92, OUTCNT) = If(J0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_1 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_1)).ToString("000000000000"))
                    ' Category 2 uses field 49 for its J0001 text and fields 95 to 103 for its
                    ' amounts.
                    JISYFDW(49, OUTCNT) = If(LenB(J0001_2) < 10, J0001_2 & New String(" ", 10 - LenB(J0001_2)), J0001_2)
                    JISYFDW(95, OUTCNT) = If(J0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J0016_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_2)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"))
                    ' Category 3 uses field 50 for its J0001 text and fields 104 to 112 for its
                    ' amounts.
                    JISYFDW(50, OUTCNT) = If(LenB(J0001_3) < 10, J0001_3 & New String(" ", 10 - LenB(J0001_3)), J0001_3)
                    JISYFDW(104, OUTCNT) = If(J0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(J0016_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_3)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"))
                    ' Category 4 uses field 51 for its J0001 text and fields 113 to 121 for its
                    ' amounts.
                    JISYFDW(51, OUTCNT) = If(LenB(J0001_4) < 10, J0001_4 & New String(" ", 10 - LenB(J0001_4)), J0001_4)
                    JISYFDW(113, OUTCNT) = If(J0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(J0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J0016_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_4)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_4 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"))
                    ' Category 5 uses field 52 for its J0001 text and fields 122 to 130 for its
                    ' amounts.
                    JISYFDW(52, OUTCNT) = If(LenB(J0001_5) < 10, J0001_5 & New String(" ", 10 - LenB(J0001_5)), J0001_5)
                    JISYFDW(122, OUTCNT) = If(J0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(J0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J0016_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_5)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(J0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"))
                    ' Category 6 uses field 53 for its J0001 text and fields 131 to 139 for its
                    ' amounts. Field 139 is the highest field this method sets; fields 140 to 200
                    ' stay unset.
                    JISYFDW(53, OUTCNT) = If(LenB(J0001_6) < 10, J0001_6 & New String(" ", 10 - LenB(J0001_6)), J0001_6)
                    JISYFDW(131, OUTCNT) = If(J0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(J0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(J0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(J0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(J0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(J0016_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_6)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(J0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(J0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(J0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"))
                Loop

            End If
        Catch ex As Exception
            ' Wraps any failure, including a conversion error in a single field, by putting the
            ' method name in front of the message and keeping the original as InnerException.
            ' Records already appended to JISYFDW, and the raised OUTCNT, stay as they are.
            Throw New Exception("DJOY07036F03 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, disposing the last category reader first and
            ' then the base reader.
            If drSHUKEIV IsNot Nothing Then drSHUKEIV.Dispose()
            If Not drJISY Is Nothing Then
                drJISY.Dispose()
            End If

        End Try
        ' Reached only when the Try block finished without an exception.
        DJOY07036F03 = True
    End Function
End Class
