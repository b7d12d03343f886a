' Builds one fixed-width record per qualifying DIV 28 row of JISY08F21A and appends each record to
' JISYFDW as a new column. The first query picks rows in the given NENDO range and prefecture, or
' in one insurer when an insurer number is given. It keeps only insurers found in 保険者マスタ whose
' 報告マスタ J_FPD is 1 and whose HCD is outside 901–914. For each such row, a second query fetches the
' same NENDO/TCD/HCD at DIV 29 through 34 as one joined row, stages its 54 values in ArrJ, and
' then formats them. Each record fills header fields 0–6, text fields 47–53, and 13-character
' signed numeric fields 77–132. Errors are rethrown with the method name prefixed, and both
' readers are disposed in Finally.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 介護付特定施設サービス費月額
    ''' </summary>
    Public Function DJOY07025F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader over the outer DIV 28 rows; it is walked one row at a time, and a separate detail
        ' query is issued for each row.
        Dim rs As OdbcDataReader = Nothing
        ' Reader for the per-row detail query. It is reused across outer rows, so each earlier one
        ' is disposed before the next query and the last one is disposed in Finally.
        Dim rsh_o As OdbcDataReader = Nothing
        Dim mySql As String = ""
        Dim sqlstr As String = ""

        ' The outer query carries the key columns, J0001 and the eight numeric J columns. These
        ' are written straight into fields 47 and 77–84, so they must all be non-null for the
        ' numeric formatting below.
        mySql = "Select "
        mySql = mySql & " tb1.NENDO As tb1_NENDO"
        mySql = mySql & ", tb1.TCD As tb1_TCD"
        mySql = mySql & ", tb1.HCD As tb1_HCD"
        mySql = mySql & ", tb1.J0001 As tb1_J0001"
        mySql = mySql & ", tb1.J0011 As tb1_J0011"
        mySql = mySql & ", tb1.J0012 As tb1_J0012"
        mySql = mySql & ", tb1.J0013 As tb1_J0013"
        mySql = mySql & ", tb1.J0014 As tb1_J0014"
        mySql = mySql & ", tb1.J0015 As tb1_J0015"
        mySql = mySql & ", tb1.J0017 As tb1_J0017"
        mySql = mySql & ", tb1.J0018 As tb1_J0018"
        mySql = mySql & ", tb1.J0019 As tb1_J0019"
        mySql = mySql & ", tb1.NENDO  As tb1_NENDO "
        mySql = mySql & ", tb1.TCD  As tb1_TCD "
        mySql = mySql & ", tb1.HCD  As tb1_HCD "
        mySql = mySql & " from JISY08F21A As tb1 "
        ' Both branches share every condition except the extra HCD equality. The years are quoted
        ' with single quotes doubled, while TCD and HCD are inserted as bare literals, so they
        ' must be numeric text. The scalar 報告マスタ subquery yields NULL when no row matches, and
        ' NULL = 1 is not true, so such insurers are excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            mySql = mySql & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                    & " and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                        & " and   tb1.DIV=28" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Narrowed to one insurer. An HCD in 901–914 still returns no rows here, because the
            ' exclusion list stays in the filter.
            mySql = mySql & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
                    & " and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " _
                     & " and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " _
                        & " and   tb1.DIV=28" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                & " and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If


        ' Default result; the function returns normally only through the True assignment at the
        ' end, and every failure leaves as an exception instead.
        DJOY07025F07 = False

        Try

            ' Runs the outer query; all appended records come from its rows, in the order the
            ' database returns them.
            rs = dbj.ExecuteSql2(mySql)
            ' With no matching rows, nothing is appended, OUTCNT is unchanged and the function
            ' still returns True.
            If rs.HasRows = True Then
                Do While rs.Read = True

                    '--------------------------------2015/08/27 追加-----------------------------
                    Dim wYear As Date = rs("tb1_NENDO")

                    ' Detail query: six aliases of JISY08F21A with nine columns each, 54 in all.
                    ' Each alias lists J0001, J0011–J0015, J0017, J0018 and J0019, in the same
                    ' order that the ArrJ blocks below expect.
                    sqlstr = ""
                    sqlstr = sqlstr &
                                "SELECT " &
                                "t1.J0001 As t1_J0001" & "," &
                                "t1.J0011 As t1_J0011" & "," &
                                "t1.J0012 As t1_J0012" & "," &
                                "t1.J0013 As t1_J0013" & "," &
                                "t1.J0014 As t1_J0014" & "," &
                                "t1.J0015 As t1_J0015" & "," &
                                "t1.J0017 As t1_J0017" & "," &
                                "t1.J0018 As t1_J0018" & "," &
                                "t1.J0019 As t1_J0019" & "," &
                                "t2.J0001 As t2_J0001" & "," &
                                "t2.J0011 As t2_J0011" & "," &
                                "t2.J0012 As t2_J0012" & "," &
                                "t2.J0013 As t2_J0013" & "," &
                                "t2.J0014 As t2_J0014" & "," &
                                "t2.J0015 As t2_J0015" & "," &
                                "t2.J0017 As t2_J0017" & "," &
                                "t2.J0018 As t2_J0018" & "," &
                                "t2.J0019 As t2_J0019" & "," &
                                "t3.J0001 As t3_J0001" & "," &
                                "t3.J0011 As t3_J0011" & "," &
                                "t3.J0012 As t3_J0012" & "," &
                                "t3.J0013 As t3_J0013" & "," &
                                "t3.J0014 As t3_J0014" & "," &
                                "t3.J0015 As t3_J0015" & "," &
                                "t3.J0017 As t3_J0017" & "," &
                                "t3.J0018 As t3_J0018" & "," &
                                "t3.J0019 As t3_J0019" & "," &
                                "t4.J0001 As t4_J0001" & "," &
                                "t4.J0011 As t4_J0011" & "," &
                                "t4.J0012 As t4_J0012" & "," &
                                "t4.J0013 As t4_J0013" & "," &
                                "t4.J0014 As t4_J0014" & "," &
                                "t4.J0015 As t4_J0015" & "," &
                                "t4.J0017 As t4_J0017" & "," &
                                "t4.J0018 As t4_J0018" & "," &
                                "t4.J0019 As t4_J0019" & "," &
                                "t5.J0001 As t5_J0001" & "," &
                                "t5.J0011 As t5_J0011" & "," &
                                "t5.J0012 As t5_J0012" & "," &
                                "t5.J0013 As t5_J0013" & "," &
                                "t5.J0014 As t5_J0014" & "," &
                                "t5.J0015 As t5_J0015" & "," &
                                "t5.J0017 As t5_J0017" & "," &
                                "t5.J0018 As t5_J0018" & "," &
                                "t5.J0019 As t5_J0019" & "," &
                                "t6.J0001 As t6_J0001" & "," &
                                "t6.J0011 As t6_J0011" & "," &
                                "t6.J0012 As t6_J0012" & "," &
                                "t6.J0013 As t6_J0013" & "," &
                                "t6.J0014 As t6_J0014" & "," &
                                "t6.J0015 As t6_J0015" & "," &
                                "t6.J0017 As t6_J0017" & "," &
                                "t6.J0018 As t6_J0018" & "," &
                                "t6.J0019 As t6_J0019"
                    ' All six aliases read the same table and differ only in the DIV value each
                    ' one is pinned to below.
                    sqlstr = sqlstr & " FROM " &
                                "JISY08F21A As t1" & "," &
                                "JISY08F21A As t2" & "," &
                                "JISY08F21A As t3" & "," &
                                "JISY08F21A As t4" & "," &
                                "JISY08F21A As t5" & "," &
                                "JISY08F21A As t6"

                    ' The six aliases are tied to t1's NENDO, TCD and HCD. t1 is keyed to the
                    ' current outer row, whose NENDO is formatted as yyyy/MM/dd; for example, a
                    ' NENDO read as 1 April 2021 becomes '2021/04/01'.
                    sqlstr = sqlstr & " WHERE " &
                                "t1.NENDO = t2.NENDO AND " &
                                "t1.TCD   = t2.TCD AND " &
                                "t1.HCD   = t2.HCD AND " &
                                "t1.NENDO = t3.NENDO AND " &
                                "t1.TCD   = t3.TCD AND " &
                                "t1.HCD   = t3.HCD AND " &
                                "t1.NENDO = t4.NENDO AND " &
                                "t1.TCD   = t4.TCD AND " &
                                "t1.HCD   = t4.HCD AND " &
                                "t1.NENDO = t5.NENDO AND " &
                                "t1.TCD   = t5.TCD AND " &
                                "t1.HCD   = t5.HCD AND " &
                                "t1.NENDO = t6.NENDO AND " &
                                "t1.TCD   = t6.TCD AND " &
                                "t1.HCD   = t6.HCD AND " &
                    "" &
                                " t1.NENDO='" & wYear.ToString("yyyy/MM/dd") & "' AND " &
                                "t1.TCD=" & rs("tb1_TCD") & " AND " &
                                "t1.HCD=" & rs("tb1_HCD")
                    ' The database evaluates each DIV expression, so t1 through t6 match DIV 29,
                    ' 30, 31, 32, 33 and 34. The joins are plain WHERE equalities, so a row comes
                    ' back only when all six DIVs exist for the key. If any one is missing,
                    ' nothing is returned and every ArrJ slot keeps its default.
                    sqlstr = sqlstr & " AND t1.DIV=" & "01+28" &
                                    " AND t2.DIV=" & "02+28" &
                                    " AND t3.DIV=" & "03+28" &
                                    " AND t4.DIV=" & "04+28" &
                                    " AND t5.DIV=" & "05+28" &
                                    " AND t6.DIV=" & "06+28"

                    ' Releases the reader from the previous outer row before a new one is opened.
                    If rsh_o IsNot Nothing Then rsh_o.Dispose()
                    ' Executes the detail query for this outer row.
                    rsh_o = dbj.ExecuteSql2(sqlstr)

                    ' ArrJ has slots 0–54, and slots 0–53 are used in six blocks of nine, one
                    ' block per alias. The index is 9*(n-1)+offset for alias tn. Offset 0 is
                    ' J0001, offsets 1–5 are J0011–J0015, offset 6 is J0017, offset 7 is J0018 and
                    ' offset 8 is J0019.
                    Dim ArrJ(54) As String
                    ' Seeds "0" into every numeric slot except offset 6 of each block, so a
                    ' missing detail row or a null column formats as zero. Offsets 0 and 6
                    ' (indices 0, 6, 9, 15, 18, 24, 27, 33, 36, 42, 45, 51) and index 54 stay
                    ' Nothing unless the detail row supplies them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ArrJ(k) = "0"
                    Next

                    ' Only the first detail row is read; any further rows for the same key are
                    ' ignored.
                    If rsh_o.HasRows = True AndAlso rsh_o.Read() = True Then

                        ' t1 block, indices 0–8. A null column leaves the seeded default in place.
                        If IsDBNull(rsh_o("t1_J0001")) = False Then
                            ArrJ(0) = rsh_o("t1_J0001")
                        End If
                        If IsDBNull(rsh_o("t1_J0011")) = False Then
                            ArrJ(1) = rsh_o("t1_J0011")
                        End If
                        If IsDBNull(rsh_o("t1_J0012")) = False Then
                            ArrJ(2) = rsh_o("t1_J0012")
                        End If
                        If IsDBNull(rsh_o("t1_J0013")) = False Then
                            ArrJ(3) = rsh_o("t1_J0013")
                        End If
                        If IsDBNull(rsh_o("t1_J0014")) = False Then
                            ArrJ(4) = rsh_o("t1_J0014")
                        End If
                        If IsDBNull(rsh_o("t1_J0015")) = False Then
                            ArrJ(5) = rsh_o("t1_J0015")
                        End If
                        If IsDBNull(rsh_o("t1_J0017")) = False Then
                            ArrJ(6) = rsh_o("t1_J0017")
                        End If
                        If IsDBNull(rsh_o("t1_J0018")) = False Then
                            ArrJ(7) = rsh_o("t1_J0018")
                        End If
                        If IsDBNull(rsh_o("t1_J0019")) = False Then
                            ArrJ(8) = rsh_o("t1_J0019")
                        End If

                        ' t2 block, indices 9–17.
                        If IsDBNull(rsh_o("t2_J0001")) = False Then
                            ArrJ(9) = rsh_o("t2_J0001")
                        End If
                        If IsDBNull(rsh_o("t2_J0011")) = False Then
                            ArrJ(10) = rsh_o("t2_J0011")
                        End If
                        If IsDBNull(rsh_o("t2_J0012")) = False Then
                            ArrJ(11) = rsh_o("t2_J0012")
                        End If
                        If IsDBNull(rsh_o("t2_J0013")) = False Then
                            ArrJ(12) = rsh_o("t2_J0013")
                        End If
                        If IsDBNull(rsh_o("t2_J0014")) = False Then
                            ArrJ(13) = rsh_o("t2_J0014")
                        End If
                        If IsDBNull(rsh_o("t2_J0015")) = False Then
                            ArrJ(14) = rsh_o("t2_J0015")
                        End If
                        If IsDBNull(rsh_o("t2_J0017")) = False Then
                            ArrJ(15) = rsh_o("t2_J0017")
                        End If
                        If IsDBNull(rsh_o("t2_J0018")) = False Then
                            ArrJ(16) = rsh_o("t2_J0018")
                        End If
                        If IsDBNull(rsh_o("t2_J0019")) = False Then
                            ArrJ(17) = rsh_o("t2_J0019")
                        End If

                        ' t3 block, indices 18–26.
                        If IsDBNull(rsh_o("t3_J0001")) = False Then
                            ArrJ(18) = rsh_o("t3_J0001")
                        End If
                        If IsDBNull(rsh_o("t3_J0011")) = False Then
                            ArrJ(19) = rsh_o("t3_J0011")
                        End If
                        If IsDBNull(rsh_o("t3_J0012")) = False Then
                            ArrJ(20) = rsh_o("t3_J0012")
                        End If
                        If IsDBNull(rsh_o("t3_J0013")) = False Then
                            ArrJ(21) = rsh_o("t3_J0013")
                        End If
                        If IsDBNull(rsh_o("t3_J0014")) = False Then
                            ArrJ(22) = rsh_o("t3_J0014")
                        End If
                        If IsDBNull(rsh_o("t3_J0015")) = False Then
                            ArrJ(23) = rsh_o("t3_J0015")
                        End If
                        If IsDBNull(rsh_o("t3_J0017")) = False Then
                            ArrJ(24) = rsh_o("t3_J0017")
                        End If
                        If IsDBNull(rsh_o("t3_J0018")) = False Then
                            ArrJ(25) = rsh_o("t3_J0018")
                        End If
                        If IsDBNull(rsh_o("t3_J0019")) = False Then
                            ArrJ(26) = rsh_o("t3_J0019")
                        End If
                        ' t4 block, indices 27–35.
                        If IsDBNull(rsh_o("t4_J0001")) = False Then
                            ArrJ(27) = rsh_o("t4_J0001")
                        End If
                        If IsDBNull(rsh_o("t4_J0011")) = False Then
                            ArrJ(28) = rsh_o("t4_J0011")
                        End If
                        If IsDBNull(rsh_o("t4_J0012")) = False Then
                            ArrJ(29) = rsh_o("t4_J0012")
                        End If
                        If IsDBNull(rsh_o("t4_J0013")) = False Then
                            ArrJ(30) = rsh_o("t4_J0013")
                        End If
                        If IsDBNull(rsh_o("t4_J0014")) = False Then
                            ArrJ(31) = rsh_o("t4_J0014")
                        End If
                        If IsDBNull(rsh_o("t4_J0015")) = False Then
                            ArrJ(32) = rsh_o("t4_J0015")
                        End If
                        If IsDBNull(rsh_o("t4_J0017")) = False Then
                            ArrJ(33) = rsh_o("t4_J0017")
                        End If
                        If IsDBNull(rsh_o("t4_J0018")) = False Then
                            ArrJ(34) = rsh_o("t4_J0018")
                        End If
                        If IsDBNull(rsh_o("t4_J0019")) = False Then
                            ArrJ(35) = rsh_o("t4_J0019")
                        End If
                        ' t5 block, indices 36–44.
                        If IsDBNull(rsh_o("t5_J0001")) = False Then
                            ArrJ(36) = rsh_o("t5_J0001")
                        End If
                        If IsDBNull(rsh_o("t5_J0011")) = False Then
                            ArrJ(37) = rsh_o("t5_J0011")
                        End If
                        If IsDBNull(rsh_o("t5_J0012")) = False Then
                            ArrJ(38) = rsh_o("t5_J0012")
                        End If
                        If IsDBNull(rsh_o("t5_J0013")) = False Then
                            ArrJ(39) = rsh_o("t5_J0013")
                        End If
                        If IsDBNull(rsh_o("t5_J0014")) = False Then
                            ArrJ(40) = rsh_o("t5_J0014")
                        End If
                        If IsDBNull(rsh_o("t5_J0015")) = False Then
                            ArrJ(41) = rsh_o("t5_J0015")
                        End If
                        If IsDBNull(rsh_o("t5_J0017")) = False Then
                            ArrJ(42) = rsh_o("t5_J0017")
                        End If
                        If IsDBNull(rsh_o("t5_J0018")) = False Then
                            ArrJ(43) = rsh_o("t5_J0018")
                        End If
                        If IsDBNull(rsh_o("t5_J0019")) = False Then
                            ArrJ(44) = rsh_o("t5_J0019")
                        End If
                        ' t6 block, indices 45–53, the last slots filled. Index 54 is never
                        ' written.
                        If IsDBNull(rsh_o("t6_J0001")) = False Then
                            ArrJ(45) = rsh_o("t6_J0001")
                        End If
                        If IsDBNull(rsh_o("t6_J0011")) = False Then
                            ArrJ(46) = rsh_o("t6_J0011")
                        End If
                        If IsDBNull(rsh_o("t6_J0012")) = False Then
                            ArrJ(47) = rsh_o("t6_J0012")
                        End If
                        If IsDBNull(rsh_o("t6_J0013")) = False Then
                            ArrJ(48) = rsh_o("t6_J0013")
                        End If
                        If IsDBNull(rsh_o("t6_J0014")) = False Then
                            ArrJ(49) = rsh_o("t6_J0014")
                        End If
                        If IsDBNull(rsh_o("t6_J0015")) = False Then
                            ArrJ(50) = rsh_o("t6_J0015")
                        End If
                        If IsDBNull(rsh_o("t6_J0017")) = False Then
                            ArrJ(51) = rsh_o("t6_J0017")
                        End If
                        If IsDBNull(rsh_o("t6_J0018")) = False Then
                            ArrJ(52) = rsh_o("t6_J0018")
                        End If
                        If IsDBNull(rsh_o("t6_J0019")) = False Then
                            ArrJ(53) = rsh_o("t6_J0019")
                        End If

                    End If

                    'J0010 
                    Dim j0010a As String = ArrJ(0)
                    ' The local names are shifted from the column names. j0010 holds J0001,
                    ' j0011–j0015 hold J0011–J0015, j0016 holds J0017, j0017 holds J0018 and j0018
                    ' holds J0019, and the suffixes a–f mean t1–t6. For example, j0014c is
                    ' ArrJ(9*2+4) = ArrJ(22), which is t3's J0014.
                    Dim j0010b As String = ArrJ(9)
                    Dim j0010c As String = ArrJ(18)
                    Dim j0010d As String = ArrJ(27)
                    Dim j0010e As String = ArrJ(36)
                    Dim j0010f As String = ArrJ(45)

                    'J0011 
                    Dim j0011a As String = ArrJ(1)
                    Dim j0011b As String = ArrJ(10)
                    Dim j0011c As String = ArrJ(19)
                    Dim j0011d As String = ArrJ(28)
                    Dim j0011e As String = ArrJ(37)
                    Dim j0011f As String = ArrJ(46)

                    'J0012 
                    Dim j0012a As String = ArrJ(2)
                    Dim j0012b As String = ArrJ(11)
                    Dim j0012c As String = ArrJ(20)
                    Dim j0012d As String = ArrJ(29)
                    Dim j0012e As String = ArrJ(38)
                    Dim j0012f As String = ArrJ(47)

                    'J0013 
                    Dim j0013a As String = ArrJ(3)
                    Dim j0013b As String = ArrJ(12)
                    Dim j0013c As String = ArrJ(21)
                    Dim j0013d As String = ArrJ(30)
                    Dim j0013e As String = ArrJ(39)
                    Dim j0013f As String = ArrJ(48)

                    'J0014 
                    Dim j0014a As String = ArrJ(4)
                    Dim j0014b As String = ArrJ(13)
                    Dim j0014c As String = ArrJ(22)
                    Dim j0014d As String = ArrJ(31)
                    Dim j0014e As String = ArrJ(40)
                    Dim j0014f As String = ArrJ(49)

                    'J0015 
                    Dim j0015a As String = ArrJ(5)
                    Dim j0015b As String = ArrJ(14)
                    Dim j0015c As String = ArrJ(23)
                    Dim j0015d As String = ArrJ(32)
                    Dim j0015e As String = ArrJ(41)
                    Dim j0015f As String = ArrJ(50)

                    'J0016 
                    Dim j0016a As String = ArrJ(6)
                    ' The j0016 values come from J0017 at block offset 6. That column is scaled by
                    ' 100000 when formatted, and it is one of the offsets not seeded with "0".
                    Dim j0016b As String = ArrJ(15)
                    Dim j0016c As String = ArrJ(24)
                    Dim j0016d As String = ArrJ(33)
                    Dim j0016e As String = ArrJ(42)
                    Dim j0016f As String = ArrJ(51)

                    'J0017 
                    Dim j0017a As String = ArrJ(7)
                    Dim j0017b As String = ArrJ(16)
                    Dim j0017c As String = ArrJ(25)
                    Dim j0017d As String = ArrJ(34)
                    Dim j0017e As String = ArrJ(43)
                    Dim j0017f As String = ArrJ(52)

                    'J0018 
                    Dim j0018a As String = ArrJ(8)
                    Dim j0018b As String = ArrJ(17)
                    Dim j0018c As String = ArrJ(26)
                    Dim j0018d As String = ArrJ(35)
                    Dim j0018e As String = ArrJ(44)
                    Dim j0018f As String = ArrJ(53)

                    ' The counter advances before any field is written, so this record occupies
                    ' column OUTCNT. A failure partway through a record leaves the counter
                    ' advanced and that column partly filled.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the records already appended. Only the last dimension may
                    ' change under Preserve, so the first bound of 200 must match every other
                    ' ReDim of JISYFDW. This method writes only fields 0–6, 47–53 and 77–132 of
                    ' each record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'データ年度
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    'サービス
                    JISYFDW(3, OUTCNT) = "07"
                    '情報提供年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '事業所・施設の種別
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces. In the header above, a NENDO of 2021/04/01
                    ' gives "21", TCD 7 gives "07" and HCD 12 gives "012". Field 5 is the 保険者マスタ
                    ' DIV returned by Refer2 for this insurer, passed through Val and written as
                    ' one digit.
                    JISYFDW(6, OUTCNT) = Space(84)


                    ' Field 47 is the outer row's J0001, right-padded with spaces up to a LenB
                    ' count of 10. A value with a count of 6 gets 4 spaces, and a value with a
                    ' count of 10 or more passes through untruncated.
                    JISYFDW(47, OUTCNT) = If(LenB(rs(("tb1_J0001"))) < 10, rs(("tb1_J0001")) & Space(10 - LenB(rs(("tb1_J0001")))), rs(("tb1_J0001")))
                    ' Numeric layout: one sign character ("0" when not negative, "-" when
                    ' negative) followed by the absolute value in 12 zero-padded digits. For
                    ' example, -1234 becomes "-000000001234" and 0 becomes "0000000000000". The
                    ' format has no decimal point, so fractions are rounded (12.6 gives
                    ' "000000000013"), and values over 12 digits widen the field. Fields 77–84
                    ' compare the raw outer-row values late-bound, while the staged strings below
                    ' go through CDbl.
                    JISYFDW(77, OUTCNT) = If(rs(("tb1_J0011")) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(rs(("tb1_J0011")))).ToString("000000000000")

                    JISYFDW(78, OUTCNT) = If(rs(("tb1_J0012")) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(rs(("tb1_J0012")))).ToString("000000000000")
                    JISYFDW(79, OUTCNT) = If(rs(("tb1_J0013")) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(rs(("tb1_J0013")))).ToString("000000000000")
                    JISYFDW(80, OUTCNT) = If(rs(("tb1_J0014")) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(rs(("tb1_J0014")))).ToString("000000000000")
                    JISYFDW(81, OUTCNT) = If(rs(("tb1_J0015")) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(rs(("tb1_J0015")))).ToString("000000000000")
                    ' J0017 is scaled by 100000 before formatting, which keeps five implied
                    ' decimals. For example, 0.12345 becomes 12345 and is written as
                    ' "0000000012345"; digits past the fifth decimal are rounded away.
                    JISYFDW(82, OUTCNT) = If(rs(("tb1_J0017")) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(rs(("tb1_J0017")) * 100000)).ToString("000000000000")
                    JISYFDW(83, OUTCNT) = If(rs(("tb1_J0018")) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(rs(("tb1_J0018")))).ToString("000000000000")
                    JISYFDW(84, OUTCNT) = If(rs(("tb1_J0019")) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(rs(("tb1_J0019")))).ToString("000000000000")
                    ' Fields 48–53 hold J0001 from t1 through t6, padded the same way as field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(j0010a) < 10, j0010a & Space(10 - LenB(j0010a)), j0010a)
                    ' The t1 numeric block is fields 85–92. Block tn starts at 85+8*(n-1), so t4
                    ' starts at 109, and each block holds J0011–J0015, the scaled J0017, J0018 and
                    ' J0019, in that order.
                    JISYFDW(85, OUTCNT) = If(CDbl(j0011a) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0011a)).ToString("000000000000")

                    JISYFDW(86, OUTCNT) = If(CDbl(j0012a) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0012a)).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(CDbl(j0013a) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0013a)).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(CDbl(j0014a) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0014a)).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(CDbl(j0015a) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0015a)).ToString("000000000000")
                    ' j0016a is converted with CDbl, scaled by 100000, and turned back into text
                    ' implicitly under Option Strict Off before Decimal.Parse reads it.
                    JISYFDW(90, OUTCNT) = If(CDbl(j0016a) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(CDbl(j0016a) * 100000)).ToString("000000000000")
                    JISYFDW(91, OUTCNT) = If(CDbl(j0017a) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0017a)).ToString("000000000000")
                    JISYFDW(92, OUTCNT) = If(CDbl(j0018a) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0018a)).ToString("000000000000")
                    ' The t2 block follows: field 49 holds J0001, and fields 93–100 hold the
                    ' numeric values.
                    JISYFDW(49, OUTCNT) = If(LenB(j0010b) < 10, j0010b & Space(10 - LenB(j0010b)), j0010b)
                    JISYFDW(93, OUTCNT) = If(CDbl(j0011b) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0011b)).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(CDbl(j0012b) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0012b)).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = If(CDbl(j0013b) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0013b)).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(CDbl(j0014b) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0014b)).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(CDbl(j0015b) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0015b)).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(CDbl(j0016b) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(CDbl(j0016b) * 100000)).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(CDbl(j0017b) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0017b)).ToString("000000000000")
                    JISYFDW(100, OUTCNT) = If(CDbl(j0018b) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0018b)).ToString("000000000000")
                    ' The t3 block follows: field 50 holds J0001, and fields 101–108 hold the
                    ' numeric values.
                    JISYFDW(50, OUTCNT) = If(LenB(j0010c) < 10, j0010c & Space(10 - LenB(j0010c)), j0010c)
                    JISYFDW(101, OUTCNT) = If(CDbl(j0011c) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0011c)).ToString("000000000000")
                    JISYFDW(102, OUTCNT) = If(CDbl(j0012c) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0012c)).ToString("000000000000")
                    JISYFDW(103, OUTCNT) = If(CDbl(j0013c) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0013c)).ToString("000000000000")
                    JISYFDW(104, OUTCNT) = If(CDbl(j0014c) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0014c)).ToString("000000000000")
                    JISYFDW(105, OUTCNT) = If(CDbl(j0015c) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0015c)).ToString("000000000000")
                    JISYFDW(106, OUTCNT) = If(CDbl(j0016c) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(CDbl(j0016c) * 100000)).ToString("000000000000")
                    JISYFDW(107, OUTCNT) = If(CDbl(j0017c) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0017c)).ToString("000000000000")
                    JISYFDW(108, OUTCNT) = If(CDbl(j0018c) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0018c)).ToString("000000000000")
                    ' The t4 block follows: field 51 holds J0001, and fields 109–116 hold the
                    ' numeric values.
                    JISYFDW(51, OUTCNT) = If(LenB(j0010d) < 10, j0010d & Space(10 - LenB(j0010d)), j0010d)
                    JISYFDW(109, OUTCNT) = If(CDbl(j0011d) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0011d)).ToString("000000000000")
                    JISYFDW(110, OUTCNT) = If(CDbl(j0012d) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0012d)).ToString("000000000000")
                    JISYFDW(111, OUTCNT) = If(CDbl(j0013d) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0013d)).ToString("000000000000")
                    JISYFDW(112, OUTCNT) = If(CDbl(j0014d) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0014d)).ToString("000000000000")
                    JISYFDW(113, OUTCNT) = If(CDbl(j0015d) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0015d)).ToString("000000000000")
                    JISYFDW(114, OUTCNT) = If(CDbl(j0016d) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(CDbl(j0016d) * 100000)).ToString("000000000000")
                    JISYFDW(115, OUTCNT) = If(CDbl(j0017d) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0017d)).ToString("000000000000")
                    JISYFDW(116, OUTCNT) = If(CDbl(j0018d) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0018d)).ToString("000000000000")
                    ' The t5 block follows: field 52 holds J0001, and fields 117–124 hold the
                    ' numeric values.
                    JISYFDW(52, OUTCNT) = If(LenB(j0010e) < 10, j0010e & Space(10 - LenB(j0010e)), j0010e)
                    JISYFDW(117, OUTCNT) = If(CDbl(j0011e) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0011e)).ToString("000000000000")
                    JISYFDW(118, OUTCNT) = If(CDbl(j0012e) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0012e)).ToString("000000000000")
                    JISYFDW(119, OUTCNT) = If(CDbl(j0013e) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0013e)).ToString("000000000000")
                    JISYFDW(120, OUTCNT) = If(CDbl(j0014e) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0014e)).ToString("000000000000")
                    JISYFDW(121, OUTCNT) = If(CDbl(j0015e) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0015e)).ToString("000000000000")
                    JISYFDW(122, OUTCNT) = If(CDbl(j0016e) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(CDbl(j0016e) * 100000)).ToString("000000000000")
                    JISYFDW(123, OUTCNT) = If(CDbl(j0017e) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0017e)).ToString("000000000000")
                    JISYFDW(124, OUTCNT) = If(CDbl(j0018e) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0018e)).ToString("000000000000")
                    ' The t6 block follows: field 53 holds J0001, and fields 125–132 hold the
                    ' numeric values. Fields 133–200 are left untouched by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(j0010f) < 10, j0010f & Space(10 - LenB(j0010f)), j0010f)
                    JISYFDW(125, OUTCNT) = If(CDbl(j0011f) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0011f)).ToString("000000000000")
                    JISYFDW(126, OUTCNT) = If(CDbl(j0012f) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0012f)).ToString("000000000000")
                    JISYFDW(127, OUTCNT) = If(CDbl(j0013f) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0013f)).ToString("000000000000")
                    JISYFDW(128, OUTCNT) = If(CDbl(j0014f) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0014f)).ToString("000000000000")
                    JISYFDW(129, OUTCNT) = If(CDbl(j0015f) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0015f)).ToString("000000000000")
                    JISYFDW(130, OUTCNT) = If(CDbl(j0016f) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(CDbl(j0016f) * 100000)).ToString("000000000000")
                    JISYFDW(131, OUTCNT) = If(CDbl(j0017f) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0017f)).ToString("000000000000")
                    JISYFDW(132, OUTCNT) = If(CDbl(j0018f) >= 0, "0", "-") & System.Math.Abs(Decimal.Parse(j0018f)).ToString("000000000000")

                Loop
            End If

        Catch ex As Exception
            ' Any failure in any row aborts the whole run and is rethrown with the method name
            ' prefixed and the original exception kept as the inner one. Records already appended
            ' stay in JISYFDW.
            Throw New Exception("DJOY07025F07 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; it closes the last detail reader and then the
            ' outer reader.
            If rsh_o IsNot Nothing Then rsh_o.Dispose()
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Reached only when every outer row has been formatted without an exception.
        DJOY07025F07 = True
    End Function
End Class
