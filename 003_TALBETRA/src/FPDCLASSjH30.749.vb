' Builds fixed-width output records for one prefecture code over a range of years, with one record
' for each qualifying DIV 19 row of JISY09F21A. DJOY08022F05 first runs a filtered query for these
' driving rows. For each driving row it runs a second query that fetches the same NENDO, TCD and
' HCD at DIV 20 to 25 and copies the six blocks into a string array. Each record is stored as a
' new column of the shared JISYFDW array, counted by the shared OUTCNT, so callers read results
' from those members rather than from the return value. The two Shared helpers turn the caller's
' year and code arguments into SQL text before the first query runs.
Imports System.Data.Odbc
Imports System.Math
Imports TALBETRA.modString
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' g開始年度 and g終了年度 bound the NENDO range, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ fixes TCD, and an empty or Nothing
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD, because VB's = treats Nothing as equal to "". The Catch
    ''' always rethrows, so a call either returns True or throws. Records appended to JISYFDW before
    ''' a failure stay there, and OUTCNT stays advanced.
    ''' </summary>
    Public Function DJOY08022F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs walks the driving DIV 19 rows. rs2 holds the detail query for the current row and is
        ' replaced on each row, so both are open at the same time. Both are disposed in Finally.
        Dim rs As OdbcDataReader = Nothing
        Dim rs2 As OdbcDataReader = Nothing

        Dim sql As String = ""
        Dim sql2 As String = ""

        ' Holds the current row's NENDO as a Date so it can be written back into the detail query
        ' in a fixed yyyy/MM/dd pattern.
        Dim wintnendo As Date

        ' The tb1_ aliases are the names the loop reads back through rs(...), so renaming a column
        ' or alias here means changing every rs("tb1_...") lookup further down as well.
        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.J0001 As tb1_J0001"
        sql = sql & ", tb1.J0011 As tb1_J0011"
        sql = sql & ", tb1.J0012 As tb1_J0012"
        sql = sql & ", tb1.J0013 As tb1_J0013"
        sql = sql & ", tb1.J0014 As tb1_J0014"
        sql = sql & ", tb1.J0015 As tb1_J0015"
        sql = sql & ", tb1.J0017 As tb1_J0017"
        sql = sql & ", tb1.J0018 As tb1_J0018"
        sql = sql & ", tb1.J0019 As tb1_J0019"

        sql = sql & ", tb1.NENDO  As tb1_NENDO "
        sql = sql & ", tb1.TCD  As tb1_TCD "
        sql = sql & ", tb1.HCD  As tb1_HCD "

        sql = sql & " from JISY09F21A As tb1 "

        ' With no insurer code the query covers every insurer of the prefecture; otherwise it also
        ' matches HCD. The remaining filters are identical in both branches, so an edit to one
        ' usually belongs in the other too.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sql = sql & " where "
            ' SqlTextLiteralF05 doubles any single quote so the year text stays inside its quotes;
            ' for example O'Y becomes O''Y. BETWEEN includes both ends of the range.
            sql = sql & " tb1.NENDO between '" & SqlTextLiteralF05(g開始年度) & "' and '" & SqlTextLiteralF05(g終了年度) & "' "
            ' SqlIntegerLiteralF05 throws for a code that is not a whole number. This runs before
            ' the Try block, so that ArgumentException reaches the caller without the method-name
            ' prefix the Catch adds.
            sql = sql & "  and  " & " tb1.TCD=" & SqlIntegerLiteralF05(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
            ' Only DIV 19 rows drive the output and decide how many records are written; the six
            ' detail blocks come from DIV 20 to 25 in the second query.
            sql = sql & "  and  " & " tb1.DIV=19"
            ' Keeps only insurers that have a 保険者マスタ row with the same HCD and TCD. Field 5 later
            ' reads DIV from that same table.
            sql = sql & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "
            ' The subquery must yield 1. When 報告マスタ has no matching row it yields NULL, the
            ' comparison is not true, and the driving row is dropped.
            sql = sql & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1"

            ' Codes 901 through 914 are left out of the output in this branch and in the other
            ' one.
            sql = sql & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            sql = sql & " where "
            sql = sql & " tb1.NENDO between '" & SqlTextLiteralF05(g開始年度) & "' and '" & SqlTextLiteralF05(g終了年度) & "' "
            sql = sql & "  and  " & " tb1.TCD=" & SqlIntegerLiteralF05(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
            ' HCD is compared as an integer literal here, while the exclusion list below quotes
            ' its codes as text.
            sql = sql & "  and  " & " tb1.HCD=" & SqlIntegerLiteralF05(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "

            sql = sql & "  and  " & " tb1.DIV=19"
            sql = sql & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) "
            sql = sql & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1"
            sql = sql & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Starts as False, but no path returns it: the Catch always throws, so reaching the end of
        ' the function sets True.
        DJOY08022F05 = False
        Try
            ' ExecuteSql2 returns the driving reader. rs stays open while each detail query runs
            ' on rs2 inside the loop.
            rs = dbj.ExecuteSql2(sql)
            ' With no matching rows nothing is appended, OUTCNT is unchanged and the method still
            ' returns True.
            If rs.HasRows Then
                Do Until rs.Read = False
                    ' The conversion to Date happens here, so a NENDO that cannot be read as a
                    ' date throws, and the Catch wraps that exception.
                    wintnendo = rs("tb1_NENDO")
                    sql2 = ""
                    ' The same table is joined six times, once for each detail division. Each
                    ' alias's columns get a t1_ to t6_ prefix, which the copy block below reads
                    ' back by name.
                    sql2 = sql2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    sql2 = sql2 & " FROM JISY09F21A As t1,JISY09F21A As t2,JISY09F21A As t3,JISY09F21A As t4,JISY09F21A As t5,JISY09F21A As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current driving row. The / in the date pattern is the current culture's date
                    ' separator. TCD and HCD go in unquoted, exactly as the reader returns them.
                    sql2 = sql2 & " WHERE t1.NENDO = t2.NENDO" &
                                                              " AND t1.TCD   = t2.TCD" &
                                                              " AND t1.HCD   = t2.HCD" &
                                                              " AND t1.NENDO = t3.NENDO" &
                                                              " AND t1.TCD   = t3.TCD" &
                                                              " AND t1.HCD   = t3.HCD" &
                                                              " AND t1.NENDO = t4.NENDO" &
                                                              " AND t1.TCD   = t4.TCD" &
                                                              " AND t1.HCD   = t4.HCD" &
                                                              " AND t1.NENDO = t5.NENDO" &
                                                              " AND t1.TCD   = t5.TCD" &
                                                              " AND t1.HCD   = t5.HCD" &
                                                              " AND t1.NENDO = t6.NENDO" &
                                                              " AND t1.TCD   = t6.TCD" &
                                                              " AND t1.HCD   = t6.HCD" &
                                                              " AND " & " t1.NENDO='" & wintnendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD") & ""

                    ' The database does the arithmetic, so t1 to t6 are DIV 20, 21, 22, 23, 24 and
                    ' 25. These are inner joins: if any one of the six rows is missing, the query
                    ' returns nothing and all six blocks keep their defaults.
                    sql2 = sql2 & " AND t1.DIV=01+19" &
                                  " AND t2.DIV=02+19" &
                                  " AND t3.DIV=03+19" &
                                  " AND t4.DIV=04+19" &
                                  " AND t5.DIV=05+19" &
                                  " AND t6.DIV=06+19"

                    ' Releases the previous row's detail reader before the variable is reused;
                    ' Finally releases the last one.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(sql2)
                    ' There are 61 slots and indexes 0 to 59 are used: ten per division, in the
                    ' order t1 to t6. Within a block, offset 0 holds J0001 and offsets 1 to 9 hold
                    ' J0011 to J0019. For example, t3.J0014 goes to wa(24). An amount slot keeps
                    ' "0" when its column is NULL or the detail query returns no rows.
                    Dim wa(60) As String
                    ' Multiples of ten are skipped, so each J0001 slot stays Nothing unless a
                    ' non-NULL J0001 is read below.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then wa(k0) = "0"
                    Next
                    ' Only the first detail row is used, and any further rows are ignored.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        ' Block t1 (DIV 20) fills slots 0 to 9. Each column is copied only when it
                        ' is not NULL, so a NULL keeps the default set above.
                        If Not (IsDBNull(rs2("t1_J0001"))) Then
                            wa(0) = rs2("t1_J0001")
                        End If
                        If Not (IsDBNull(rs2("t1_J0011"))) Then
                            wa(1) = rs2("t1_J0011")
                        End If
                        If Not (IsDBNull(rs2("t1_J0012"))) Then
                            wa(2) = rs2("t1_J0012")
                        End If
                        If Not (IsDBNull(rs2("t1_J0013"))) Then
                            wa(3) = rs2("t1_J0013")
                        End If
                        If Not (IsDBNull(rs2("t1_J0014"))) Then
                            wa(4) = rs2("t1_J0014")
                        End If
                        If Not (IsDBNull(rs2("t1_J0015"))) Then
                            wa(5) = rs2("t1_J0015")
                        End If
                        If Not (IsDBNull(rs2("t1_J0016"))) Then
                            wa(6) = rs2("t1_J0016")
                        End If
                        If Not (IsDBNull(rs2("t1_J0017"))) Then
                            wa(7) = rs2("t1_J0017")
                        End If
                        If Not (IsDBNull(rs2("t1_J0018"))) Then
                            wa(8) = rs2("t1_J0018")
                        End If
                        If Not (IsDBNull(rs2("t1_J0019"))) Then
                            wa(9) = rs2("t1_J0019")
                        End If

                        ' Block t2 (DIV 21) fills slots 10 to 19 by the same rule.
                        If Not (IsDBNull(rs2("t2_J0001"))) Then
                            wa(10) = rs2("t2_J0001")
                        End If
                        If Not (IsDBNull(rs2("t2_J0011"))) Then
                            wa(11) = rs2("t2_J0011")
                        End If
                        If Not (IsDBNull(rs2("t2_J0012"))) Then
                            wa(12) = rs2("t2_J0012")
                        End If
                        If Not (IsDBNull(rs2("t2_J0013"))) Then
                            wa(13) = rs2("t2_J0013")
                        End If
                        If Not (IsDBNull(rs2("t2_J0014"))) Then
                            wa(14) = rs2("t2_J0014")
                        End If
                        If Not (IsDBNull(rs2("t2_J0015"))) Then
                            wa(15) = rs2("t2_J0015")
                        End If
                        If Not (IsDBNull(rs2("t2_J0016"))) Then
                            wa(16) = rs2("t2_J0016")
                        End If
                        If Not (IsDBNull(rs2("t2_J0017"))) Then
                            wa(17) = rs2("t2_J0017")
                        End If
                        If Not (IsDBNull(rs2("t2_J0018"))) Then
                            wa(18) = rs2("t2_J0018")
                        End If
                        If Not (IsDBNull(rs2("t2_J0019"))) Then
                            wa(19) = rs2("t2_J0019")
                        End If
                        ' Block t3 (DIV 22) fills slots 20 to 29.
                        If Not (IsDBNull(rs2("t3_J0001"))) Then
                            wa(20) = rs2("t3_J0001")
                        End If
                        If Not (IsDBNull(rs2("t3_J0011"))) Then
                            wa(21) = rs2("t3_J0011")
                        End If
                        If Not (IsDBNull(rs2("t3_J0012"))) Then
                            wa(22) = rs2("t3_J0012")
                        End If
                        If Not (IsDBNull(rs2("t3_J0013"))) Then
                            wa(23) = rs2("t3_J0013")
                        End If
                        If Not (IsDBNull(rs2("t3_J0014"))) Then
                            wa(24) = rs2("t3_J0014")
                        End If
                        If Not (IsDBNull(rs2("t3_J0015"))) Then
                            wa(25) = rs2("t3_J0015")
                        End If
                        If Not (IsDBNull(rs2("t3_J0016"))) Then
                            wa(26) = rs2("t3_J0016")
                        End If
                        If Not (IsDBNull(rs2("t3_J0017"))) Then
                            wa(27) = rs2("t3_J0017")
                        End If
                        If Not (IsDBNull(rs2("t3_J0018"))) Then
                            wa(28) = rs2("t3_J0018")
                        End If
                        If Not (IsDBNull(rs2("t3_J0019"))) Then
                            wa(29) = rs2("t3_J0019")
                        End If

                        ' Block t4 (DIV 23) fills slots 30 to 39.
                        If Not (IsDBNull(rs2("t4_J0001"))) Then
                            wa(30) = rs2("t4_J0001")
                        End If
                        If Not (IsDBNull(rs2("t4_J0011"))) Then
                            wa(31) = rs2("t4_J0011")
                        End If
                        If Not (IsDBNull(rs2("t4_J0012"))) Then
                            wa(32) = rs2("t4_J0012")
                        End If
                        If Not (IsDBNull(rs2("t4_J0013"))) Then
                            wa(33) = rs2("t4_J0013")
                        End If
                        If Not (IsDBNull(rs2("t4_J0014"))) Then
                            wa(34) = rs2("t4_J0014")
                        End If
                        If Not (IsDBNull(rs2("t4_J0015"))) Then
                            wa(35) = rs2("t4_J0015")
                        End If
                        If Not (IsDBNull(rs2("t4_J0016"))) Then
                            wa(36) = rs2("t4_J0016")
                        End If
                        If Not (IsDBNull(rs2("t4_J0017"))) Then
                            wa(37) = rs2("t4_J0017")
                        End If
                        If Not (IsDBNull(rs2("t4_J0018"))) Then
                            wa(38) = rs2("t4_J0018")
                        End If
                        If Not (IsDBNull(rs2("t4_J0019"))) Then
                            wa(39) = rs2("t4_J0019")
                        End If

                        ' Block t5 (DIV 24) fills slots 40 to 49.
                        If Not (IsDBNull(rs2("t5_J0001"))) Then
                            wa(40) = rs2("t5_J0001")
                        End If
                        If Not (IsDBNull(rs2("t5_J0011"))) Then
                            wa(41) = rs2("t5_J0011")
                        End If
                        If Not (IsDBNull(rs2("t5_J0012"))) Then
                            wa(42) = rs2("t5_J0012")
                        End If
                        If Not (IsDBNull(rs2("t5_J0013"))) Then
                            wa(43) = rs2("t5_J0013")
                        End If
                        If Not (IsDBNull(rs2("t5_J0014"))) Then
                            wa(44) = rs2("t5_J0014")
                        End If
                        If Not (IsDBNull(rs2("t5_J0015"))) Then
                            wa(45) = rs2("t5_J0015")
                        End If
                        If Not (IsDBNull(rs2("t5_J0016"))) Then
                            wa(46) = rs2("t5_J0016")
                        End If
                        If Not (IsDBNull(rs2("t5_J0017"))) Then
                            wa(47) = rs2("t5_J0017")
                        End If
                        If Not (IsDBNull(rs2("t5_J0018"))) Then
                            wa(48) = rs2("t5_J0018")
                        End If
                        If Not (IsDBNull(rs2("t5_J0019"))) Then
                            wa(49) = rs2("t5_J0019")
                        End If

                        ' Block t6 (DIV 25) fills slots 50 to 59, the last slot used.
                        If Not (IsDBNull(rs2("t6_J0001"))) Then
                            wa(50) = rs2("t6_J0001")
                        End If
                        If Not (IsDBNull(rs2("t6_J0011"))) Then
                            wa(51) = rs2("t6_J0011")
                        End If
                        If Not (IsDBNull(rs2("t6_J0012"))) Then
                            wa(52) = rs2("t6_J0012")
                        End If
                        If Not (IsDBNull(rs2("t6_J0013"))) Then
                            wa(53) = rs2("t6_J0013")
                        End If
                        If Not (IsDBNull(rs2("t6_J0014"))) Then
                            wa(54) = rs2("t6_J0014")
                        End If
                        If Not (IsDBNull(rs2("t6_J0015"))) Then
                            wa(55) = rs2("t6_J0015")
                        End If
                        If Not (IsDBNull(rs2("t6_J0016"))) Then
                            wa(56) = rs2("t6_J0016")
                        End If
                        If Not (IsDBNull(rs2("t6_J0017"))) Then
                            wa(57) = rs2("t6_J0017")
                        End If
                        If Not (IsDBNull(rs2("t6_J0018"))) Then
                            wa(58) = rs2("t6_J0018")
                        End If
                        If Not (IsDBNull(rs2("t6_J0019"))) Then
                            wa(59) = rs2("t6_J0019")
                        End If
                    End If

                    ' T, U, V, W, X and Y name the six blocks in division order, DIV 20 to DIV 25.
                    ' Each is a plain copy of its wa slot, so a slot index of 10 times the block
                    ' number plus an offset maps to one of these locals.
                    Dim T_J0001 As String = wa(0)
                    Dim U_J0001 As String = wa(10)
                    Dim V_J0001 As String = wa(20)
                    Dim W_J0001 As String = wa(30)
                    Dim X_J0001 As String = wa(40)
                    Dim Y_J0001 As String = wa(50)
                    Dim T_J0011 As String = wa(1)    '調整前28年度粗付加率
                    Dim U_J0011 As String = wa(11)
                    Dim V_J0011 As String = wa(21)
                    Dim W_J0011 As String = wa(31)
                    Dim X_J0011 As String = wa(41)
                    Dim Y_J0011 As String = wa(51)
                    Dim T_J0012 As String = wa(2)   '28年度基準単価
                    Dim U_J0012 As String = wa(12)
                    Dim V_J0012 As String = wa(22)
                    Dim W_J0012 As String = wa(32)
                    Dim X_J0012 As String = wa(42)
                    Dim Y_J0012 As String = wa(52)
                    Dim T_J0013 As String = wa(3)  '28年度算定点数1
                    Dim U_J0013 As String = wa(13) '28年度算定点数2
                    Dim V_J0013 As String = wa(23) '28年度算定点数3
                    Dim W_J0013 As String = wa(33) '28年度算定点数４
                    Dim X_J0013 As String = wa(43) '28年度算定点数5
                    Dim Y_J0013 As String = wa(53) '28年度算定点数6
                    Dim T_J0014 As String = wa(4)   '27度保険者負担金額
                    Dim U_J0014 As String = wa(14)
                    Dim V_J0014 As String = wa(24)
                    Dim W_J0014 As String = wa(34)
                    Dim X_J0014 As String = wa(44)
                    Dim Y_J0014 As String = wa(54)
                    Dim T_J0015 As String = wa(5)   '28年度概算額
                    Dim U_J0015 As String = wa(15)
                    Dim V_J0015 As String = wa(25)
                    Dim W_J0015 As String = wa(35)
                    Dim X_J0015 As String = wa(45)
                    Dim Y_J0015 As String = wa(55)
                    Dim T_J0016 As String = wa(6)   '調整後の26年度粗付加率
                    Dim U_J0016 As String = wa(16)
                    Dim V_J0016 As String = wa(26)
                    Dim W_J0016 As String = wa(36)
                    Dim X_J0016 As String = wa(46)
                    Dim Y_J0016 As String = wa(56)
                    Dim T_J0017 As String = wa(7)   '1人当たり調整率
                    Dim U_J0017 As String = wa(17)
                    Dim V_J0017 As String = wa(27)
                    Dim W_J0017 As String = wa(37)
                    Dim X_J0017 As String = wa(47)
                    Dim Y_J0017 As String = wa(57)
                    Dim T_J0018 As String = wa(8)   '28年度補正予算点数
                    Dim U_J0018 As String = wa(18)
                    Dim V_J0018 As String = wa(28)
                    Dim W_J0018 As String = wa(38)
                    Dim X_J0018 As String = wa(48)
                    Dim Y_J0018 As String = wa(58)
                    Dim T_J0019 As String = wa(9)   '28年度補正予算概算額
                    Dim U_J0019 As String = wa(19)
                    Dim V_J0019 As String = wa(29)
                    Dim W_J0019 As String = wa(39)
                    Dim X_J0019 As String = wa(49)
                    Dim Y_J0019 As String = wa(59)

                    ' Each driving row adds one record column. OUTCNT is shared state, so the
                    ' first index filled depends on its value before the call.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, so the first bound has to
                    ' stay 200 wherever JISYFDW is resized.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the last two digits of the year in NENDO.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Val followed by format "00" pads the prefecture code to two digits, so 7
                    ' gives "07". A value of 100 or more keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    ' Same for the insurer code with three digits: 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "05" for every record this method writes.
                    JISYFDW(3, OUTCNT) = "05"
                    ' Field 4 stamps today's date as yyMMdd, so the output differs with the day
                    ' the method runs even when the data is unchanged.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Refer2 is given the table, the DIV column and an HCD and TCD condition. Val
                    ' keeps only a leading number, and format "0" writes it without padding, so
                    ' text with no leading number becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is a stretch of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)


                    ' Field 47 is the driving row's own J0001, right-padded with spaces until LenB
                    ' reports 10. A value whose LenB is already 10 or more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    ' Each amount field is 13 characters: a sign character ("0" for zero or more,
                    ' "-" below zero), then 12 digits of the absolute value. For example, -123
                    ' gives "-000000000123" and 45 gives "0000000000045". The 12-digit pattern has
                    ' no decimal point, so any fraction is rounded away.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as whole digits; for example, 0.12345 gives "0000000012345".
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))   '1人当たり調整率
                    ' Fields 77 to 84 hold the driving row's amounts in the order J0011 to J0015,
                    ' then J0017, J0018 and J0019.
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' Block T (DIV 20) writes its J0001 to field 48 and its amounts to fields 85
                    ' to 92, in the same column order as fields 77 to 84. Each later block moves
                    ' the name field up by one and the amount fields up by eight.
                    JISYFDW(48, OUTCNT) = If(LenB(T_J0001) < 10, T_J0001 & Space(10 - LenB(T_J0001)), T_J0001)
                    ' The division values are strings, so the ">= 0" test converts them at run
                    ' time. A slot left at "0" is written as zero. Decimal.Parse reads with the
                    ' current culture.
                    JISYFDW(85, OUTCNT) = If(T_J0011 >= 0, "0" & Abs(Decimal.Parse(T_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(T_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(T_J0012 >= 0, "0" & Abs(Decimal.Parse(T_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(T_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(T_J0013 >= 0, "0" & Abs(Decimal.Parse(T_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(T_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(T_J0014 >= 0, "0" & Abs(Decimal.Parse(T_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(T_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(T_J0015 >= 0, "0" & Abs(Decimal.Parse(T_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(T_J0015)).ToString("000000000000"))
                    ' The string is multiplied by 100000 at run time before parsing, so a slot
                    ' left at "0" still comes out as zero.
                    JISYFDW(90, OUTCNT) = If(T_J0017 >= 0, "0" & Abs(Decimal.Parse(T_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(T_J0017 * 100000)).ToString("000000000000")) '1人当たり調整率
                    JISYFDW(91, OUTCNT) = If(T_J0018 >= 0, "0" & Abs(Decimal.Parse(T_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(T_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(T_J0019 >= 0, "0" & Abs(Decimal.Parse(T_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(T_J0019)).ToString("000000000000"))

                    ' Block U (DIV 21) uses field 49 and fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(U_J0001) < 10, U_J0001 & Space(10 - LenB(U_J0001)), U_J0001)
                    JISYFDW(93, OUTCNT) = If(U_J0011 >= 0, "0" & Abs(Decimal.Parse(U_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(U_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(U_J0012 >= 0, "0" & Abs(Decimal.Parse(U_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(U_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(U_J0013 >= 0, "0" & Abs(Decimal.Parse(U_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(U_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(U_J0014 >= 0, "0" & Abs(Decimal.Parse(U_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(U_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(U_J0015 >= 0, "0" & Abs(Decimal.Parse(U_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(U_J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(U_J0017 >= 0, "0" & Abs(Decimal.Parse(U_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(U_J0017 * 100000)).ToString("000000000000")) '1人当たり調整率
                    JISYFDW(99, OUTCNT) = If(U_J0018 >= 0, "0" & Abs(Decimal.Parse(U_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(U_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(U_J0019 >= 0, "0" & Abs(Decimal.Parse(U_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(U_J0019)).ToString("000000000000"))

                    ' Block V (DIV 22) uses field 50 and fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(V_J0001) < 10, V_J0001 & Space(10 - LenB(V_J0001)), V_J0001)
                    JISYFDW(101, OUTCNT) = If(V_J0011 >= 0, "0" & Abs(Decimal.Parse(V_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(V_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(V_J0012 >= 0, "0" & Abs(Decimal.Parse(V_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(V_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(V_J0013 >= 0, "0" & Abs(Decimal.Parse(V_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(V_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(V_J0014 >= 0, "0" & Abs(Decimal.Parse(V_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(V_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(V_J0015 >= 0, "0" & Abs(Decimal.Parse(V_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(V_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(V_J0017 >= 0, "0" & Abs(Decimal.Parse(V_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(V_J0017 * 100000)).ToString("000000000000")) '1人当たり調整率
                    JISYFDW(107, OUTCNT) = If(V_J0018 >= 0, "0" & Abs(Decimal.Parse(V_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(V_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(V_J0019 >= 0, "0" & Abs(Decimal.Parse(V_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(V_J0019)).ToString("000000000000"))

                    ' Block W (DIV 23) uses field 51 and fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(W_J0001) < 10, W_J0001 & Space(10 - LenB(W_J0001)), W_J0001)
                    JISYFDW(109, OUTCNT) = If(W_J0011 >= 0, "0" & Abs(Decimal.Parse(W_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(W_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(W_J0012 >= 0, "0" & Abs(Decimal.Parse(W_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(W_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(W_J0013 >= 0, "0" & Abs(Decimal.Parse(W_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(W_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(W_J0014 >= 0, "0" & Abs(Decimal.Parse(W_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(W_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(W_J0015 >= 0, "0" & Abs(Decimal.Parse(W_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(W_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(W_J0017 >= 0, "0" & Abs(Decimal.Parse(W_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(W_J0017 * 100000)).ToString("000000000000")) '1人当たり調整率
                    JISYFDW(115, OUTCNT) = If(W_J0018 >= 0, "0" & Abs(Decimal.Parse(W_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(W_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(W_J0019 >= 0, "0" & Abs(Decimal.Parse(W_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(W_J0019)).ToString("000000000000"))

                    ' Block X (DIV 24) uses field 52 and fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(X_J0001) < 10, X_J0001 & Space(10 - LenB(X_J0001)), X_J0001)
                    JISYFDW(117, OUTCNT) = If(X_J0011 >= 0, "0" & Abs(Decimal.Parse(X_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(X_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(X_J0012 >= 0, "0" & Abs(Decimal.Parse(X_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(X_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(X_J0013 >= 0, "0" & Abs(Decimal.Parse(X_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(X_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(X_J0014 >= 0, "0" & Abs(Decimal.Parse(X_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(X_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(X_J0015 >= 0, "0" & Abs(Decimal.Parse(X_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(X_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(X_J0017 >= 0, "0" & Abs(Decimal.Parse(X_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(X_J0017 * 100000)).ToString("000000000000")) '1人当たり調整率
                    JISYFDW(123, OUTCNT) = If(X_J0018 >= 0, "0" & Abs(Decimal.Parse(X_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(X_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(X_J0019 >= 0, "0" & Abs(Decimal.Parse(X_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(X_J0019)).ToString("000000000000"))

                    ' Block Y (DIV 25) uses field 53 and fields 125 to 132. Field 132 is the
                    ' highest index this method writes, well inside the bound of 200.
                    JISYFDW(53, OUTCNT) = If(LenB(Y_J0001) < 10, Y_J0001 & Space(10 - LenB(Y_J0001)), Y_J0001)
                    JISYFDW(125, OUTCNT) = If(Y_J0011 >= 0, "0" & Abs(Decimal.Parse(Y_J0011)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Y_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(Y_J0012 >= 0, "0" & Abs(Decimal.Parse(Y_J0012)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Y_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(Y_J0013 >= 0, "0" & Abs(Decimal.Parse(Y_J0013)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Y_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(Y_J0014 >= 0, "0" & Abs(Decimal.Parse(Y_J0014)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Y_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(Y_J0015 >= 0, "0" & Abs(Decimal.Parse(Y_J0015)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Y_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(Y_J0017 >= 0, "0" & Abs(Decimal.Parse(Y_J0017 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Y_J0017 * 100000)).ToString("000000000000")) '1人当たり調整率
                    JISYFDW(131, OUTCNT) = If(Y_J0018 >= 0, "0" & Abs(Decimal.Parse(Y_J0018)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Y_J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(Y_J0019 >= 0, "0" & Abs(Decimal.Parse(Y_J0019)).ToString("000000000000"), "-" & Abs(Decimal.Parse(Y_J0019)).ToString("000000000000"))
                Loop
            End If

        Catch ex As System.Exception
            ' Prefixes the method name and keeps the original exception as InnerException, so the
            ' caller can tell which routine failed and still inspect the cause.
            Throw New Exception("DJOY08022F05 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure alike, releasing the last detail reader and then the
            ' driving reader.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped, so True means every driving row was appended.
        DJOY08022F05 = True
    End Function

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling each quote, so O'Y becomes O''Y.
    ''' Nothing gives an empty string instead of failing. The caller supplies the surrounding
    ''' quotes.
    ''' </summary>
    Private Shared Function SqlTextLiteralF05(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Accepts only a whole number with an optional sign and surrounding spaces, read with the
    ''' invariant culture into a Long, and rewrites it in canonical form. For example, " 07 "
    ''' becomes "7" and "+12" becomes "12".
    ''' </summary>
    Private Shared Function SqlIntegerLiteralF05(ByVal value As String) As String
        Dim n As Long
        ' Nothing, an empty string, a decimal point, a thousands separator or a value outside the
        ' Long range all fail the parse and raise an ArgumentException that includes the rejected
        ' input.
        If Not Long.TryParse(value, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowLeadingWhite Or System.Globalization.NumberStyles.AllowTrailingWhite, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("DJOY08022F05 invalid code: " & value)
        End If
        ' Invariant formatting keeps culture-specific signs or digit shapes out of the result, so
        ' the number can be placed directly into the SQL without quotes.
        Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
