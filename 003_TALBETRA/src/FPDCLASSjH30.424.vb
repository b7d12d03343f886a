' Exports one fixed-width record per selected row of JISY08KF711 into the shared JISYFDW table.
' DJOY070112F11 first selects the DIV 53 rows for a NENDO range, one TCD, one KBN and optionally
' one HCD. For each of those rows it runs a second query that joins the same table to itself six
' times, fetching the rows with DIV 54 to 59 that share its NENDO, TCD, HCD and KBN. Values from
' both queries are space-padded or sign-and-zero formatted into a new row of JISYFDW. OUTCNT is
' advanced once per exported row and is not reset here, so rows from successive calls accumulate.
Imports System.Data.Odbc
Imports System.Math
Imports TALBETRA.CLASS_KEIRI
Imports System.Web
Imports Microsoft.VisualBasic
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every selected row has been written, including when none matched; a
    ''' failure is rethrown wrapped, so a caller does not get False on error. g開始年度 and g終了年度 bound
    ''' NENDO inclusively, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ selects TCD and gKBN selects KBN. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' means every HCD that passes the other filters.
    ''' </summary>
    Public Function DJOY070112F11(ByVal g開始年度 As String, _
                                  ByVal g終了年度 As String, _
                                  ByVal gKBN As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                                  ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        'データ取得&出力
        Dim RS11 As OdbcDataReader = Nothing             'データセット
        ' Reader for the per-row six-way join. One variable is reused for every row of RS11, so
        ' the previous reader is disposed before each new query and the last one is disposed in
        ' Finally.
        Dim RS12 As OdbcDataReader = Nothing             'データセット
        Dim sSql As String = ""
        Dim sORDERBY As String = ""

        '作成
        sSql = "Select "
        '項目名の頭に、テーブル名の別名を付ける(ダブリ防止) 2009/09/09
        sSql = sSql & " tb1.NENDO As tb1_NENDO"
        sSql = sSql & ", tb1.TCD As tb1_TCD"
        sSql = sSql & ", tb1.HCD As tb1_HCD"
        sSql = sSql & ", tb1.J0001 As tb1_J0001"
        sSql = sSql & ", tb1.J0011 As tb1_J0011"
        sSql = sSql & ", tb1.J0012 As tb1_J0012"
        sSql = sSql & ", tb1.J0013 As tb1_J0013"
        sSql = sSql & ", tb1.J0014 As tb1_J0014"
        sSql = sSql & ", tb1.J0015 As tb1_J0015"
        sSql = sSql & ", tb1.J0017 As tb1_J0017"
        sSql = sSql & ", tb1.J0018 As tb1_J0018"
        sSql = sSql & ", tb1.J0019 As tb1_J0019"
        sSql = sSql & ", tb1.NENDO  As tb1_NENDO "
        sSql = sSql & ", tb1.TCD  As tb1_TCD "
        sSql = sSql & ", tb1.HCD  As tb1_HCD "
        sSql = sSql & ", tb1.KBN  As tb1_KBN "
        sSql = sSql & " from JISY08KF711 As tb1 "
        ' With an empty insurer number the HCD condition is dropped, and every HCD in the range is
        ' exported if it exists in 保険者マスタ for the same TCD, has J_FPD = 1 in 報告マスタ and is none of
        ' the listed codes '901' to '914'. Otherwise only that one HCD is exported.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds and KBN are embedded as quoted literals with each single quote
            ' doubled, so a quote in the input stays part of the value. TCD goes through Val,
            ' which keeps the leading number: "13" gives 13, "13x" gives 13 and "abc" gives 0.
            ' When 報告マスタ has no row for the pair, the subquery yields NULL, the comparison with 1
            ' is not true, and the row is left out.
            sSql = sSql & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                "  and   tb1.DIV=53" & _
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the branch above, plus tb1.HCD, which also goes through Val, so an
            ' insurer number such as "007" is compared as 7.
            sSql = sSql & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                "   and   tb1.DIV=53" & _
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
                "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Default return value; it changes to True only at the end, after the Try block has
        ' finished without throwing.
        DJOY070112F11 = False

        Try
            '実行
            RS11 = dbj.ExecuteSql2(sSql)
            ' With no matching rows the loop is skipped, and the method still reaches the True
            ' return with OUTCNT and JISYFDW untouched.
            If RS11.HasRows Then
                '取得〜繰り返し
                While (RS11.Read())
                    ' NENDO is converted to a Date so it can be written into the second query in
                    ' one fixed text form; for example, 1 April 2019 becomes the literal
                    ' '2019/04/01'.
                    Dim t対象年度 As Date = RS11("tb1_NENDO")

                    sORDERBY = ""
                    ' Nine columns from each of the six aliases, 54 in total, named tN_column so
                    ' the reads below can tell the six copies of the table apart.
                    sORDERBY = sORDERBY & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    sORDERBY = sORDERBY & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' Aliases t2 to t6 are each tied to t1 on NENDO, TCD, HCD and KBN, and t1 is
                    ' pinned to the current RS11 row, so all six joined rows belong to the same
                    ' record as the outer row. TCD, HCD and KBN are inserted from the RS11 values
                    ' as they are.
                    sORDERBY = sORDERBY & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND  t1.NENDO='" & t対象年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & RS11("tb1_TCD") & " AND t1.HCD=" & RS11("tb1_HCD") & " AND t1.KBN   = '" & RS11("tb1_KBN") & "'"
                    ' The database evaluates the sums: 01+53 is 54 and 06+53 is 59, so t1 to t6
                    ' pick the rows with DIV 54 to 59, none of them the DIV 53 row of the outer
                    ' query. If any one of the six rows is missing, the inner join returns no row.
                    sORDERBY = sORDERBY & " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"
                    ' Releases the reader of the previous outer row before the variable is
                    ' overwritten.
                    If RS12 IsNot Nothing Then RS12.Dispose()
                    RS12 = dbj.ExecuteSql2(sORDERBY)

                    Dim t20101 As String()
                    ' An upper bound of 54 gives slots 0 to 54. The reads below fill slots 0 to 53
                    ' at 9 * (alias number - 1) + column position, with columns ordered J0001,
                    ' J0011 to J0015, J0017, J0018, J0019. Slot 54 is not read.
                    ReDim t20101(54)
                    ' Slots whose k Mod 9 is 0 or 6 are skipped. k = 9, 18, 27, 36, 45 are the
                    ' J0001 text slots of t2 to t6; slot 0, for t1, is outside the loop. k = 6,
                    ' 15, 24, 33, 42, 51 are the J0017 slots. These slots stay Nothing when they
                    ' get no value. For example, k = 15 gives 15 Mod 9 = 6 and is skipped, while k
                    ' = 10 gives 1 and is set to "0".
                    For k As Integer = 1 To 53
                        If k Mod 9 <> 0 AndAlso k Mod 9 <> 6 Then t20101(k) = "0"
                    Next
                    ' With no joined row, or with a NULL column, the entry keeps its start value:
                    ' "0" for an amount read by Decimal.Parse, which is written as zero.
                    If RS12.HasRows AndAlso RS12.Read() Then
                        ' Only the first row of the join is read, and any further rows are
                        ' ignored. Each tN_ column lands in the slot given by the order above; for
                        ' example, t2_J0011 goes to slot 9 + 1 = 10.
                        If Not IsDBNull(RS12("t1_J0001")) Then
                            t20101(0) = RS12("t1_J0001")
                        End If
                        If Not IsDBNull(RS12("t1_J0011")) Then
                            t20101(1) = RS12("t1_J0011")
                        End If
                        If Not IsDBNull(RS12("t1_J0012")) Then
                            t20101(2) = RS12("t1_J0012")
                        End If
                        If Not IsDBNull(RS12("t1_J0013")) Then
                            t20101(3) = RS12("t1_J0013")
                        End If
                        If Not IsDBNull(RS12("t1_J0014")) Then
                            t20101(4) = RS12("t1_J0014")
                        End If
                        If Not IsDBNull(RS12("t1_J0015")) Then
                            t20101(5) = RS12("t1_J0015")
                        End If
                        If Not IsDBNull(RS12("t1_J0017")) Then
                            t20101(6) = RS12("t1_J0017")
                        End If
                        If Not IsDBNull(RS12("t1_J0018")) Then
                            t20101(7) = RS12("t1_J0018")
                        End If
                        If Not IsDBNull(RS12("t1_J0019")) Then
                            t20101(8) = RS12("t1_J0019")
                        End If
                        If Not IsDBNull(RS12("t2_J0001")) Then
                            t20101(9) = RS12("t2_J0001")
                        End If
                        If Not IsDBNull(RS12("t2_J0011")) Then
                            t20101(10) = RS12("t2_J0011")
                        End If
                        If Not IsDBNull(RS12("t2_J0012")) Then
                            t20101(11) = RS12("t2_J0012")
                        End If
                        If Not IsDBNull(RS12("t2_J0013")) Then
                            t20101(12) = RS12("t2_J0013")
                        End If
                        If Not IsDBNull(RS12("t2_J0014")) Then
                            t20101(13) = RS12("t2_J0014")
                        End If
                        If Not IsDBNull(RS12("t2_J0015")) Then
                            t20101(14) = RS12("t2_J0015")
                        End If
                        If Not IsDBNull(RS12("t2_J0017")) Then
                            t20101(15) = RS12("t2_J0017")
                        End If
                        If Not IsDBNull(RS12("t2_J0018")) Then
                            t20101(16) = RS12("t2_J0018")
                        End If
                        If Not IsDBNull(RS12("t2_J0019")) Then
                            t20101(17) = RS12("t2_J0019")
                        End If
                        If Not IsDBNull(RS12("t3_J0001")) Then
                            t20101(18) = RS12("t3_J0001")
                        End If
                        If Not IsDBNull(RS12("t3_J0011")) Then
                            t20101(19) = RS12("t3_J0011")
                        End If
                        If Not IsDBNull(RS12("t3_J0012")) Then
                            t20101(20) = RS12("t3_J0012")
                        End If
                        If Not IsDBNull(RS12("t3_J0013")) Then
                            t20101(21) = RS12("t3_J0013")
                        End If
                        If Not IsDBNull(RS12("t3_J0014")) Then
                            t20101(22) = RS12("t3_J0014")
                        End If
                        If Not IsDBNull(RS12("t3_J0015")) Then
                            t20101(23) = RS12("t3_J0015")
                        End If
                        If Not IsDBNull(RS12("t3_J0017")) Then
                            t20101(24) = RS12("t3_J0017")
                        End If
                        If Not IsDBNull(RS12("t3_J0018")) Then
                            t20101(25) = RS12("t3_J0018")
                        End If
                        If Not IsDBNull(RS12("t3_J0019")) Then
                            t20101(26) = RS12("t3_J0019")
                        End If
                        If Not IsDBNull(RS12("t4_J0001")) Then
                            t20101(27) = RS12("t4_J0001")
                        End If
                        If Not IsDBNull(RS12("t4_J0011")) Then
                            t20101(28) = RS12("t4_J0011")
                        End If
                        If Not IsDBNull(RS12("t4_J0012")) Then
                            t20101(29) = RS12("t4_J0012")
                        End If
                        If Not IsDBNull(RS12("t4_J0013")) Then
                            t20101(30) = RS12("t4_J0013")
                        End If
                        If Not IsDBNull(RS12("t4_J0014")) Then
                            t20101(31) = RS12("t4_J0014")
                        End If
                        If Not IsDBNull(RS12("t4_J0015")) Then
                            t20101(32) = RS12("t4_J0015")
                        End If
                        If Not IsDBNull(RS12("t4_J0017")) Then
                            t20101(33) = RS12("t4_J0017")
                        End If
                        If Not IsDBNull(RS12("t4_J0018")) Then
                            t20101(34) = RS12("t4_J0018")
                        End If
                        If Not IsDBNull(RS12("t4_J0019")) Then
                            t20101(35) = RS12("t4_J0019")
                        End If
                        If Not IsDBNull(RS12("t5_J0001")) Then
                            t20101(36) = RS12("t5_J0001")
                        End If
                        If Not IsDBNull(RS12("t5_J0011")) Then
                            t20101(37) = RS12("t5_J0011")
                        End If
                        If Not IsDBNull(RS12("t5_J0012")) Then
                            t20101(38) = RS12("t5_J0012")
                        End If
                        If Not IsDBNull(RS12("t5_J0013")) Then
                            t20101(39) = RS12("t5_J0013")
                        End If
                        If Not IsDBNull(RS12("t5_J0014")) Then
                            t20101(40) = RS12("t5_J0014")
                        End If
                        If Not IsDBNull(RS12("t5_J0015")) Then
                            t20101(41) = RS12("t5_J0015")
                        End If
                        If Not IsDBNull(RS12("t5_J0017")) Then
                            t20101(42) = RS12("t5_J0017")
                        End If
                        If Not IsDBNull(RS12("t5_J0018")) Then
                            t20101(43) = RS12("t5_J0018")
                        End If
                        If Not IsDBNull(RS12("t5_J0019")) Then
                            t20101(44) = RS12("t5_J0019")
                        End If
                        If Not IsDBNull(RS12("t6_J0001")) Then
                            t20101(45) = RS12("t6_J0001")
                        End If
                        If Not IsDBNull(RS12("t6_J0011")) Then
                            t20101(46) = RS12("t6_J0011")
                        End If
                        If Not IsDBNull(RS12("t6_J0012")) Then
                            t20101(47) = RS12("t6_J0012")
                        End If
                        If Not IsDBNull(RS12("t6_J0013")) Then
                            t20101(48) = RS12("t6_J0013")
                        End If
                        If Not IsDBNull(RS12("t6_J0014")) Then
                            t20101(49) = RS12("t6_J0014")
                        End If
                        If Not IsDBNull(RS12("t6_J0015")) Then
                            t20101(50) = RS12("t6_J0015")
                        End If
                        If Not IsDBNull(RS12("t6_J0017")) Then
                            t20101(51) = RS12("t6_J0017")
                        End If
                        If Not IsDBNull(RS12("t6_J0018")) Then
                            t20101(52) = RS12("t6_J0018")
                        End If
                        If Not IsDBNull(RS12("t6_J0019")) Then
                            t20101(53) = RS12("t6_J0019")
                        End If
                    End If

                    ' Each local is named t, then the column position, then the alias number. For
                    ' example, t372 is column 7 (J0017) of alias 2, in slot 9 * 1 + 6 = 15. This
                    ' lets each output field below take one column of one alias.
                    Dim t311 = t20101(0)
                    Dim t312 = t20101(9)
                    Dim t313 = t20101(18)
                    Dim t314 = t20101(27)
                    Dim t315 = t20101(36)
                    Dim t316 = t20101(45)
                    Dim t321 = t20101(1)
                    Dim t322 = t20101(10)
                    Dim t323 = t20101(19)
                    Dim t324 = t20101(28)
                    Dim t325 = t20101(37)
                    Dim t326 = t20101(46)
                    Dim t331 = t20101(2)
                    Dim t332 = t20101(11)
                    Dim t333 = t20101(20)
                    Dim t334 = t20101(29)
                    Dim t335 = t20101(38)
                    Dim t336 = t20101(47)
                    Dim t341 = t20101(3)
                    Dim t342 = t20101(12)
                    Dim t343 = t20101(21)
                    Dim t344 = t20101(30)
                    Dim t345 = t20101(39)
                    Dim t346 = t20101(48)
                    Dim t351 = t20101(4)
                    Dim t352 = t20101(13)
                    Dim t353 = t20101(22)
                    Dim t354 = t20101(31)
                    Dim t355 = t20101(40)
                    Dim t356 = t20101(49)
                    Dim t361 = t20101(5)
                    Dim t362 = t20101(14)
                    Dim t363 = t20101(23)
                    Dim t364 = t20101(32)
                    Dim t365 = t20101(41)
                    Dim t366 = t20101(50)
                    Dim t371 = t20101(6)
                    Dim t372 = t20101(15)
                    Dim t373 = t20101(24)
                    Dim t374 = t20101(33)
                    Dim t375 = t20101(42)
                    Dim t376 = t20101(51)
                    Dim t381 = t20101(7)
                    Dim t382 = t20101(16)
                    Dim t383 = t20101(25)
                    Dim t384 = t20101(34)
                    Dim t385 = t20101(43)
                    Dim t386 = t20101(52)
                    Dim t391 = t20101(8)
                    Dim t392 = t20101(17)
                    Dim t393 = t20101(26)
                    Dim t394 = t20101(35)
                    Dim t395 = t20101(44)
                    Dim t396 = t20101(53)

                    ' OUTCNT lives outside this method and is advanced once per exported row.
                    ' ReDim Preserve may only grow the last dimension, so the field index stays 0
                    ' to 200 while the row index grows, and rows already written are kept.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO; a NENDO in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS11("tb1_NENDO")).ToString("yy")
                    ' TCD and HCD are zero-padded to 2 and 3 digits: TCD 7 gives "07" and HCD 12
                    ' gives "012". A wider number is written in full.
                    JISYFDW(1, OUTCNT) = Val((RS11("tb1_TCD"))).ToString("00")
                    JISYFDW(2, OUTCNT) = Val((RS11("tb1_HCD"))).ToString("000")
                    JISYFDW(3, OUTCNT) = "11"
                    ' This is the run date, not NENDO, so the same data exported on different days
                    ' differs in this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Passes table 保険者マスタ, column DIV and a condition on this row's HCD and TCD to
                    ' Refer2. Val and the "0" format turn the result into an unpadded whole
                    ' number, so "2" stays "2" and non-numeric text gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS11("tb1_HCD") & " and TCD=" & RS11("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces. Fields 7 to 46 and 54 to 76 of the new row
                    ' are not assigned by this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Text fields get trailing spaces while LenB reports less than 10; a value
                    ' with LenB 6 gets 4 spaces. A value of 10 or more is kept as it is and never
                    ' cut.
                    JISYFDW(47, OUTCNT) = If(LenB(RS11("tb1_J0001")) < 10, RS11("tb1_J0001") & New String(" ", 10 - LenB(RS11("tb1_J0001"))), RS11("tb1_J0001"))
                    ' Each amount becomes 13 characters: a sign character ("0" for zero or more,
                    ' "-" for negative), then the absolute value rounded to a whole number in 12
                    ' zero-padded digits. 1234 gives "0000000001234", -56 gives "-000000000056"
                    ' and 12.6 gives "0000000000013". An absolute value of 10^12 or more prints
                    ' extra digits and widens the field.
                    JISYFDW(77, OUTCNT) = If(RS11("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(RS11("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS11("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RS11("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(RS11("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS11("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS11("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(RS11("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS11("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS11("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(RS11("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS11("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS11("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(RS11("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS11("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimals
                    ' as whole digits: 0.12345 gives "0000000012345" and 1.5 gives
                    ' "0000000150000".
                    JISYFDW(82, OUTCNT) = If(RS11("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(RS11("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS11("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(RS11("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(RS11("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS11("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RS11("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(RS11("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(RS11("tb1_J0019"))).ToString("000000000000"))
                    ' Fields 48 to 53 take J0001 of t1 to t6 in order, with the same space padding
                    ' as field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(t311) < 10, t311 & New String(" ", 10 - LenB(t311)), t311)
                    ' Fields 85 to 132 hold each alias's eight amounts (J0011, J0012, J0013,
                    ' J0014, J0015, J0017, J0018, J0019) in blocks starting at 85 + 8 * (alias
                    ' number - 1). For example, J0017 of t2 lands in 85 + 8 + 5 = 98. The sign
                    ' test uses CDbl of the slot text, and a slot left at "0" by the start loop
                    ' writes "0000000000000".
                    JISYFDW(85, OUTCNT) = If(CDbl(t321) >= 0, "0" & Abs(Decimal.Parse(t321)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t321)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(t331) >= 0, "0" & Abs(Decimal.Parse(t331)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t331)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(t341) >= 0, "0" & Abs(Decimal.Parse(t341)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t341)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(t351) >= 0, "0" & Abs(Decimal.Parse(t351)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t351)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(t361) >= 0, "0" & Abs(Decimal.Parse(t361)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t361)).ToString("000000000000"))
                    ' The J0017 slots are converted with CDbl and scaled by 100000, and the
                    ' product is passed to Decimal.Parse, giving the same result as field 82. A
                    ' slot of 0.5 gives 50000, written "0000000050000".
                    JISYFDW(90, OUTCNT) = If(CDbl(t371) >= 0, "0" & Abs(Decimal.Parse((CDbl(t371) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse((CDbl(t371) * 100000))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(t381) >= 0, "0" & Abs(Decimal.Parse(t381)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t381)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(t391) >= 0, "0" & Abs(Decimal.Parse(t391)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t391)).ToString("000000000000"))
                    ' Alias t2 block: J0001 goes to field 49 and the amounts to fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(t312) < 10, t312 & New String(" ", 10 - LenB(t312)), t312)
                    JISYFDW(93, OUTCNT) = If(CDbl(t322) >= 0, "0" & Abs(Decimal.Parse(t322)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t322)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(t332) >= 0, "0" & Abs(Decimal.Parse(t332)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t332)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(t342) >= 0, "0" & Abs(Decimal.Parse(t342)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t342)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(t352) >= 0, "0" & Abs(Decimal.Parse(t352)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t352)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(t362) >= 0, "0" & Abs(Decimal.Parse(t362)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t362)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(t372) >= 0, "0" & Abs(Decimal.Parse((CDbl(t372) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse((CDbl(t372) * 100000))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(t382) >= 0, "0" & Abs(Decimal.Parse(t382)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t382)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(t392) >= 0, "0" & Abs(Decimal.Parse(t392)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t392)).ToString("000000000000"))
                    ' Alias t3 block: J0001 goes to field 50 and the amounts to fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(t313) < 10, t313 & New String(" ", 10 - LenB(t313)), t313)
                    JISYFDW(101, OUTCNT) = If(CDbl(t323) >= 0, "0" & Abs(Decimal.Parse(t323)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t323)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(t333) >= 0, "0" & Abs(Decimal.Parse(t333)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t333)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(t343) >= 0, "0" & Abs(Decimal.Parse(t343)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t343)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(t353) >= 0, "0" & Abs(Decimal.Parse(t353)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t353)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(t363) >= 0, "0" & Abs(Decimal.Parse(t363)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t363)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(t373) >= 0, "0" & Abs(Decimal.Parse((CDbl(t373) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse((CDbl(t373) * 100000))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(t383) >= 0, "0" & Abs(Decimal.Parse(t383)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t383)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(t393) >= 0, "0" & Abs(Decimal.Parse(t393)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t393)).ToString("000000000000"))
                    ' Alias t4 block: J0001 goes to field 51 and the amounts to fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(t314) < 10, t314 & New String(" ", 10 - LenB(t314)), t314)
                    JISYFDW(109, OUTCNT) = If(CDbl(t324) >= 0, "0" & Abs(Decimal.Parse(t324)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t324)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(t334) >= 0, "0" & Abs(Decimal.Parse(t334)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t334)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(t344) >= 0, "0" & Abs(Decimal.Parse(t344)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t344)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(t354) >= 0, "0" & Abs(Decimal.Parse(t354)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t354)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(t364) >= 0, "0" & Abs(Decimal.Parse(t364)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t364)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(t374) >= 0, "0" & Abs(Decimal.Parse((CDbl(t374) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse((CDbl(t374) * 100000))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(t384) >= 0, "0" & Abs(Decimal.Parse(t384)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t384)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(t394) >= 0, "0" & Abs(Decimal.Parse(t394)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t394)).ToString("000000000000"))
                    ' Alias t5 block: J0001 goes to field 52 and the amounts to fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(t315) < 10, t315 & New String(" ", 10 - LenB(t315)), t315)
                    JISYFDW(117, OUTCNT) = If(CDbl(t325) >= 0, "0" & Abs(Decimal.Parse(t325)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t325)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(t335) >= 0, "0" & Abs(Decimal.Parse(t335)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t335)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(t345) >= 0, "0" & Abs(Decimal.Parse(t345)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t345)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(t355) >= 0, "0" & Abs(Decimal.Parse(t355)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t355)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(t365) >= 0, "0" & Abs(Decimal.Parse(t365)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t365)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(t375) >= 0, "0" & Abs(Decimal.Parse((CDbl(t375) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse((CDbl(t375) * 100000))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(t385) >= 0, "0" & Abs(Decimal.Parse(t385)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t385)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(t395) >= 0, "0" & Abs(Decimal.Parse(t395)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t395)).ToString("000000000000"))
                    ' Alias t6 block: J0001 goes to field 53 and the amounts to fields 125 to 132.
                    ' Field 132 is the last one written here, so fields 133 to 200 are left
                    ' unassigned by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(t316) < 10, t316 & New String(" ", 10 - LenB(t316)), t316)
                    JISYFDW(125, OUTCNT) = If(CDbl(t326) >= 0, "0" & Abs(Decimal.Parse(t326)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t326)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(t336) >= 0, "0" & Abs(Decimal.Parse(t336)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t336)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(t346) >= 0, "0" & Abs(Decimal.Parse(t346)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t346)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(t356) >= 0, "0" & Abs(Decimal.Parse(t356)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t356)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(t366) >= 0, "0" & Abs(Decimal.Parse(t366)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t366)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(t376) >= 0, "0" & Abs(Decimal.Parse((CDbl(t376) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse((CDbl(t376) * 100000))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(t386) >= 0, "0" & Abs(Decimal.Parse(t386)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t386)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(t396) >= 0, "0" & Abs(Decimal.Parse(t396)).ToString("000000000000"), "-" & Abs(Decimal.Parse(t396)).ToString("000000000000"))


                End While
            End If
        Catch ex As Exception
            ' Any failure is rethrown with the method name prefixed and the original kept as
            ' InnerException. This covers either query, a value that CDbl or Decimal.Parse cannot
            ' convert, and writing the output. Rows already added to JISYFDW, and the OUTCNT
            ' increment for a partly written row, remain.
            Throw New Exception("DJOY070112F11 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, releasing the last join reader and the outer
            ' reader. Each is checked for Nothing because an exception may occur before it is
            ' assigned.
            If RS12 IsNot Nothing Then RS12.Dispose()
            If Not RS11 Is Nothing Then
                RS11.Dispose()
            End If
        End Try

        ' Reached only when the Try block completed, so True means every selected row was written,
        ' including when no rows were selected.
        DJOY070112F11 = True

    End Function


End Class
