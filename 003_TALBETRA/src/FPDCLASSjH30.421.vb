' Builds output rows with form number "08" for one prefecture and a range of years. A first ODBC
' query picks the DIV 38 rows of JISY08KF711 that pass the master-table checks. For each of them a
' second query fetches the six rows with DIV 39 to 44 that share its NENDO, TCD, HCD and KBN. The
' seven rows are formatted into fixed-width strings and appended as one new row of JISYFDW, at the
' index given by the incremented OUTCNT. Numeric filter values go through ToNumericLiteral5 and
' text values have single quotes doubled before being spliced into the SQL.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '**********************************************************************************************
    '*　処理概要＞平成30年度ＦＰＤ報告制度（平成２９年度実績）
    '**********************************************************************************************
    Public Function DJOY070112F08(g開始年度 As String, g終了年度 As String, gKBN As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' dr1 reads the DIV 38 rows and stays open for the whole loop. Both readers start as
        ' Nothing so the Finally block disposes only those that were actually opened.
        Dim dr1 As OdbcDataReader = Nothing
        ' dr2 is reopened once per dr1 row for the six-division query.
        Dim dr2 As OdbcDataReader = Nothing
        ' strSQL holds the outer query; it is built once, before the Try.
        Dim strSQL As String = ""
        ' strSQl1 is rebuilt from scratch for every outer row.
        Dim strSQl1 As String = ""

        ' The aliases given here (tb1_NENDO, tb1_TCD, tb1_HCD, tb1_KBN and the tb1_J columns) are
        ' the names the loop reads back through dr1.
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
        ' KBN is selected so the second query can match the same KBN as the outer row.
        strSQL = strSQL & ", tb1.KBN  As tb1_KBN "
        strSQL = strSQL & " from JISY08KF711 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture; any other value
        ' restricts the query to that one HCD. Both branches keep the same filters: NENDO between
        ' the two bounds, DIV 38, a 保険者マスタ row for the same HCD and TCD, J_FPD = 1 in 報告マスタ, HCD
        ' outside 901 to 914, and the given KBN. With no 報告マスタ row the subquery yields NULL, the
        ' comparison is not true and the row is dropped. The 901 to 914 exclusion also holds for a
        ' single insurer, so asking for 905 returns nothing.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '全保険者
            strSQL = strSQL & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & ToNumericLiteral5(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " &
                    " and " &
                    "  tb1.DIV=38 " &
                    "and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                    " tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                    "  and " &
                    "  HCD=tb1.HCD)=1 and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " " &
                    "  and" & " " &
                    "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            '個別指定（実績単位）
            strSQL = strSQL & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & ToNumericLiteral5(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " &
                    "  and " &
                    "  tb1.HCD=" & ToNumericLiteral5(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & " " &
                    "  and " &
                    "  tb1.DIV=38 " &
                    "and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                    " tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                    "  and " &
                    "  HCD=tb1.HCD)=1 and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " " &
                    "  and" & " " &
                    "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' The method either returns True or throws, because the Catch block rethrows; this False
        ' is replaced at the end whenever the Try block completes.
        DJOY070112F08 = False

        Try
            '***** SQLの実行 *****
            dr1 = dbj.ExecuteSql2(strSQL)
            ' With no matching DIV 38 rows nothing is appended, OUTCNT is unchanged and the method
            ' still returns True.
            If dr1.HasRows Then
                ' Each DIV 38 row appends exactly one JISYFDW row, even when the second query
                ' finds nothing.
                While dr1.Read

                    ' NENDO goes through CDate so it can be rewritten as yyyy/MM/dd in the second
                    ' query's NENDO literal. In .NET format strings '/' becomes the current
                    ' culture's date separator. A value CDate cannot read throws and ends the
                    ' whole run through the Catch block.
                    Dim dat0 As Date = CDate(dr1("tb1_NENDO"))
                    strSQl1 = ""
                    ' Each of t1 to t6 contributes nine columns in the same order: J0001, J0011 to
                    ' J0015, J0017, J0018, J0019. This order fixes the CMA slot layout used below.
                    strSQl1 = strSQl1 & "SELECT" &
                            " t1.J0001 As t1_J0001," &
                            "t1.J0011 As t1_J0011," &
                            "t1.J0012 As t1_J0012," &
                            "t1.J0013 As t1_J0013," &
                            "t1.J0014 As t1_J0014," &
                            "t1.J0015 As t1_J0015," &
                            "t1.J0017 As t1_J0017," &
                            "t1.J0018 As t1_J0018," &
                            "t1.J0019 As t1_J0019," &
                            "t2.J0001 As t2_J0001," &
                            "t2.J0011 As t2_J0011," &
                            "t2.J0012 As t2_J0012," &
                            "t2.J0013 As t2_J0013," &
                            "t2.J0014 As t2_J0014," &
                            "t2.J0015 As t2_J0015," &
                            "t2.J0017 As t2_J0017," &
                            "t2.J0018 As t2_J0018," &
                            "t2.J0019 As t2_J0019," &
                            "t3.J0001 As t3_J0001," &
                            "t3.J0011 As t3_J0011," &
                            "t3.J0012 As t3_J0012," &
                            "t3.J0013 As t3_J0013," &
                            "t3.J0014 As t3_J0014," &
                            "t3.J0015 As t3_J0015," &
                            "t3.J0017 As t3_J0017," &
                            "t3.J0018 As t3_J0018," &
                            "t3.J0019 As t3_J0019," &
                            "t4.J0001 As t4_J0001," &
                            "t4.J0011 As t4_J0011," &
                            "t4.J0012 As t4_J0012," &
                            "t4.J0013 As t4_J0013," &
                            "t4.J0014 As t4_J0014," &
                            "t4.J0015 As t4_J0015," &
                            "t4.J0017 As t4_J0017," &
                            "t4.J0018 As t4_J0018," &
                            "t4.J0019 As t4_J0019," &
                            "t5.J0001 As t5_J0001," &
                            "t5.J0011 As t5_J0011," &
                            "t5.J0012 As t5_J0012," &
                            "t5.J0013 As t5_J0013," &
                            "t5.J0014 As t5_J0014," &
                            "t5.J0015 As t5_J0015," &
                            "t5.J0017 As t5_J0017," &
                            "t5.J0018 As t5_J0018," &
                            "t5.J0019 As t5_J0019," &
                            "t6.J0001 As t6_J0001," &
                            "t6.J0011 As t6_J0011," &
                            "t6.J0012 As t6_J0012," &
                            "t6.J0013 As t6_J0013," &
                            "t6.J0014 As t6_J0014," &
                            "t6.J0015 As t6_J0015," &
                            "t6.J0017 As t6_J0017," &
                            "t6.J0018 As t6_J0018," &
                            "t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, one per division, are tied together on NENDO,
                    ' TCD, HCD and KBN. The key values come from the current dr1 row: TCD and HCD
                    ' are inserted unquoted, and KBN has its quotes doubled.
                    strSQl1 = strSQl1 & " FROM " &
                            "JISY08KF711 As t1," &
                            "JISY08KF711 As t2," &
                            "JISY08KF711 As t3," &
                            "JISY08KF711 As t4," &
                            "JISY08KF711 As t5," &
                            "JISY08KF711 As t6"
                    ' The joins are inner joins. If any of the six divisions has no row for the
                    ' key, nothing comes back and every CMA slot keeps its start value.
                    strSQl1 = strSQl1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " &
                       " t1.NENDO='" & dat0.ToString("yyyy/MM/dd") & "'" &
                            " AND t1.TCD=" & dr1("tb1_TCD") &
                            " AND t1.HCD=" & dr1("tb1_HCD") &
                            " AND t1.KBN   = '" & Replace(CStr(dr1("tb1_KBN")), "'", "''") & "'"
                    ' In SQL, 01+38 to 06+38 evaluate to DIV 39 through 44, so alias tn reads the
                    ' row with DIV 38+n. For example, t4 matches DIV 42.
                    strSQl1 = strSQl1 & " AND t1.DIV=01+38 AND t2.DIV=02+38 AND t3.DIV=03+38 AND t4.DIV=04+38 AND t5.DIV=05+38 AND t6.DIV=06+38"


                    '***** SQLの実行 *****
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    ' The previous row's reader was disposed just above, so at most one dr2 is
                    ' open at a time while dr1 keeps reading.
                    dr2 = dbj.ExecuteSql2(strSQl1)

                    ' CMA has slots 0 to 54, of which 0 to 53 are filled. Division n uses slots
                    ' 9*(n-1) to 9*(n-1)+8: offset 0 holds J0001, 1 to 5 hold J0011 to J0015, 6
                    ' holds J0017, 7 holds J0018 and 8 holds J0019. For example, t3.J0014 lands in
                    ' 9*2+4 = 22. Slot 54 is never written.
                    Dim CMA(54) As String
                    ' The list covers the J0011 to J0015, J0018 and J0019 slots of every division.
                    ' The J0001 slots (0, 9, 18, 27, 36, 45) and the J0017 slots (6, 15, 24, 33,
                    ' 42, 51) are absent, so they stay Nothing unless a non-NULL value is read.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        CMA(k) = "0"
                    Next

                    If dr2.HasRows Then
                        ' The result of Read is not checked because HasRows already guarantees a
                        ' first row. Any further joined rows are ignored.
                        dr2.Read()
                        ' A NULL column leaves its slot at its start value: "0" for the amounts.
                        If Not IsDBNull(dr2("t1_J0001")) Then CMA(0) = dr2("t1_J0001")
                        ' Each assignment converts the column value to String, and the formatting
                        ' below parses these strings back into numbers.
                        If Not IsDBNull(dr2("t1_J0011")) Then CMA(1) = dr2("t1_J0011")
                        If Not IsDBNull(dr2("t1_J0012")) Then CMA(2) = dr2("t1_J0012")
                        If Not IsDBNull(dr2("t1_J0013")) Then CMA(3) = dr2("t1_J0013")
                        If Not IsDBNull(dr2("t1_J0014")) Then CMA(4) = dr2("t1_J0014")
                        If Not IsDBNull(dr2("t1_J0015")) Then CMA(5) = dr2("t1_J0015")
                        ' Offset 6 of each division is J0017, the one amount that is scaled by
                        ' 100000 when formatted.
                        If Not IsDBNull(dr2("t1_J0017")) Then CMA(6) = dr2("t1_J0017")
                        If Not IsDBNull(dr2("t1_J0018")) Then CMA(7) = dr2("t1_J0018")
                        If Not IsDBNull(dr2("t1_J0019")) Then CMA(8) = dr2("t1_J0019")

                        ' Division 2 (t2) fills slots 9 to 17, following the same offsets as t1.
                        If Not IsDBNull(dr2("t2_J0001")) Then CMA(9) = dr2("t2_J0001")
                        If Not IsDBNull(dr2("t2_J0011")) Then CMA(10) = dr2("t2_J0011")
                        If Not IsDBNull(dr2("t2_J0012")) Then CMA(11) = dr2("t2_J0012")
                        If Not IsDBNull(dr2("t2_J0013")) Then CMA(12) = dr2("t2_J0013")
                        If Not IsDBNull(dr2("t2_J0014")) Then CMA(13) = dr2("t2_J0014")
                        If Not IsDBNull(dr2("t2_J0015")) Then CMA(14) = dr2("t2_J0015")
                        If Not IsDBNull(dr2("t2_J0017")) Then CMA(15) = dr2("t2_J0017")
                        If Not IsDBNull(dr2("t2_J0018")) Then CMA(16) = dr2("t2_J0018")
                        If Not IsDBNull(dr2("t2_J0019")) Then CMA(17) = dr2("t2_J0019")

                        ' Division 3 fills slots 18 to 26.
                        If Not IsDBNull(dr2("t3_J0001")) Then CMA(18) = dr2("t3_J0001")
                        If Not IsDBNull(dr2("t3_J0011")) Then CMA(19) = dr2("t3_J0011")
                        If Not IsDBNull(dr2("t3_J0012")) Then CMA(20) = dr2("t3_J0012")
                        If Not IsDBNull(dr2("t3_J0013")) Then CMA(21) = dr2("t3_J0013")
                        If Not IsDBNull(dr2("t3_J0014")) Then CMA(22) = dr2("t3_J0014")
                        If Not IsDBNull(dr2("t3_J0015")) Then CMA(23) = dr2("t3_J0015")
                        If Not IsDBNull(dr2("t3_J0017")) Then CMA(24) = dr2("t3_J0017")
                        If Not IsDBNull(dr2("t3_J0018")) Then CMA(25) = dr2("t3_J0018")
                        If Not IsDBNull(dr2("t3_J0019")) Then CMA(26) = dr2("t3_J0019")

                        ' Division 4 fills slots 27 to 35.
                        If Not IsDBNull(dr2("t4_J0001")) Then CMA(27) = dr2("t4_J0001")
                        If Not IsDBNull(dr2("t4_J0011")) Then CMA(28) = dr2("t4_J0011")
                        If Not IsDBNull(dr2("t4_J0012")) Then CMA(29) = dr2("t4_J0012")
                        If Not IsDBNull(dr2("t4_J0013")) Then CMA(30) = dr2("t4_J0013")
                        If Not IsDBNull(dr2("t4_J0014")) Then CMA(31) = dr2("t4_J0014")
                        If Not IsDBNull(dr2("t4_J0015")) Then CMA(32) = dr2("t4_J0015")
                        If Not IsDBNull(dr2("t4_J0017")) Then CMA(33) = dr2("t4_J0017")
                        If Not IsDBNull(dr2("t4_J0018")) Then CMA(34) = dr2("t4_J0018")
                        If Not IsDBNull(dr2("t4_J0019")) Then CMA(35) = dr2("t4_J0019")

                        ' Division 5 fills slots 36 to 44.
                        If Not IsDBNull(dr2("t5_J0001")) Then CMA(36) = dr2("t5_J0001")
                        If Not IsDBNull(dr2("t5_J0011")) Then CMA(37) = dr2("t5_J0011")
                        If Not IsDBNull(dr2("t5_J0012")) Then CMA(38) = dr2("t5_J0012")
                        If Not IsDBNull(dr2("t5_J0013")) Then CMA(39) = dr2("t5_J0013")
                        If Not IsDBNull(dr2("t5_J0014")) Then CMA(40) = dr2("t5_J0014")
                        If Not IsDBNull(dr2("t5_J0015")) Then CMA(41) = dr2("t5_J0015")
                        If Not IsDBNull(dr2("t5_J0017")) Then CMA(42) = dr2("t5_J0017")
                        If Not IsDBNull(dr2("t5_J0018")) Then CMA(43) = dr2("t5_J0018")
                        If Not IsDBNull(dr2("t5_J0019")) Then CMA(44) = dr2("t5_J0019")

                        ' Division 6 fills slots 45 to 53, the last slots used.
                        If Not IsDBNull(dr2("t6_J0001")) Then CMA(45) = dr2("t6_J0001")
                        If Not IsDBNull(dr2("t6_J0011")) Then CMA(46) = dr2("t6_J0011")
                        If Not IsDBNull(dr2("t6_J0012")) Then CMA(47) = dr2("t6_J0012")
                        If Not IsDBNull(dr2("t6_J0013")) Then CMA(48) = dr2("t6_J0013")
                        If Not IsDBNull(dr2("t6_J0014")) Then CMA(49) = dr2("t6_J0014")
                        If Not IsDBNull(dr2("t6_J0015")) Then CMA(50) = dr2("t6_J0015")
                        If Not IsDBNull(dr2("t6_J0017")) Then CMA(51) = dr2("t6_J0017")
                        If Not IsDBNull(dr2("t6_J0018")) Then CMA(52) = dr2("t6_J0018")
                        If Not IsDBNull(dr2("t6_J0019")) Then CMA(53) = dr2("t6_J0019")

                    End If
                    ' The named copies CMA0 to CMA53 carry the same index as their slot and are
                    ' what the formatting blocks read. Slot 9*(n-1)+k belongs to division n.
                    Dim CMA0 As String = CMA(0)
                    Dim CMA9 As String = CMA(9)
                    Dim CMA18 As String = CMA(18)
                    Dim CMA27 As String = CMA(27)
                    Dim CMA36 As String = CMA(36)
                    Dim CMA45 As String = CMA(45)
                    Dim CMA1 As String = CMA(1)
                    Dim CMA10 As String = CMA(10)
                    Dim CMA19 As String = CMA(19)
                    Dim CMA28 As String = CMA(28)
                    Dim CMA37 As String = CMA(37)
                    Dim CMA46 As String = CMA(46)
                    Dim CMA2 As String = CMA(2)
                    Dim CMA11 As String = CMA(11)
                    Dim CMA20 As String = CMA(20)
                    Dim CMA29 As String = CMA(29)
                    Dim CMA38 As String = CMA(38)
                    Dim CMA47 As String = CMA(47)
                    Dim CMA3 As String = CMA(3)
                    Dim CMA12 As String = CMA(12)
                    Dim CMA21 As String = CMA(21)
                    Dim CMA30 As String = CMA(30)
                    Dim CMA39 As String = CMA(39)
                    Dim CMA48 As String = CMA(48)
                    Dim CMA4 As String = CMA(4)
                    Dim CMA13 As String = CMA(13)
                    Dim CMA22 As String = CMA(22)
                    Dim CMA31 As String = CMA(31)
                    Dim CMA40 As String = CMA(40)
                    Dim CMA49 As String = CMA(49)
                    Dim CMA5 As String = CMA(5)
                    Dim CMA14 As String = CMA(14)
                    Dim CMA23 As String = CMA(23)
                    Dim CMA32 As String = CMA(32)
                    Dim CMA41 As String = CMA(41)
                    Dim CMA50 As String = CMA(50)
                    Dim CMA6 As String = CMA(6)
                    Dim CMA15 As String = CMA(15)
                    Dim CMA24 As String = CMA(24)
                    Dim CMA33 As String = CMA(33)
                    Dim CMA42 As String = CMA(42)
                    Dim CMA51 As String = CMA(51)
                    Dim CMA7 As String = CMA(7)
                    Dim CMA16 As String = CMA(16)
                    Dim CMA25 As String = CMA(25)
                    Dim CMA34 As String = CMA(34)
                    Dim CMA43 As String = CMA(43)
                    Dim CMA52 As String = CMA(52)
                    Dim CMA8 As String = CMA(8)
                    Dim CMA17 As String = CMA(17)
                    Dim CMA26 As String = CMA(26)
                    Dim CMA35 As String = CMA(35)
                    Dim CMA44 As String = CMA(44)
                    Dim CMA53 As String = CMA(53)


                    ' OUTCNT is incremented before use, so the new row's index is the updated
                    ' count. For example, a count of 3 on entry puts this row at index 4.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only grow the last dimension, which is why field numbers
                    ' 0 to 200 come first and row numbers second; earlier rows keep their
                    ' contents. The header fields follow: the two-digit year from NENDO
                    ' (2017/04/01 gives "17"), TCD as two digits (1 gives "01"), HCD as three (5
                    ' gives "005"), the fixed form number, today's date as yyMMdd, the DIV
                    ' returned by Refer2 passed through Val, and 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '***** データファイル項目の設定 *****
                    '基本項目
                    '年度
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(dr1("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(dr1("tb1_HCD")).ToString("000")
                    '様式番号
                    JISYFDW(3, OUTCNT) = "08"
                    '作成年月日
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    '保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")
                    '空白部分
                    JISYFDW(6, OUTCNT) = Space(84)
                    '****データレコード項目の設定*********************************

                    'J0001-------------------------------------------
                    If LenB(dr1("tb1_J0001")) < 10 Then
                        ' J0001 is padded on the right with spaces until LenB reports 10, so the
                        ' fill depends on how LenB measures the text. For example, a LenB of 6
                        ' gets 4 spaces.
                        JISYFDW(47, OUTCNT) = dr1("tb1_J0001") & Space(10 - LenB(dr1("tb1_J0001")))
                    Else
                        ' Values already 10 or more by LenB are kept whole, not cut. The eight
                        ' amounts after this block go to fields 77 to 84. Each is written as a
                        ' sign character, "0" for zero or above and "-" below zero, followed by
                        ' the absolute value as 12 digits: -1234 becomes "-000000001234" and 56
                        ' becomes "0000000000056". The custom format rounds any fraction to a
                        ' whole number, and a value wider than 12 digits lengthens the field.
                        ' J0017 is multiplied by 100000 first, so 0.12345 becomes "0000000012345".
                        JISYFDW(47, OUTCNT) = dr1("tb1_J0001")
                    End If

                    'J0011-------------------------------------------
                    JISYFDW(77, OUTCNT) = IIf(dr1("tb1_J0011") >= 0, "0", "-") + Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000")
                    'J0012-------------------------------------------
                    JISYFDW(78, OUTCNT) = IIf(dr1("tb1_J0012") >= 0, "0", "-") + Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000")
                    'J0013-------------------------------------------
                    JISYFDW(79, OUTCNT) = IIf(dr1("tb1_J0013") >= 0, "0", "-") + Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000")
                    'J0014-------------------------------------------
                    JISYFDW(80, OUTCNT) = IIf(dr1("tb1_J0014") >= 0, "0", "-") + Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000")
                    'J0015-------------------------------------------
                    JISYFDW(81, OUTCNT) = IIf(dr1("tb1_J0015") >= 0, "0", "-") + Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000")
                    'J0017-------------------------------------------
                    JISYFDW(82, OUTCNT) = IIf(dr1("tb1_J0017") >= 0, "0", "-") + Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000")
                    'J0018-------------------------------------------
                    JISYFDW(83, OUTCNT) = IIf(dr1("tb1_J0018") >= 0, "0", "-") + Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000")
                    'J0019-------------------------------------------
                    JISYFDW(84, OUTCNT) = IIf(dr1("tb1_J0019") >= 0, "0", "-") + Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000")
                    '****データレコード項目の設定*********************************

                    'J0001-------------------------------------------
                    If LenB(CMA0) < 10 Then
                        ' Division 1 (CMA0 to CMA8) uses the same padding and amount rules as the
                        ' DIV 38 row. Its J0001 goes to field 48 and its amounts to fields 85 to
                        ' 92. In general, division n writes J0001 to field 47+n and amounts to
                        ' fields 77+8n through 84+8n.
                        JISYFDW(48, OUTCNT) = CMA0 + Space(10 - LenB(CMA0))
                    Else
                        ' As for the DIV 38 row, a J0001 of width 10 or more is copied unchanged.
                        JISYFDW(48, OUTCNT) = CMA0
                    End If

                    'J0011-------------------------------------------
                    JISYFDW(85, OUTCNT) = IIf(CMA1 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA1)).ToString("000000000000")
                    'J0012-------------------------------------------
                    JISYFDW(86, OUTCNT) = IIf(CMA2 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA2)).ToString("000000000000")
                    'J0013-------------------------------------------
                    JISYFDW(87, OUTCNT) = IIf(CMA3 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA3)).ToString("000000000000")
                    'J0014-------------------------------------------
                    JISYFDW(88, OUTCNT) = IIf(CMA4 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA4)).ToString("000000000000")
                    'J0015-------------------------------------------
                    JISYFDW(89, OUTCNT) = IIf(CMA5 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA5)).ToString("000000000000")
                    'J0017-------------------------------------------
                    JISYFDW(90, OUTCNT) = IIf(CMA6 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA6 * 100000)).ToString("000000000000")
                    'J0018-------------------------------------------
                    JISYFDW(91, OUTCNT) = IIf(CMA7 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA7)).ToString("000000000000")
                    'J0019-------------------------------------------
                    JISYFDW(92, OUTCNT) = IIf(CMA8 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA8)).ToString("000000000000")
                    '****データレコード項目の設定*********************************

                    'J0001-------------------------------------------
                    If LenB(CMA9) < 10 Then
                        ' Division 2 (CMA9 to CMA17) goes to field 49 and fields 93 to 100.
                        JISYFDW(49, OUTCNT) = CMA9 + Space(10 - LenB(CMA9))
                    Else
                        ' Kept whole when already at least 10 wide by LenB.
                        JISYFDW(49, OUTCNT) = CMA9
                    End If

                    'J0011-------------------------------------------
                    JISYFDW(93, OUTCNT) = IIf(CMA10 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA10)).ToString("000000000000")
                    'J0012-------------------------------------------
                    JISYFDW(94, OUTCNT) = IIf(CMA11 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA11)).ToString("000000000000")
                    'J0013-------------------------------------------
                    JISYFDW(95, OUTCNT) = IIf(CMA12 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA12)).ToString("000000000000")
                    'J0014-------------------------------------------
                    JISYFDW(96, OUTCNT) = IIf(CMA13 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA13)).ToString("000000000000")
                    'J0015-------------------------------------------
                    JISYFDW(97, OUTCNT) = IIf(CMA14 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA14)).ToString("000000000000")
                    'J0017-------------------------------------------
                    JISYFDW(98, OUTCNT) = IIf(CMA15 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA15 * 100000)).ToString("000000000000")
                    'J0018-------------------------------------------
                    JISYFDW(99, OUTCNT) = IIf(CMA16 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA16)).ToString("000000000000")
                    'J0019-------------------------------------------
                    JISYFDW(100, OUTCNT) = IIf(CMA17 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA17)).ToString("000000000000")
                    '****データレコード項目の設定*********************************

                    'J0001-------------------------------------------
                    If LenB(CMA18) < 10 Then
                        ' Division 3 (CMA18 to CMA26) goes to field 50 and fields 101 to 108; by
                        ' the formula, 77+8*3 = 101.
                        JISYFDW(50, OUTCNT) = CMA18 + Space(10 - LenB(CMA18))
                    Else
                        ' Kept whole when already at least 10 wide by LenB.
                        JISYFDW(50, OUTCNT) = CMA18
                    End If

                    'J0011-------------------------------------------
                    JISYFDW(101, OUTCNT) = IIf(CMA19 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA19)).ToString("000000000000")
                    'J0012-------------------------------------------
                    JISYFDW(102, OUTCNT) = IIf(CMA20 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA20)).ToString("000000000000")
                    'J0013-------------------------------------------
                    JISYFDW(103, OUTCNT) = IIf(CMA21 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA21)).ToString("000000000000")
                    'J0014-------------------------------------------
                    JISYFDW(104, OUTCNT) = IIf(CMA22 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA22)).ToString("000000000000")
                    'J0015-------------------------------------------
                    JISYFDW(105, OUTCNT) = IIf(CMA23 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA23)).ToString("000000000000")
                    'J0017-------------------------------------------
                    JISYFDW(106, OUTCNT) = IIf(CMA24 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA24 * 100000)).ToString("000000000000")
                    'J0018-------------------------------------------
                    JISYFDW(107, OUTCNT) = IIf(CMA25 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA25)).ToString("000000000000")
                    'J0019-------------------------------------------
                    JISYFDW(108, OUTCNT) = IIf(CMA26 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA26)).ToString("000000000000")
                    '****データレコード項目の設定*********************************

                    'J0001-------------------------------------------
                    If LenB(CMA27) < 10 Then
                        ' Division 4 (CMA27 to CMA35) goes to field 51 and fields 109 to 116.
                        JISYFDW(51, OUTCNT) = CMA27 + Space(10 - LenB(CMA27))
                    Else
                        ' Kept whole when already at least 10 wide by LenB.
                        JISYFDW(51, OUTCNT) = CMA27
                    End If

                    'J0011-------------------------------------------
                    JISYFDW(109, OUTCNT) = IIf(CMA28 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA28)).ToString("000000000000")
                    'J0012-------------------------------------------
                    JISYFDW(110, OUTCNT) = IIf(CMA29 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA29)).ToString("000000000000")
                    'J0013-------------------------------------------
                    JISYFDW(111, OUTCNT) = IIf(CMA30 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA30)).ToString("000000000000")
                    'J0014-------------------------------------------
                    JISYFDW(112, OUTCNT) = IIf(CMA31 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA31)).ToString("000000000000")
                    'J0015-------------------------------------------
                    JISYFDW(113, OUTCNT) = IIf(CMA32 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA32)).ToString("000000000000")
                    'J0017-------------------------------------------
                    JISYFDW(114, OUTCNT) = IIf(CMA33 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA33 * 100000)).ToString("000000000000")
                    'J0018-------------------------------------------
                    JISYFDW(115, OUTCNT) = IIf(CMA34 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA34)).ToString("000000000000")
                    'J0019-------------------------------------------
                    JISYFDW(116, OUTCNT) = IIf(CMA35 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA35)).ToString("000000000000")
                    '****データレコード項目の設定*********************************

                    'J0001-------------------------------------------
                    If LenB(CMA36) < 10 Then
                        ' Division 5 (CMA36 to CMA44) goes to field 52 and fields 117 to 124.
                        JISYFDW(52, OUTCNT) = CMA36 + Space(10 - LenB(CMA36))
                    Else
                        ' Kept whole when already at least 10 wide by LenB.
                        JISYFDW(52, OUTCNT) = CMA36
                    End If

                    'J0011-------------------------------------------
                    JISYFDW(117, OUTCNT) = IIf(CMA37 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA37)).ToString("000000000000")
                    'J0012-------------------------------------------
                    JISYFDW(118, OUTCNT) = IIf(CMA38 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA38)).ToString("000000000000")
                    'J0013-------------------------------------------
                    JISYFDW(119, OUTCNT) = IIf(CMA39 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA39)).ToString("000000000000")
                    'J0014-------------------------------------------
                    JISYFDW(120, OUTCNT) = IIf(CMA40 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA40)).ToString("000000000000")
                    'J0015-------------------------------------------
                    JISYFDW(121, OUTCNT) = IIf(CMA41 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA41)).ToString("000000000000")
                    'J0017-------------------------------------------
                    JISYFDW(122, OUTCNT) = IIf(CMA42 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA42 * 100000)).ToString("000000000000")
                    'J0018-------------------------------------------
                    JISYFDW(123, OUTCNT) = IIf(CMA43 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA43)).ToString("000000000000")
                    'J0019-------------------------------------------
                    JISYFDW(124, OUTCNT) = IIf(CMA44 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA44)).ToString("000000000000")
                    '****データレコード項目の設定*********************************

                    'J0001-------------------------------------------
                    If LenB(CMA45) < 10 Then
                        ' Division 6 (CMA45 to CMA53) goes to field 53 and fields 125 to 132, the
                        ' highest field this method writes.
                        JISYFDW(53, OUTCNT) = CMA45 + Space(10 - LenB(CMA45))
                    Else
                        ' Kept whole when already at least 10 wide by LenB.
                        JISYFDW(53, OUTCNT) = CMA45
                    End If

                    'J0011-------------------------------------------
                    JISYFDW(125, OUTCNT) = IIf(CMA46 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA46)).ToString("000000000000")
                    'J0012-------------------------------------------
                    JISYFDW(126, OUTCNT) = IIf(CMA47 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA47)).ToString("000000000000")
                    'J0013-------------------------------------------
                    JISYFDW(127, OUTCNT) = IIf(CMA48 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA48)).ToString("000000000000")
                    'J0014-------------------------------------------
                    JISYFDW(128, OUTCNT) = IIf(CMA49 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA49)).ToString("000000000000")
                    'J0015-------------------------------------------
                    JISYFDW(129, OUTCNT) = IIf(CMA50 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA50)).ToString("000000000000")
                    'J0017-------------------------------------------
                    JISYFDW(130, OUTCNT) = IIf(CMA51 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA51 * 100000)).ToString("000000000000")
                    'J0018-------------------------------------------
                    JISYFDW(131, OUTCNT) = IIf(CMA52 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA52)).ToString("000000000000")
                    'J0019-------------------------------------------
                    JISYFDW(132, OUTCNT) = IIf(CMA53 >= 0, "0", "-") + Math.Abs(Decimal.Parse(CMA53)).ToString("000000000000")

                End While
            End If

        Catch ex As Exception
            ' The message gets the method name as a prefix, and the original exception is kept as
            ' the inner exception. Rows appended before the failure stay in JISYFDW and are
            ' counted in OUTCNT.
            Throw New Exception("DJOY070112F08 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure. The reader opened last is disposed first.
            If dr2 IsNot Nothing Then dr2.Dispose()
            ' dr1 may still be Nothing if building or running the first query failed.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try

        ' Reached only when the Try block completes without an exception.
        DJOY070112F08 = True
    End Function

    ''' <summary>
    ''' Accepts only a non-empty run of ASCII digits and returns it trimmed, since the result is
    ''' spliced into SQL without quotes. Nothing, blank text, signs, decimal points, inner spaces
    ''' and full-width digits all throw ArgumentException. Leading zeros are kept, so " 007 "
    ''' returns "007".
    ''' </summary>
    Private Shared Function ToNumericLiteral5(value As String) As String
        ' If turns Nothing into an empty string so Trim can run, and that empty result then fails
        ' the length check below.
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("数値ではありません: " & value)
        End If
        ' Characters are compared by code point, so only '0' through '9' pass.
        For Each c As Char In s
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("数値ではありません: " & value)
            End If
        Next
        ' The text is returned as it is, not parsed, so its length is not limited by any numeric
        ' type.
        Return s
    End Function

End Class
