' Builds fixed-width report records for a range of years from table JISY08KF711. One query picks
' base rows with DIV 46 that match the given prefecture, KBN and optional insurer. For each base
' row, a second query self-joins the same table six times to fetch the rows with DIV 47 to 52 for
' the same year, prefecture, insurer and KBN. The base row and the six joined rows become text
' fields of one new column in the shared two-dimensional array JISYFDW, and the shared counter
' OUTCNT is incremented for it. This function never resets either, so records from repeated calls
' accumulate. It returns True after the loop and otherwise throws, wrapping any error with its own
' name.
Partial Public Class FPDCLASSjH30

    '****************************************************************
    '交付状況報告_歯NEW    医療給付実績                            *
    '****************************************************************
    Public Function DJOY070112F10(g開始年度 As String, g終了年度 As String, gKBN As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the base rows with DIV 46. It stays open for the whole loop while SubCn is
        ' opened once per base row, and it is disposed in the Finally block.
        Dim Cn As System.Data.Odbc.OdbcDataReader = Nothing
        ' Reader for the six-way self-join of the current base row. It is disposed before each new
        ' query and again in Finally, so only one such reader is live at a time.
        Dim SubCn As System.Data.Odbc.OdbcDataReader = Nothing

        ' Outer query text, built once before the loop. strSQL1 below is rebuilt from an empty
        ' string for every base row.
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""


        ' The select list carries the base row's description column J0001 and the eight numeric
        ' columns J0011 to J0015 and J0017 to J0019. These feed JISYFDW slots 47 and 77 to 84.
        ' Year, prefecture and insurer are read back by alias to key the join query and the record
        ' header.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"         '1:年度
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"          '2:都道府県番号
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"              '3:保険者番号
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"        '摘要
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        ' KBN is needed here because the join query must match the base row's KBN, and it is read
        ' back as tb1_KBN.
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "              '1:年度
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "              '2:都道府県番号
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "              '3:保険者番号
        strSQL = strSQL & ", tb1.KBN  As tb1_KBN "

        ' Only JISY08KF711 is read. DIV separates the base rows (46) from the six detail rows (47
        ' to 52) fetched per base row further down.
        strSQL = strSQL & " from JISY08KF711 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise the same
        ' filter is narrowed by tb1.HCD. Both branches keep the year range, DIV 46, the insurer's
        ' existence in 保険者マスタ, J_FPD = 1 in 報告マスタ, the exclusion of HCD '901' to '914' and the KBN
        ' match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted, with any embedded single quote doubled. BETWEEN is
            ' inclusive, so rows of both the start and the end year are returned. The prefecture
            ' number goes in unquoted, and gKBN is wrapped in quotes as it is.
            strSQL = strSQL & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                        "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                        "  and   tb1.DIV=46" &
                        " and   EXISTS(" &
                        "SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
                        "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                        "  and   tb1.KBN='" & gKBN & "'"
        Else
            ' Same filter as the other branch plus a tb1.HCD equality. The insurer number is
            ' inserted unquoted, like the prefecture number.
            strSQL = strSQL & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                        "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                        "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
                        "   and   tb1.DIV=46" &
                        " and   EXISTS(" &
                        "SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
                        "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                        "  and   tb1.KBN='" & gKBN & "'"
        End If

        ' Set before the query runs. Because the Catch always rethrows, a caller receives either
        ' True or an exception and never sees this False.
        DJOY070112F10 = False  'エラーフラグOFF

        ' Every database read and every conversion sits inside this Try, so both readers are
        ' released in Finally whether or not something fails.
        Try
            'SQL文の実行
            Cn = dbj.ExecuteSql2(strSQL)
            ' With no base rows nothing is appended, OUTCNT stays unchanged and the function still
            ' returns True.
            If Cn.HasRows Then
                Do While Cn.Read
                    ' NENDO is held as a Date so it can be written back into the join query in
                    ' yyyy/MM/dd form. A NENDO value that cannot convert to Date raises here and
                    ' aborts the whole run.
                    Dim w年度 As Date
                    w年度 = Cn.Item("tb1_NENDO")   '年度
                    strSQL1 = ""
                    ' One result row carries all six detail rows side by side, prefixed t1_ to
                    ' t6_, each with the same nine columns the base row provides.
                    strSQL1 = strSQL1 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013" &
                                                        ",t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018" &
                                                        ",t1.J0019 As t1_J0019" &
                                                        ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013" &
                                                        ",t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018" &
                                                        ",t2.J0019 As t2_J0019" &
                                                        ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013" &
                                                        ",t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018" &
                                                        ",t3.J0019 As t3_J0019" &
                                                        ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013" &
                                                        ",t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018" &
                                                        ",t4.J0019 As t4_J0019" &
                                                        ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013" &
                                                        ",t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018" &
                                                        ",t5.J0019 As t5_J0019" &
                                                        ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013" &
                                                        ",t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018" &
                                                        ",t6.J0019 As t6_J0019"

                    ' The same table appears six times. With no JOIN keyword, the WHERE clause
                    ' below does all the matching.
                    strSQL1 = strSQL1 & " FROM JISY08KF711 As t1,JISY08KF711 As t2"
                    strSQL1 = strSQL1 & ",JISY08KF711 As t3,JISY08KF711 As t4"
                    strSQL1 = strSQL1 & ",JISY08KF711 As t5,JISY08KF711 As t6"
                    ' t2 to t6 are each tied to t1 on year, prefecture, insurer and KBN. A result
                    ' row therefore exists only when all six detail rows are present for that key;
                    ' if any one is missing, the query returns no row at all.
                    strSQL1 = strSQL1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD" &
                                                         " AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN"
                    strSQL1 = strSQL1 & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD" &
                                                         " AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN"
                    strSQL1 = strSQL1 & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD" &
                                                         " AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN"
                    strSQL1 = strSQL1 & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD" &
                                                         " AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN"
                    strSQL1 = strSQL1 & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD" &
                                                         " AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN"

                    ' t1 is pinned to the current base row's key. The year is reformatted from the
                    ' Date read above, TCD and HCD are copied from the reader without quotes, and
                    ' KBN is quoted.
                    strSQL1 = strSQL1 & " AND  t1.NENDO='" & w年度.ToString("yyyy/MM/dd") _
                                    & "' AND t1.TCD=" & Cn.Item("tb1_TCD") _
                                    & " AND t1.HCD=" & Cn.Item("tb1_HCD") _
                                    & " AND t1.KBN   = '" & Cn.Item("tb1_KBN") & "'"
                    ' The DIV values are sums evaluated by the database: t1 gets 47 (01+46), t2
                    ' gets 48, and so on up to 52 for t6. These are the six detail rows kept
                    ' beside the base row's DIV 46.
                    strSQL1 = strSQL1 & " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46" &
                                                         " AND t4.DIV=04+46 AND t5.DIV=05+46" &
                                                         " AND t6.DIV=06+46"

                    'SQL文の実行
                    If SubCn IsNot Nothing Then SubCn.Dispose()
                    ' The previous iteration's join reader is disposed just before this call, so
                    ' each pass holds a single open join reader alongside Cn.
                    SubCn = dbj.ExecuteSql2(strSQL1)
                    ' WS has 55 slots (0 to 54), where slot = 9 × block + column offset. Blocks 0
                    ' to 5 are t1 to t6, and offsets 0 to 8 are J0001, J0011, J0012, J0013, J0014,
                    ' J0015, J0017, J0018 and J0019. For example, t4_J0013 lands in 3 × 9 + 3 =
                    ' 30. Slot 54 is never filled.
                    Dim WS(54) As String
                    ' The listed slots start as "0", so a missing join row or a NULL column is
                    ' written out as zero. The list covers offsets 1 to 5, 7 and 8 of each block.
                    ' It leaves the J0001 text slots (0, 9, 18, 27, 36, 45) and the J0017 slots
                    ' (6, 15, 24, 33, 42, 51) unset.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        WS(k) = "0"
                    Next
                    ' Only the first result row is read. If the join produced no row, WS keeps
                    ' exactly what the loop above set.
                    If SubCn.HasRows Then
                        SubCn.Read()
                        ' Each column is copied only when it is not NULL, so a NULL leaves the
                        ' slot as it was. This first group fills block 0, slots 0 to 8, from t1.
                        If IsDBNull(SubCn.Item("t1_J0001")) = False Then
                            WS(0) = SubCn.Item("t1_J0001")
                        End If
                        If IsDBNull(SubCn.Item("t1_J0011")) = False Then
                            WS(1) = SubCn.Item("t1_J0011")
                        End If
                        If IsDBNull(SubCn.Item("t1_J0012")) = False Then
                            WS(2) = SubCn.Item("t1_J0012")
                        End If
                        If IsDBNull(SubCn.Item("t1_J0013")) = False Then
                            WS(3) = SubCn.Item("t1_J0013")
                        End If
                        If IsDBNull(SubCn.Item("t1_J0014")) = False Then
                            WS(4) = SubCn.Item("t1_J0014")
                        End If
                        If IsDBNull(SubCn.Item("t1_J0015")) = False Then
                            WS(5) = SubCn.Item("t1_J0015")
                        End If
                        If IsDBNull(SubCn.Item("t1_J0017")) = False Then
                            WS(6) = SubCn.Item("t1_J0017")
                        End If
                        If IsDBNull(SubCn.Item("t1_J0018")) = False Then
                            WS(7) = SubCn.Item("t1_J0018")
                        End If
                        If IsDBNull(SubCn.Item("t1_J0019")) = False Then
                            WS(8) = SubCn.Item("t1_J0019")
                        End If

                        ' Block 1: t2 columns go into slots 9 to 17, in the same column order.
                        If IsDBNull(SubCn.Item("t2_J0001")) = False Then
                            WS(9) = SubCn.Item("t2_J0001")
                        End If
                        If IsDBNull(SubCn.Item("t2_J0011")) = False Then
                            WS(10) = SubCn.Item("t2_J0011")
                        End If
                        If IsDBNull(SubCn.Item("t2_J0012")) = False Then
                            WS(11) = SubCn.Item("t2_J0012")
                        End If
                        If IsDBNull(SubCn.Item("t2_J0013")) = False Then
                            WS(12) = SubCn.Item("t2_J0013")
                        End If
                        If IsDBNull(SubCn.Item("t2_J0014")) = False Then
                            WS(13) = SubCn.Item("t2_J0014")
                        End If
                        If IsDBNull(SubCn.Item("t2_J0015")) = False Then
                            WS(14) = SubCn.Item("t2_J0015")
                        End If
                        If IsDBNull(SubCn.Item("t2_J0017")) = False Then
                            WS(15) = SubCn.Item("t2_J0017")
                        End If
                        If IsDBNull(SubCn.Item("t2_J0018")) = False Then
                            WS(16) = SubCn.Item("t2_J0018")
                        End If
                        If IsDBNull(SubCn.Item("t2_J0019")) = False Then
                            WS(17) = SubCn.Item("t2_J0019")
                        End If

                        ' Block 2: t3 columns go into slots 18 to 26.
                        If IsDBNull(SubCn.Item("t3_J0001")) = False Then
                            WS(18) = SubCn.Item("t3_J0001")
                        End If
                        If IsDBNull(SubCn.Item("t3_J0011")) = False Then
                            WS(19) = SubCn.Item("t3_J0011")
                        End If
                        If IsDBNull(SubCn.Item("t3_J0012")) = False Then
                            WS(20) = SubCn.Item("t3_J0012")
                        End If
                        If IsDBNull(SubCn.Item("t3_J0013")) = False Then
                            WS(21) = SubCn.Item("t3_J0013")
                        End If
                        If IsDBNull(SubCn.Item("t3_J0014")) = False Then
                            WS(22) = SubCn.Item("t3_J0014")
                        End If
                        If IsDBNull(SubCn.Item("t3_J0015")) = False Then
                            WS(23) = SubCn.Item("t3_J0015")
                        End If
                        If IsDBNull(SubCn.Item("t3_J0017")) = False Then
                            WS(24) = SubCn.Item("t3_J0017")
                        End If
                        If IsDBNull(SubCn.Item("t3_J0018")) = False Then
                            WS(25) = SubCn.Item("t3_J0018")
                        End If
                        If IsDBNull(SubCn.Item("t3_J0019")) = False Then
                            WS(26) = SubCn.Item("t3_J0019")
                        End If

                        ' Block 3: t4 columns go into slots 27 to 35.
                        If IsDBNull(SubCn.Item("t4_J0001")) = False Then
                            WS(27) = SubCn.Item("t4_J0001")
                        End If
                        If IsDBNull(SubCn.Item("t4_J0011")) = False Then
                            WS(28) = SubCn.Item("t4_J0011")
                        End If
                        If IsDBNull(SubCn.Item("t4_J0012")) = False Then
                            WS(29) = SubCn.Item("t4_J0012")
                        End If
                        If IsDBNull(SubCn.Item("t4_J0013")) = False Then
                            WS(30) = SubCn.Item("t4_J0013")
                        End If
                        If IsDBNull(SubCn.Item("t4_J0014")) = False Then
                            WS(31) = SubCn.Item("t4_J0014")
                        End If
                        If IsDBNull(SubCn.Item("t4_J0015")) = False Then
                            WS(32) = SubCn.Item("t4_J0015")
                        End If
                        If IsDBNull(SubCn.Item("t4_J0017")) = False Then
                            WS(33) = SubCn.Item("t4_J0017")
                        End If
                        If IsDBNull(SubCn.Item("t4_J0018")) = False Then
                            WS(34) = SubCn.Item("t4_J0018")
                        End If
                        If IsDBNull(SubCn.Item("t4_J0019")) = False Then
                            WS(35) = SubCn.Item("t4_J0019")
                        End If

                        ' Block 4: t5 columns go into slots 36 to 44.
                        If IsDBNull(SubCn.Item("t5_J0001")) = False Then
                            WS(36) = SubCn.Item("t5_J0001")
                        End If
                        If IsDBNull(SubCn.Item("t5_J0011")) = False Then
                            WS(37) = SubCn.Item("t5_J0011")
                        End If
                        If IsDBNull(SubCn.Item("t5_J0012")) = False Then
                            WS(38) = SubCn.Item("t5_J0012")
                        End If
                        If IsDBNull(SubCn.Item("t5_J0013")) = False Then
                            WS(39) = SubCn.Item("t5_J0013")
                        End If
                        If IsDBNull(SubCn.Item("t5_J0014")) = False Then
                            WS(40) = SubCn.Item("t5_J0014")
                        End If
                        If IsDBNull(SubCn.Item("t5_J0015")) = False Then
                            WS(41) = SubCn.Item("t5_J0015")
                        End If
                        If IsDBNull(SubCn.Item("t5_J0017")) = False Then
                            WS(42) = SubCn.Item("t5_J0017")
                        End If
                        If IsDBNull(SubCn.Item("t5_J0018")) = False Then
                            WS(43) = SubCn.Item("t5_J0018")
                        End If
                        If IsDBNull(SubCn.Item("t5_J0019")) = False Then
                            WS(44) = SubCn.Item("t5_J0019")
                        End If

                        ' Block 5: t6 columns go into slots 45 to 53, the last slot that is
                        ' filled.
                        If IsDBNull(SubCn.Item("t6_J0001")) = False Then
                            WS(45) = SubCn.Item("t6_J0001")
                        End If
                        If IsDBNull(SubCn.Item("t6_J0011")) = False Then
                            WS(46) = SubCn.Item("t6_J0011")
                        End If
                        If IsDBNull(SubCn.Item("t6_J0012")) = False Then
                            WS(47) = SubCn.Item("t6_J0012")
                        End If
                        If IsDBNull(SubCn.Item("t6_J0013")) = False Then
                            WS(48) = SubCn.Item("t6_J0013")
                        End If
                        If IsDBNull(SubCn.Item("t6_J0014")) = False Then
                            WS(49) = SubCn.Item("t6_J0014")
                        End If
                        If IsDBNull(SubCn.Item("t6_J0015")) = False Then
                            WS(50) = SubCn.Item("t6_J0015")
                        End If
                        If IsDBNull(SubCn.Item("t6_J0017")) = False Then
                            WS(51) = SubCn.Item("t6_J0017")
                        End If
                        If IsDBNull(SubCn.Item("t6_J0018")) = False Then
                            WS(52) = SubCn.Item("t6_J0018")
                        End If
                        If IsDBNull(SubCn.Item("t6_J0019")) = False Then
                            WS(53) = SubCn.Item("t6_J0019")
                        End If
                    End If

                    ' The slots are regrouped by column. The trailing letter A to F names the
                    ' block t1 to t6, and the prefix names the column. The w1x values are the
                    ' J0001 texts at offset 0 of each block: 0, 9, 18, 27, 36 and 45.
                    Dim w1A As String = WS(0)
                    Dim w1B As String = WS(9)
                    Dim w1C As String = WS(18)
                    Dim w1D As String = WS(27)
                    Dim w1E As String = WS(36)
                    Dim w1F As String = WS(45)

                    ' The w234x values are J0011 (offset 1), followed by w5x for J0012, w6x for
                    ' J0013, w7x for J0014 and w8x for J0015. Each is taken at its offset plus 9
                    ' times the block, e.g. w6D = WS(3 + 27) = WS(30).
                    Dim w234A As String = WS(1)
                    Dim w234B As String = WS(10)
                    Dim w234C As String = WS(19)
                    Dim w234D As String = WS(28)
                    Dim w234E As String = WS(37)
                    Dim w234F As String = WS(46)

                    Dim w5A As String = WS(2)
                    Dim w5B As String = WS(11)
                    Dim w5C As String = WS(20)
                    Dim w5D As String = WS(29)
                    Dim w5E As String = WS(38)
                    Dim w5F As String = WS(47)

                    Dim w6A As String = WS(3)
                    Dim w6B As String = WS(12)
                    Dim w6C As String = WS(21)
                    Dim w6D As String = WS(30)
                    Dim w6E As String = WS(39)
                    Dim w6F As String = WS(48)

                    Dim w7A As String = WS(4)
                    Dim w7B As String = WS(13)
                    Dim w7C As String = WS(22)
                    Dim w7D As String = WS(31)
                    Dim w7E As String = WS(40)
                    Dim w7F As String = WS(49)

                    Dim w8A As String = WS(5)
                    Dim w8B As String = WS(14)
                    Dim w8C As String = WS(23)
                    Dim w8D As String = WS(32)
                    Dim w8E As String = WS(41)
                    Dim w8F As String = WS(50)

                    ' The w910x values are J0017 (offset 6), the column that is scaled by 100000
                    ' when written out. The w11x and w1213x groups below are J0018 and J0019.
                    Dim w910A As String = WS(6)
                    Dim w910B As String = WS(15)
                    Dim w910C As String = WS(24)
                    Dim w910D As String = WS(33)
                    Dim w910E As String = WS(42)
                    Dim w910F As String = WS(51)

                    Dim w11A As String = WS(7)
                    Dim w11B As String = WS(16)
                    Dim w11C As String = WS(25)
                    Dim w11D As String = WS(34)
                    Dim w11E As String = WS(43)
                    Dim w11F As String = WS(52)

                    Dim w1213A As String = WS(8)
                    Dim w1213B As String = WS(17)
                    Dim w1213C As String = WS(26)
                    Dim w1213D As String = WS(35)
                    Dim w1213E As String = WS(44)
                    Dim w1213F As String = WS(53)

                    ' OUTCNT is shared class state and is incremented before use. This record goes
                    ' into column OUTCNT, and earlier columns, including those from previous
                    ' calls, are kept.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, which is why records are
                    ' indexed by the second subscript. The first subscript is fixed at 201 field
                    ' slots (0 to 200), of which this function writes 0 to 6, 47 to 53 and 77 to
                    ' 132.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Header field: only the last two digits of the NENDO year are kept.
                    JISYFDW(0, OUTCNT) = Date.Parse(Cn.Item("tb1_NENDO")).ToString("yy") 'データ年度
                    ' The prefecture code is zero-padded to two digits, so 7 becomes "07". Val
                    ' yields 0 for text that does not start with a number.
                    JISYFDW(1, OUTCNT) = Val(Cn.Item("tb1_TCD")).ToString("00")  '都道府県コード(2桁)
                    ' The insurer number is zero-padded to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(Cn.Item("tb1_HCD")).ToString("000") '保険者番号(3桁)
                    ' The same constant "10" is written on every record this function builds,
                    ' whatever the KBN or year.
                    JISYFDW(3, OUTCNT) = "10"                                    '報告データ種別
                    ' This is the machine's current date at the moment each record is built, so a
                    ' run that crosses midnight can stamp different dates on its records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")           '作成年月日(6桁)
                    ' The value is looked up from 保険者マスタ through Refer2, with a condition string
                    ' built from the base row's HCD and TCD. Val followed by ToString("0") gives
                    ' one digit for values 0 to 9, and 0 for a non-numeric result.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Cn.Item("tb1_HCD") & " and TCD=" & Cn.Item("tb1_TCD"))).ToString("0") '事業体区分
                    ' Field 6 is always 84 blanks, whatever the input.
                    JISYFDW(6, OUTCNT) = Space(84) '予備

                    ' The base row's description is padded on the right with spaces until LenB
                    ' reaches 10. A value whose LenB is already 10 or more is passed through
                    ' unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(Cn.Item("tb1_J0001")) < 10, Cn.Item("tb1_J0001") & Space(10 - LenB(Cn.Item("tb1_J0001"))), Cn.Item("tb1_J0001"))
                    ' Each numeric field becomes 13 characters: a sign character ("0" when
                    ' non-negative, "-" when negative), then the absolute value padded to 12
                    ' digits. For example, -1234 gives "-000000001234" and 567 gives
                    ' "0000000000567". The format has no decimals, so a fractional value is
                    ' rounded to a whole number.
                    JISYFDW(77, OUTCNT) = If(Cn.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Cn.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Cn.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Cn.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Cn.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, turning five decimal places
                    ' into whole digits: 0.12345 becomes 12345 and is written "0000000012345". The
                    ' sign test uses the unscaled value, which has the same sign.
                    JISYFDW(82, OUTCNT) = If(Cn.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(Cn.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(Cn.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Cn.Item("tb1_J0019"))).ToString("000000000000"))

                    ' From here on, each block writes its description into 47 + block + 1 and its
                    ' eight numbers into 85 + 8 × block through 92 + 8 × block. t1 (A) therefore
                    ' fills 48 and 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(w1A) < 10, w1A & Space(10 - LenB(w1A)), w1A)
                    ' The string is compared with 0 through late-bound conversion to a number, so
                    ' the "0" default counts as non-negative and is written as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(w234A >= 0, "0" & Math.Abs(Decimal.Parse(w234A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w234A)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(w5A >= 0, "0" & Math.Abs(Decimal.Parse(w5A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5A)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w6A >= 0, "0" & Math.Abs(Decimal.Parse(w6A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6A)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w7A >= 0, "0" & Math.Abs(Decimal.Parse(w7A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w7A)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w8A >= 0, "0" & Math.Abs(Decimal.Parse(w8A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w8A)).ToString("000000000000"))
                    ' t1's J0017 is scaled by 100000 exactly as the base row's J0017 is.
                    JISYFDW(90, OUTCNT) = If(w910A >= 0, "0" & Math.Abs(Decimal.Parse(w910A * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w910A * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w11A >= 0, "0" & Math.Abs(Decimal.Parse(w11A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11A)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(w1213A >= 0, "0" & Math.Abs(Decimal.Parse(w1213A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1213A)).ToString("000000000000"))

                    ' t2 (B): the description goes into 49 and the numbers into 93 to 100, with
                    ' the J0017 scaling at 98.
                    JISYFDW(49, OUTCNT) = If(LenB(w1B) < 10, w1B & Space(10 - LenB(w1B)), w1B)
                    JISYFDW(93, OUTCNT) = If(w234B >= 0, "0" & Math.Abs(Decimal.Parse(w234B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w234B)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w5B >= 0, "0" & Math.Abs(Decimal.Parse(w5B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5B)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(w6B >= 0, "0" & Math.Abs(Decimal.Parse(w6B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6B)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w7B >= 0, "0" & Math.Abs(Decimal.Parse(w7B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w7B)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w8B >= 0, "0" & Math.Abs(Decimal.Parse(w8B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w8B)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w910B >= 0, "0" & Math.Abs(Decimal.Parse(w910B * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w910B * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w11B >= 0, "0" & Math.Abs(Decimal.Parse(w11B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11B)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(w1213B >= 0, "0" & Math.Abs(Decimal.Parse(w1213B)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1213B)).ToString("000000000000"))

                    ' t3 (C): the description goes into 50 and the numbers into 101 to 108, with
                    ' the scaled J0017 at 106.
                    JISYFDW(50, OUTCNT) = If(LenB(w1C) < 10, w1C & Space(10 - LenB(w1C)), w1C)
                    JISYFDW(101, OUTCNT) = If(w234C >= 0, "0" & Math.Abs(Decimal.Parse(w234C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w234C)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(w5C >= 0, "0" & Math.Abs(Decimal.Parse(w5C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5C)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(w6C >= 0, "0" & Math.Abs(Decimal.Parse(w6C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6C)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(w7C >= 0, "0" & Math.Abs(Decimal.Parse(w7C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w7C)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(w8C >= 0, "0" & Math.Abs(Decimal.Parse(w8C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w8C)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(w910C >= 0, "0" & Math.Abs(Decimal.Parse(w910C * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w910C * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(w11C >= 0, "0" & Math.Abs(Decimal.Parse(w11C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11C)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(w1213C >= 0, "0" & Math.Abs(Decimal.Parse(w1213C)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1213C)).ToString("000000000000"))


                    ' t4 (D): the description goes into 51 and the numbers into 109 to 116, with
                    ' the scaled J0017 at 114.
                    JISYFDW(51, OUTCNT) = If(LenB(w1D) < 10, w1D & Space(10 - LenB(w1D)), w1D)
                    JISYFDW(109, OUTCNT) = If(w234D >= 0, "0" & Math.Abs(Decimal.Parse(w234D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w234D)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(w5D >= 0, "0" & Math.Abs(Decimal.Parse(w5D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5D)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(w6D >= 0, "0" & Math.Abs(Decimal.Parse(w6D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6D)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(w7D >= 0, "0" & Math.Abs(Decimal.Parse(w7D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w7D)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(w8D >= 0, "0" & Math.Abs(Decimal.Parse(w8D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w8D)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(w910D >= 0, "0" & Math.Abs(Decimal.Parse(w910D * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w910D * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(w11D >= 0, "0" & Math.Abs(Decimal.Parse(w11D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11D)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(w1213D >= 0, "0" & Math.Abs(Decimal.Parse(w1213D)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1213D)).ToString("000000000000"))


                    ' t5 (E): the description goes into 52 and the numbers into 117 to 124, with
                    ' the scaled J0017 at 122.
                    JISYFDW(52, OUTCNT) = If(LenB(w1E) < 10, w1E & Space(10 - LenB(w1E)), w1E)
                    JISYFDW(117, OUTCNT) = If(w234E >= 0, "0" & Math.Abs(Decimal.Parse(w234E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w234E)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(w5E >= 0, "0" & Math.Abs(Decimal.Parse(w5E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5E)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(w6E >= 0, "0" & Math.Abs(Decimal.Parse(w6E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6E)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(w7E >= 0, "0" & Math.Abs(Decimal.Parse(w7E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w7E)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(w8E >= 0, "0" & Math.Abs(Decimal.Parse(w8E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w8E)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(w910E >= 0, "0" & Math.Abs(Decimal.Parse(w910E * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w910E * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(w11E >= 0, "0" & Math.Abs(Decimal.Parse(w11E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11E)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(w1213E >= 0, "0" & Math.Abs(Decimal.Parse(w1213E)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1213E)).ToString("000000000000"))


                    ' t6 (F): the description goes into 53 and the numbers into 125 to 132, the
                    ' highest slot this function writes. The scaled J0017 is at 130.
                    JISYFDW(53, OUTCNT) = If(LenB(w1F) < 10, w1F & Space(10 - LenB(w1F)), w1F)
                    JISYFDW(125, OUTCNT) = If(w234F >= 0, "0" & Math.Abs(Decimal.Parse(w234F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w234F)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(w5F >= 0, "0" & Math.Abs(Decimal.Parse(w5F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5F)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(w6F >= 0, "0" & Math.Abs(Decimal.Parse(w6F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6F)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(w7F >= 0, "0" & Math.Abs(Decimal.Parse(w7F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w7F)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(w8F >= 0, "0" & Math.Abs(Decimal.Parse(w8F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w8F)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(w910F >= 0, "0" & Math.Abs(Decimal.Parse(w910F * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w910F * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(w11F >= 0, "0" & Math.Abs(Decimal.Parse(w11F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w11F)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(w1213F >= 0, "0" & Math.Abs(Decimal.Parse(w1213F)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1213F)).ToString("000000000000"))


                Loop
            End If

        Catch ex As Exception
            ' Any failure, whether from a query, a Date conversion or a number parse, is rethrown
            ' with the function name prepended and the original exception kept as the inner one.
            ' Records appended before the failure stay in JISYFDW, and OUTCNT keeps counting them.
            Throw New Exception("DJOY070112F10 " & ex.Message, ex)
        Finally
            ' The join reader is released before the base reader it was opened alongside.
            If SubCn IsNot Nothing Then SubCn.Dispose()
            If Cn IsNot Nothing Then Cn.Dispose()
        End Try
        ' Reached only when the Try block finished without an exception, including the case where
        ' no base row matched.
        DJOY070112F10 = True
    End Function
End Class
