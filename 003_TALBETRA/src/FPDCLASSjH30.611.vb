' Builds fixed-width output records from the JISY08KF731 and JISY08KF732 tables into the shared
' two-dimensional string array JISYFDW, one array column per matching DIV=1 row. DJOY070321F01
' first selects the DIV=1 rows for a year range, a prefecture, an extraction KBN and, optionally,
' one insurer. It keeps only insurers found in 保険者マスタ, flagged with J_FPD=1 in 報告マスタ, and whose
' HCD is not one of the strings '901' to '914'. For each such row it runs two more queries through
' dbj.ExecuteSql2 on the same key: a self-join that fetches the DIV 2 to 7 rows side by side, and
' a one-column read of J0151 from JISY08KF732. The values are copied into numbered slots and then
' into named variables, and are written at fixed field indexes as signed zero-padded numbers or
' space-padded text, next to header fields taken from the key, today's date and a DIV value
' obtained through Refer2. OUTCNT and JISYFDW are reset at the start of every call, so a caller
' reads columns 0 to OUTCNT only after the call returns.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JISYFDWデータ取得(SELECT)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    Public Function DJOY070321F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' DR walks the DIV=1 rows of the main query for the whole loop. It is declared before the
        ' Try so the Finally block can dispose it even when a query or a conversion throws.
        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        ' DR1 is replaced twice for every DIV=1 row, first by the self-join reader and then by the
        ' JISY08KF732 reader, so it always holds the most recent lookup.
        Dim DR1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' SQLstr holds the main query and is built once. SQLstr1 is cleared and rebuilt for each
        ' lookup inside the loop.
        Dim SQLstr As String = ""
        Dim SQLstr1 As String = ""
        ' OUTCNT starts one below the first record index, so the first increment in the loop gives
        ' column 0. It stays -1 when no row matches.
        OUTCNT = -1
        ' Each output record is a column of this array. The first dimension holds field indexes 0
        ' to 200 and the second holds the record number, because ReDim Preserve can only resize
        ' the last dimension. The reset drops records from any earlier call. Only the field
        ' indexes assigned in the loop get values, and the others stay Nothing.
        ReDim JISYFDW(200, 0)

        ' Every column gets an alias with the tb1_ prefix, and the loop reads columns only through
        ' those aliases, so renaming an alias here means changing each DR(...) lookup below.
        ' NENDO, TCD, HCD and KBN also serve as the key of the two follow-up queries.
        SQLstr = "Select "
        ' tb1_NENDO has to be a value that both the implicit Date conversion and Date.Parse
        ' accept, because the loop reads it both ways.
        SQLstr = SQLstr & " tb1.NENDO As tb1_NENDO"                         '年度 
        SQLstr = SQLstr & ", tb1.TCD As tb1_TCD"                            '都道府県
        SQLstr = SQLstr & ", tb1.HCD As tb1_HCD"                            '保険者
        SQLstr = SQLstr & ", tb1.NENDO  As tb1_NENDO "                      '年度 
        SQLstr = SQLstr & ", tb1.TCD  As tb1_TCD "
        SQLstr = SQLstr & ", tb1.HCD  As tb1_HCD "
        SQLstr = SQLstr & ", tb1.KBN As tb1_KBN"                            '抽出区分
        '6～24    							
        SQLstr = SQLstr & ", tb1.J0001 As tb1_J0001"                        '過不足　一般被保険者　数量
        ' J0001 and J0011 to J0019 of the DIV=1 row go straight to output fields. J0001 is
        ' space-padded into field 47, and J0011 to J0019 fill fields 77 to 85 in order. J0017
        ' (field 83) is multiplied by 100000 before it is formatted.
        SQLstr = SQLstr & ", tb1.J0011 As tb1_J0011"                        '過不足　一般被保険者　金額
        SQLstr = SQLstr & ", tb1.J0012 As tb1_J0012"                        '過不足　退職被保険者　数量
        SQLstr = SQLstr & ", tb1.J0013 As tb1_J0013"                        '過不足　退職被保険者　金額
        SQLstr = SQLstr & ", tb1.J0014 As tb1_J0014"                        '靴代、交通費等　一般被保険者　件数
        SQLstr = SQLstr & ", tb1.J0015 As tb1_J0015"                        '靴代、交通費等　一般被保険者　金額
        SQLstr = SQLstr & ", tb1.J0016 As tb1_J0016"                        '靴代、交通費等　退職被保険者　件数
        SQLstr = SQLstr & ", tb1.J0017 As tb1_J0017"                        '靴代、交通費等　退職被保険者　金額
        SQLstr = SQLstr & ", tb1.J0018 As tb1_J0018"                        '自家用車使用分等　一般被保険者　件数
        SQLstr = SQLstr & ", tb1.J0019 As tb1_J0019"                        '自家用車使用分等　一般被保険者　金額

        SQLstr = SQLstr & ", tb1.KBN  As tb1_KBN "                          '抽出区分
        ' Only DIV=1 rows are read here. The same table's DIV 2 to 7 rows for each key are fetched
        ' later by the self-join.
        SQLstr = SQLstr & " from JISY08KF731 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Any other value adds a
        ' tb1.HCD condition and keeps all the other filters unchanged, so a change to one branch
        ' has to be repeated in the other.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds and KBN are placed between quotes with each single quote doubled,
            ' which keeps a quote in the input inside the literal. The prefecture number goes
            ' through Val and is pasted without quotes. For example, "13" and "013" both give 13,
            ' and text with no leading digits gives 0, which matches only a TCD of 0. Rows also
            ' need a match in 保険者マスタ and J_FPD = 1 in 報告マスタ.
            SQLstr = SQLstr & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                    "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                    "  and   tb1.DIV=1" &
                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                    "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' The insurer number is reduced with Val in the same way, so "007" becomes tb1.HCD=7
            ' and non-numeric text becomes tb1.HCD=0.
            SQLstr = SQLstr & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                    "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                    "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                    "   and   tb1.DIV=1" &
                    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " &
                    "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' The result is set to False here and set to True only after the Try block. A caller
        ' therefore never receives False: the call either returns True or ends by throwing.
        DJOY070321F01 = False

        Try

            ' ExecuteSql2 returns the reader for the main query. When no DIV=1 row passes the
            ' filters, HasRows skips the loop entirely and OUTCNT stays at -1.
            DR = dbj.ExecuteSql2(SQLstr)
            If DR.HasRows = True Then
                ' Each DIV=1 row becomes exactly one output record, in the order the reader
                ' returns the rows. The main query has no ORDER BY, so the database decides that
                ' order.
                Do While DR.Read

                    ' NENDO is converted to Date so that both lookups can rebuild it as a literal
                    ' in yyyy/MM/dd form. In a .NET format string the '/' is replaced by the
                    ' current culture's date separator, so the literal depends on the culture of
                    ' the machine that runs the code.
                    Dim wNENDO As Date = DR("tb1_NENDO")

                    '【請求書】						
                    '1～5(請求書、住所等)
                    SQLstr1 = ""
                    ' Six copies of JISY08KF731 are joined so that one result row carries ten
                    ' columns for each of DIV 2 to 7 side by side. The joins are inner, so a key
                    ' that lacks any one of the six DIV rows returns no row. Every bToc slot then
                    ' keeps its start value.
                    SQLstr1 = SQLstr1 & "SELECT " &
                              "t1.J0001 As t1_J0001," &
                              "t1.J0011 As t1_J0011," &
                              "t1.J0012 As t1_J0012," &
                              "t1.J0013 As t1_J0013," &
                              "t1.J0014 As t1_J0014," &
                              "t1.J0015 As t1_J0015," &
                              "t1.J0016 As t1_J0016," &
                              "t1.J0017 As t1_J0017," &
                              "t1.J0018 As t1_J0018," &
                              "t1.J0019 As t1_J0019," &
                              "t2.J0001 As t2_J0001," &
                              "t2.J0011 As t2_J0011," &
                              "t2.J0012 As t2_J0012," &
                              "t2.J0013 As t2_J0013," &
                              "t2.J0014 As t2_J0014," &
                              "t2.J0015 As t2_J0015," &
                              "t2.J0016 As t2_J0016," &
                              "t2.J0017 As t2_J0017," &
                              "t2.J0018 As t2_J0018," &
                              "t2.J0019 As t2_J0019," &
                              "t3.J0001 As t3_J0001," &
                              "t3.J0011 As t3_J0011," &
                              "t3.J0012 As t3_J0012," &
                              "t3.J0013 As t3_J0013," &
                              "t3.J0014 As t3_J0014," &
                              "t3.J0015 As t3_J0015," &
                              "t3.J0016 As t3_J0016," &
                              "t3.J0017 As t3_J0017," &
                              "t3.J0018 As t3_J0018," &
                              "t3.J0019 As t3_J0019," &
                              "t4.J0001 As t4_J0001," &
                              "t4.J0011 As t4_J0011," &
                              "t4.J0012 As t4_J0012," &
                              "t4.J0013 As t4_J0013," &
                              "t4.J0014 As t4_J0014," &
                              "t4.J0015 As t4_J0015," &
                              "t4.J0016 As t4_J0016," &
                              "t4.J0017 As t4_J0017," &
                              "t4.J0018 As t4_J0018," &
                              "t4.J0019 As t4_J0019," &
                              "t5.J0001 As t5_J0001," &
                              "t5.J0011 As t5_J0011," &
                              "t5.J0012 As t5_J0012," &
                              "t5.J0013 As t5_J0013," &
                              "t5.J0014 As t5_J0014," &
                              "t5.J0015 As t5_J0015," &
                              "t5.J0016 As t5_J0016," &
                              "t5.J0017 As t5_J0017," &
                              "t5.J0018 As t5_J0018," &
                              "t5.J0019 As t5_J0019," &
                              "t6.J0001 As t6_J0001," &
                              "t6.J0011 As t6_J0011," &
                              "t6.J0012 As t6_J0012," &
                              "t6.J0013 As t6_J0013," &
                              "t6.J0014 As t6_J0014," &
                              "t6.J0015 As t6_J0015," &
                              "t6.J0016 As t6_J0016," &
                              "t6.J0017 As t6_J0017," &
                              "t6.J0018 As t6_J0018," &
                              "t6.J0019 As t6_J0019"
                    SQLstr1 = SQLstr1 & " FROM JISY08KF731 As t1,JISY08KF731 As t2,JISY08KF731 As t3,JISY08KF731 As t4,JISY08KF731 As t5,JISY08KF731 As t6"
                    ' Only t1 is pinned to the current DR row. NENDO uses the rebuilt date
                    ' literal, TCD and HCD are pasted from DR without quotes, and KBN is pasted
                    ' between quotes as read. t2 to t6 reach the same key only through their
                    ' equality with t1.
                    SQLstr1 = SQLstr1 & " WHERE t1.NENDO = t2.NENDO" &
                                        " AND t1.TCD   = t2.TCD" &
                                        " AND t1.HCD   = t2.HCD" &
                                        " AND t1.KBN = t2.KBN" &
                                        " AND t1.NENDO = t3.NENDO" &
                                        " AND t1.TCD   = t3.TCD" &
                                        " AND t1.HCD   = t3.HCD" &
                                        " AND t1.KBN = t3.KBN" &
                                        " AND t1.NENDO = t4.NENDO" &
                                        " AND t1.TCD   = t4.TCD" &
                                        " AND t1.HCD   = t4.HCD" &
                                        " AND t1.KBN = t4.KBN" &
                                        " AND t1.NENDO = t5.NENDO" &
                                        " AND t1.TCD   = t5.TCD" &
                                        " AND t1.HCD   = t5.HCD" &
                                        " AND t1.KBN = t5.KBN" &
                                        " AND t1.NENDO = t6.NENDO" &
                                        " AND t1.TCD   = t6.TCD" &
                                        " AND t1.HCD   = t6.HCD" &
                                        " AND t1.KBN = t6.KBN" &
                                        " AND  t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR("tb1_TCD") & " AND t1.HCD=" & DR("tb1_HCD") & " AND t1.KBN   = '" & DR("tb1_KBN") & "'"
                    ' The DIV constants are sums that SQL evaluates: t1 reads DIV 2, t2 reads DIV
                    ' 3, and so on up to t6 with DIV 7. Block b of bToc therefore always holds the
                    ' row whose DIV is b + 1.
                    SQLstr1 = SQLstr1 & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' Before DR1 is replaced, the previous reader is disposed; after the first
                    ' pass this is the JISY08KF732 reader. At most one lookup reader is open next
                    ' to DR at any time.
                    If DR1 IsNot Nothing Then DR1.Dispose()
                    DR1 = dbj.ExecuteSql2(SQLstr1)

                    '退職被保険者等療養給付費交付金　内訳書のセット
                    Dim bToc(60) As String
                    ' Only the 48 listed slots are preset to "0": positions 1 to 6, 8 and 9 of
                    ' each block. Slots whose number ends in 0 or 7 are not in the list, and
                    ' neither is slot 60, so these stay Nothing unless the joined row fills them.
                    ' Position 0 (J0001) is later written as padded text, and position 7 feeds the
                    ' fields that are multiplied by 100000.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        bToc(k) = "0"
                    Next
                    ' bToc slot number is (block - 1) * 10 + column position. Block 1 to 6 is t1
                    ' to t6, and column positions 0 to 9 follow J0001, J0011 to J0019. Example:
                    ' t3_J0015 is (3 - 1) * 10 + 5 = 25. Slot 60 is never filled. A slot keeps its
                    ' start value ("0" for an amount) when its column is DBNull or no row came back.
                    If DR1.HasRows = True Then
                        ' Only the first row of the join is read. If several rows share the key
                        ' and the DIVs, the remaining rows are ignored and their values never
                        ' reach bToc.
                        DR1.Read()

                        '1.請求書
                        If IsDBNull(DR1("t1_J0001")) = False Then
                            ' Each non-null column is stored in its slot through implicit
                            ' conversion to String, whatever its database type. A DBNull column is
                            ' skipped, so the slot keeps what the preset loop gave it. Block 1
                            ' (t1, DIV 2) fills slots 0 to 9 in select order.
                            bToc(0) = DR1("t1_J0001")
                        End If
                        If IsDBNull(DR1("t1_J0011")) = False Then
                            bToc(1) = DR1("t1_J0011")
                        End If
                        If IsDBNull(DR1("t1_J0012")) = False Then
                            bToc(2) = DR1("t1_J0012")
                        End If
                        If IsDBNull(DR1("t1_J0013")) = False Then
                            bToc(3) = DR1("t1_J0013")
                        End If
                        If IsDBNull(DR1("t1_J0014")) = False Then
                            bToc(4) = DR1("t1_J0014")
                        End If
                        If IsDBNull(DR1("t1_J0015")) = False Then
                            bToc(5) = DR1("t1_J0015")
                        End If
                        If IsDBNull(DR1("t1_J0016")) = False Then
                            bToc(6) = DR1("t1_J0016")
                        End If
                        If IsDBNull(DR1("t1_J0017")) = False Then
                            bToc(7) = DR1("t1_J0017")
                        End If
                        If IsDBNull(DR1("t1_J0018")) = False Then
                            bToc(8) = DR1("t1_J0018")
                        End If
                        If IsDBNull(DR1("t1_J0019")) = False Then
                            bToc(9) = DR1("t1_J0019")
                        End If
                        '2.合併
                        If IsDBNull(DR1("t2_J0001")) = False Then
                            ' Block 2 (t2, DIV 3) repeats the same ten checks into slots 10 to 19.
                            ' Blocks 3 to 6 below follow with slots 20 to 29, 30 to 39, 40 to 49
                            ' and 50 to 59.
                            bToc(10) = DR1("t2_J0001")
                        End If
                        If IsDBNull(DR1("t2_J0011")) = False Then
                            bToc(11) = DR1("t2_J0011")
                        End If
                        If IsDBNull(DR1("t2_J0012")) = False Then
                            bToc(12) = DR1("t2_J0012")
                        End If
                        If IsDBNull(DR1("t2_J0013")) = False Then
                            bToc(13) = DR1("t2_J0013")
                        End If
                        If IsDBNull(DR1("t2_J0014")) = False Then
                            bToc(14) = DR1("t2_J0014")
                        End If
                        If IsDBNull(DR1("t2_J0015")) = False Then
                            bToc(15) = DR1("t2_J0015")
                        End If
                        If IsDBNull(DR1("t2_J0016")) = False Then
                            bToc(16) = DR1("t2_J0016")
                        End If
                        If IsDBNull(DR1("t2_J0017")) = False Then
                            bToc(17) = DR1("t2_J0017")
                        End If
                        If IsDBNull(DR1("t2_J0018")) = False Then
                            bToc(18) = DR1("t2_J0018")
                        End If
                        If IsDBNull(DR1("t2_J0019")) = False Then
                            bToc(19) = DR1("t2_J0019")
                        End If
                        '3.調整
                        If IsDBNull(DR1("t3_J0001")) = False Then
                            bToc(20) = DR1("t3_J0001")
                        End If
                        If IsDBNull(DR1("t3_J0011")) = False Then
                            bToc(21) = DR1("t3_J0011")
                        End If
                        If IsDBNull(DR1("t3_J0012")) = False Then
                            bToc(22) = DR1("t3_J0012")
                        End If
                        If IsDBNull(DR1("t3_J0013")) = False Then
                            bToc(23) = DR1("t3_J0013")
                        End If
                        If IsDBNull(DR1("t3_J0014")) = False Then
                            bToc(24) = DR1("t3_J0014")
                        End If
                        If IsDBNull(DR1("t3_J0015")) = False Then
                            bToc(25) = DR1("t3_J0015")
                        End If
                        If IsDBNull(DR1("t3_J0016")) = False Then
                            bToc(26) = DR1("t3_J0016")
                        End If
                        If IsDBNull(DR1("t3_J0017")) = False Then
                            bToc(27) = DR1("t3_J0017")
                        End If
                        If IsDBNull(DR1("t3_J0018")) = False Then
                            bToc(28) = DR1("t3_J0018")
                        End If
                        If IsDBNull(DR1("t3_J0019")) = False Then
                            bToc(29) = DR1("t3_J0019")
                        End If
                        '4.調剤
                        If IsDBNull(DR1("t4_J0001")) = False Then
                            bToc(30) = DR1("t4_J0001")
                        End If
                        If IsDBNull(DR1("t4_J0011")) = False Then
                            bToc(31) = DR1("t4_J0011")
                        End If
                        If IsDBNull(DR1("t4_J0012")) = False Then
                            bToc(32) = DR1("t4_J0012")
                        End If
                        If IsDBNull(DR1("t4_J0013")) = False Then
                            bToc(33) = DR1("t4_J0013")
                        End If
                        If IsDBNull(DR1("t4_J0014")) = False Then
                            bToc(34) = DR1("t4_J0014")
                        End If
                        If IsDBNull(DR1("t4_J0015")) = False Then
                            bToc(35) = DR1("t4_J0015")
                        End If
                        If IsDBNull(DR1("t4_J0016")) = False Then
                            bToc(36) = DR1("t4_J0016")
                        End If
                        If IsDBNull(DR1("t4_J0017")) = False Then
                            bToc(37) = DR1("t4_J0017")
                        End If
                        If IsDBNull(DR1("t4_J0018")) = False Then
                            bToc(38) = DR1("t4_J0018")
                        End If
                        If IsDBNull(DR1("t4_J0019")) = False Then
                            bToc(39) = DR1("t4_J0019")
                        End If
                        '5.歯調剤
                        If IsDBNull(DR1("t5_J0001")) = False Then
                            bToc(40) = DR1("t5_J0001")
                        End If
                        If IsDBNull(DR1("t5_J0011")) = False Then
                            bToc(41) = DR1("t5_J0011")
                        End If
                        If IsDBNull(DR1("t5_J0012")) = False Then
                            bToc(42) = DR1("t5_J0012")
                        End If
                        If IsDBNull(DR1("t5_J0013")) = False Then
                            bToc(43) = DR1("t5_J0013")
                        End If
                        If IsDBNull(DR1("t5_J0014")) = False Then
                            bToc(44) = DR1("t5_J0014")
                        End If
                        If IsDBNull(DR1("t5_J0015")) = False Then
                            bToc(45) = DR1("t5_J0015")
                        End If
                        If IsDBNull(DR1("t5_J0016")) = False Then
                            bToc(46) = DR1("t5_J0016")
                        End If
                        If IsDBNull(DR1("t5_J0017")) = False Then
                            bToc(47) = DR1("t5_J0017")
                        End If
                        If IsDBNull(DR1("t5_J0018")) = False Then
                            bToc(48) = DR1("t5_J0018")
                        End If
                        If IsDBNull(DR1("t5_J0019")) = False Then
                            bToc(49) = DR1("t5_J0019")
                        End If
                        '6.退職
                        If IsDBNull(DR1("t6_J0001")) = False Then
                            bToc(50) = DR1("t6_J0001")
                        End If
                        If IsDBNull(DR1("t6_J0011")) = False Then
                            bToc(51) = DR1("t6_J0011")
                        End If
                        If IsDBNull(DR1("t6_J0012")) = False Then
                            bToc(52) = DR1("t6_J0012")
                        End If
                        If IsDBNull(DR1("t6_J0013")) = False Then
                            bToc(53) = DR1("t6_J0013")
                        End If
                        If IsDBNull(DR1("t6_J0014")) = False Then
                            bToc(54) = DR1("t6_J0014")
                        End If
                        If IsDBNull(DR1("t6_J0015")) = False Then
                            bToc(55) = DR1("t6_J0015")
                        End If
                        If IsDBNull(DR1("t6_J0016")) = False Then
                            bToc(56) = DR1("t6_J0016")
                        End If
                        If IsDBNull(DR1("t6_J0017")) = False Then
                            bToc(57) = DR1("t6_J0017")
                        End If
                        If IsDBNull(DR1("t6_J0018")) = False Then
                            bToc(58) = DR1("t6_J0018")
                        End If
                        If IsDBNull(DR1("t6_J0019")) = False Then
                            bToc(59) = DR1("t6_J0019")
                        End If

                    End If

                    '【特例療養費】						
                    '1～5(請求書、住所等)
                    SQLstr1 = ""
                    ' The second lookup reads one column, J0151, from JISY08KF732 for the same
                    ' key. Unlike the self-join it has no DIV condition, so any row with this
                    ' NENDO, TCD, HCD and KBN can supply the value, and only the first one is
                    ' read.
                    SQLstr1 = SQLstr1 & "SELECT " &
                              "t1.J0151 As t1_J0151"
                    SQLstr1 = SQLstr1 & " FROM JISY08KF732 As t1"
                    ' The key values are pasted the same way as in the self-join: the rebuilt date
                    ' literal for NENDO, TCD and HCD without quotes, and KBN between quotes.
                    SQLstr1 = SQLstr1 & " WHERE  t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR("tb1_TCD") & " AND t1.HCD=" & DR("tb1_HCD") & " AND t1.KBN   = '" & DR("tb1_KBN") & "'"

                    ' The self-join reader is disposed here, before the new query opens. The
                    ' reader opened next stays in DR1 until the following row's lookup or the
                    ' Finally block disposes it.
                    If DR1 IsNot Nothing Then DR1.Dispose()
                    DR1 = dbj.ExecuteSql2(SQLstr1)
                    ' bTok gets no preset, so bTok(0) stays Nothing when no JISY08KF732 row
                    ' matches or when J0151 is DBNull. Only index 0 of the two slots is used.
                    Dim bTok(1) As String
                    If DR1.HasRows = True Then
                        DR1.Read()
                        If IsDBNull(DR1("t1_J0151")) = False Then
                            ' This value becomes DV01, which is multiplied by 100000000 and
                            ' written to field 140 in the signed 13-character format. For example,
                            ' 0.5 gives 50000000 and the text "0000050000000".
                            bTok(0) = DR1("t1_J0151")
                        End If
                    End If
                    '------------------------
                    '   '１．過不足額
                    Dim DV01 As String = bTok(0)
                    ' Position 0 (J0001) of blocks 1 to 6 is kept in WDV01 to WDV06, where the
                    ' last digit is the block number. These six values go to fields 48 to 53, one
                    ' per block. When LenB of a value is under 10, it is padded on the right with
                    ' 10 - LenB spaces; otherwise it is left unchanged. For example, if LenB gives
                    ' 3, seven spaces are appended.
                    Dim WDV01 As String = bToc(0) '１．過不足額
                    Dim WDV02 As String = bToc(10) '２．合併 
                    Dim WDV03 As String = bToc(20) '３．調整 
                    Dim WDV04 As String = bToc(30) '４．調剤 
                    Dim WDV05 As String = bToc(40) '５．歯科用補装具
                    Dim WDV06 As String = bToc(50) '６．退職者 

                    '４．一般被保険者等に係る診療報酬							
                    '（１）療養給付費等の額							
                    '1)一般被保険者等に係る療養給付費等の額							
                    '①件数	
                    Dim DV02 As String = bToc(1)
                    ' From here on the names follow one pattern. WDV{p}{b} holds bToc((b - 1) * 10
                    ' + p) for position p of block b, while block 1 uses DV{p + 1} = bToc(p). For
                    ' example, WDV82 is position 8 of block 2, which is bToc(18), and DV09 is
                    ' bToc(8).
                    Dim WDV12 As String = bToc(11) '２．合併 
                    Dim WDV13 As String = bToc(21) '３．調整 
                    Dim WDV14 As String = bToc(31) '４．調剤 
                    Dim WDV15 As String = bToc(41) '５．歯科用補装具
                    ' Position p of block b is later written to field 86 + (b - 1) * 9 + (p - 1),
                    ' which gives nine fields per block running from 86 to 139. WDV82 from the
                    ' example lands in field 86 + 9 + 7 = 102.
                    Dim WDV16 As String = bToc(51) '６．退職者 
                    '②金額							
                    Dim DV03 As String = bToc(2)
                    Dim WDV22 As String = bToc(12) '２．合併 
                    Dim WDV23 As String = bToc(22) '３．調整 
                    Dim WDV24 As String = bToc(32) '４．調剤 
                    Dim WDV25 As String = bToc(42) '５．歯科用補装具
                    Dim WDV26 As String = bToc(52) '６．退職者 
                    '2)同意のある退職医療被保険者等に係る療養給付費等の額							
                    '①件数	
                    Dim DV04 As String = bToc(3)
                    Dim WDV32 As String = bToc(13) '２．合併 
                    Dim WDV33 As String = bToc(23) '３．調整 
                    Dim WDV34 As String = bToc(33) '４．調剤 
                    Dim WDV35 As String = bToc(43) '５．歯科用補装具
                    Dim WDV36 As String = bToc(53) '６．退職者 
                    '②金額							
                    Dim DV05 As String = bToc(4)
                    Dim WDV42 As String = bToc(14) '２．合併 
                    Dim WDV43 As String = bToc(24) '３．調整 
                    Dim WDV44 As String = bToc(34) '４．調剤 
                    Dim WDV45 As String = bToc(44) '５．歯科用補装具
                    Dim WDV46 As String = bToc(54) '６．退職者 
                    '3)退職医療被保険者等に係る療養給付費等の額							
                    '①件数	
                    Dim DV06 As String = bToc(5)
                    Dim WDV52 As String = bToc(15) '２．合併 
                    Dim WDV53 As String = bToc(25) '３．調整 
                    Dim WDV54 As String = bToc(35) '４．調剤 
                    Dim WDV55 As String = bToc(45) '５．歯科用補装具
                    Dim WDV56 As String = bToc(55) '６．退職者 
                    '②金額							
                    Dim DV07 As String = bToc(6)
                    Dim WDV62 As String = bToc(16) '２．合併 
                    Dim WDV63 As String = bToc(26) '３．調整 
                    Dim WDV64 As String = bToc(36) '４．調剤 
                    Dim WDV65 As String = bToc(46) '５．歯科用補装具
                    Dim WDV66 As String = bToc(56) '６．退職者 
                    '（２）食事療養及び生活療養							
                    '1)食事療養及び生活療養の件数							
                    '①標準負担額差額支給に係る食事療養費							
                    Dim DV08 As String = bToc(7)
                    ' Position 7 (J0017) is the only position multiplied by 100000 before it is
                    ' formatted. Its values go to fields 92, 101, 110, 119, 128 and 137, just as
                    ' J0017 of the DIV=1 row goes to field 83. Its slots are not preset, so when
                    ' the joined row gives no value they hold Nothing rather than "0".
                    Dim WDV72 As String = bToc(17) '２．合併 
                    Dim WDV73 As String = bToc(27) '３．調整 
                    Dim WDV74 As String = bToc(37) '４．調剤 
                    Dim WDV75 As String = bToc(47) '５．歯科用補装具
                    Dim WDV76 As String = bToc(57) '６．退職者 
                    '②療養の支給を受けた者に係る畏葬費（食事療養及び生活療養）							
                    Dim DV09 As String = bToc(8)
                    Dim WDV82 As String = bToc(18) '２．合併 
                    Dim WDV83 As String = bToc(28) '３．調整 
                    Dim WDV84 As String = bToc(38) '４．調剤 
                    Dim WDV85 As String = bToc(48) '５．歯科用補装具
                    Dim WDV86 As String = bToc(58) '６．退職者 
                    '2)食事療養及び生活療養の金額							
                    '①標準負担額差額支給に係る食事療養費							
                    Dim DV10 As String = bToc(9)
                    ' Every numeric field uses one format: "0" for a value of zero or more, or "-"
                    ' for a negative value, followed by the absolute value padded to at least 12
                    ' digits. For example, 1234 gives "0000000001234" and -345 gives
                    ' "-000000000345". A value with more than 12 digits is kept whole and makes
                    ' the field longer. The sign test converts the string to a number, so a value
                    ' that cannot be read as a number throws.
                    Dim WDV92 As String = bToc(19) '２．合併 
                    Dim WDV93 As String = bToc(29) '３．調整 
                    Dim WDV94 As String = bToc(39) '４．調剤 
                    Dim WDV95 As String = bToc(49) '５．歯科用補装具
                    Dim WDV96 As String = bToc(59) '６．退職者 

                    '---------------------------------
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve grows the record dimension by one and keeps the earlier
                    ' records. Field 0 is the two-digit year of NENDO. Fields 1 and 2 are TCD and
                    ' HCD passed through Val and padded to two and three digits, so 5 gives "05"
                    ' and 7 gives "007". Field 3 is always "01", and field 4 is today's date as
                    ' yyMMdd. Field 5 is the value Refer2 returns for 保険者マスタ, DIV and this HCD/TCD
                    ' condition, passed through Val so a non-numeric result gives "0". Field 6 is
                    ' 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '出力用データをセット
                    '    1:連番(999999)***（３）データ順序***
                    JISYFDW(0, OUTCNT) = Date.Parse(DR("tb1_NENDO")).ToString("yy")
                    '    2:都道府県番号(99)
                    JISYFDW(1, OUTCNT) = Val(DR("tb1_TCD")).ToString("00")
                    '    3:保険者番号(999) 
                    JISYFDW(2, OUTCNT) = Val(DR("tb1_HCD")).ToString("000")
                    '    4:帳票番号
                    JISYFDW(3, OUTCNT) = "01"
                    '    5:データ期間
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '    6:帳票区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD" & "=" & DR("tb1_HCD") & " and TCD=" & DR("tb1_TCD"))).ToString("0")
                    '    7:情報欄(84)
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    '	(2)過不足額	
                    '    8:(8)合計(過不足額)	** （９）数値データ理 ***							
                    JISYFDW(140, OUTCNT) = If(CDbl(DV01) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(DV01) * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(DV01) * 100000000)).ToString("000000000000"))
                    ' 6:請求書_住所	(32)						
                    JISYFDW(47, OUTCNT) = If(LenB(DR("tb1_J0001")) < 10, DR("tb1_J0001") & (New String(" "c, 10 - LenB(DR("tb1_J0001")))), DR("tb1_J0001"))
                    ' 7:一般被保険者数		件	
                    JISYFDW(77, OUTCNT) = If(DR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0011"))).ToString("000000000000"))
                    ' 8:退職被保険者数		件	
                    JISYFDW(78, OUTCNT) = If(DR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0012"))).ToString("000000000000"))
                    ' 9:一般療養給付費	千円	
                    JISYFDW(79, OUTCNT) = If(DR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0013"))).ToString("000000000000"))
                    '10:退職療養給付費	千円	
                    JISYFDW(80, OUTCNT) = If(DR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0014"))).ToString("000000000000"))
                    '11:立替金　一般被保険者	千円	
                    JISYFDW(81, OUTCNT) = If(DR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0015"))).ToString("000000000000"))
                    '12:立替金　退職被  件	
                    JISYFDW(82, OUTCNT) = If(DR("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0016"))).ToString("000000000000"))
                    '13:立替金  一般被	千円	
                    JISYFDW(83, OUTCNT) = If(DR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse((DR("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((DR("tb1_J0017") * 100000))).ToString("000000000000"))
                    '14:立替金　退職被	千円	
                    JISYFDW(84, OUTCNT) = If(DR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0018"))).ToString("000000000000"))
                    '15:一般被　自　　全額	千円	
                    JISYFDW(85, OUTCNT) = If(DR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0019"))).ToString("000000000000"))
                    '   	1.請求書							
                    ' 6:請求書_住所	(32)						
                    JISYFDW(48, OUTCNT) = If(LenB(WDV01) < 10, WDV01 & (New String(" "c, 10 - LenB(WDV01))), WDV01)
                    ' 7:一般被保険者数		件	
                    JISYFDW(86, OUTCNT) = If(DV02 >= 0, "0" & Math.Abs(Decimal.Parse(DV02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DV02)).ToString("000000000000"))
                    ' 8:退職被保険者数		件	
                    JISYFDW(87, OUTCNT) = If(DV03 >= 0, "0" & Math.Abs(Decimal.Parse(DV03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DV03)).ToString("000000000000"))
                    ' 9:一般療養給付費	千円	
                    JISYFDW(88, OUTCNT) = If(DV04 >= 0, "0" & Math.Abs(Decimal.Parse(DV04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DV04)).ToString("000000000000"))
                    '10:退職療養給付費	千円	
                    JISYFDW(89, OUTCNT) = If(DV05 >= 0, "0" & Math.Abs(Decimal.Parse(DV05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DV05)).ToString("000000000000"))
                    '11:立替金　一般被保険者	千円	
                    JISYFDW(90, OUTCNT) = If(DV06 >= 0, "0" & Math.Abs(Decimal.Parse(DV06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DV06)).ToString("000000000000"))
                    '12:立替金　退職被  件	
                    JISYFDW(91, OUTCNT) = If(DV07 >= 0, "0" & Math.Abs(Decimal.Parse(DV07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DV07)).ToString("000000000000"))
                    '13:立替金  一般被	千円	
                    JISYFDW(92, OUTCNT) = If(DV08 >= 0, "0" & Math.Abs(Decimal.Parse((DV08 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((DV08 * 100000))).ToString("000000000000"))
                    '14:立替金　退職被	千円	
                    JISYFDW(93, OUTCNT) = If(DV09 >= 0, "0" & Math.Abs(Decimal.Parse(DV09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DV09)).ToString("000000000000"))
                    '15:一般被　自　　全額	千円	
                    JISYFDW(94, OUTCNT) = If(DV10 >= 0, "0" & Math.Abs(Decimal.Parse(DV10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DV10)).ToString("000000000000"))
                    '	2.合併							
                    ' 6:請求書_住所	(32)						
                    JISYFDW(49, OUTCNT) = If(LenB(WDV02) < 10, WDV02 & (New String(" "c, 10 - LenB(WDV02))), WDV02)
                    ' 7:一般被保険者数		件	
                    JISYFDW(95, OUTCNT) = If(WDV12 >= 0, "0" & Math.Abs(Decimal.Parse(WDV12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV12)).ToString("000000000000"))
                    ' 8:退職被保険者数		件	
                    JISYFDW(96, OUTCNT) = If(WDV22 >= 0, "0" & Math.Abs(Decimal.Parse(WDV22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV22)).ToString("000000000000"))
                    ' 9:一般療養給付費	千円	
                    JISYFDW(97, OUTCNT) = If(WDV32 >= 0, "0" & Math.Abs(Decimal.Parse(WDV32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV32)).ToString("000000000000"))
                    '10:退職療養給付費	千円	
                    JISYFDW(98, OUTCNT) = If(WDV42 >= 0, "0" & Math.Abs(Decimal.Parse(WDV42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV42)).ToString("000000000000"))
                    '11:立替金　一般被保険者	千円	
                    JISYFDW(99, OUTCNT) = If(WDV52 >= 0, "0" & Math.Abs(Decimal.Parse(WDV52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV52)).ToString("000000000000"))
                    '12:立替金　退職被  件	
                    JISYFDW(100, OUTCNT) = If(WDV62 >= 0, "0" & Math.Abs(Decimal.Parse(WDV62)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV62)).ToString("000000000000"))
                    '13:立替金  一般被	千円	
                    JISYFDW(101, OUTCNT) = If(WDV72 >= 0, "0" & Math.Abs(Decimal.Parse((WDV72 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((WDV72 * 100000))).ToString("000000000000"))
                    '14:立替金　退職被	千円	
                    JISYFDW(102, OUTCNT) = If(WDV82 >= 0, "0" & Math.Abs(Decimal.Parse(WDV82)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV82)).ToString("000000000000"))
                    '15:一般被　自　　全額	千円	
                    JISYFDW(103, OUTCNT) = If(WDV92 >= 0, "0" & Math.Abs(Decimal.Parse(WDV92)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV92)).ToString("000000000000"))
                    '	3.調整							
                    ' 6:請求書_住所	(32)						
                    JISYFDW(50, OUTCNT) = If(LenB(WDV03) < 10, WDV03 & (New String(" "c, 10 - LenB(WDV03))), WDV03)
                    ' 7:一般被保険者数		件	
                    JISYFDW(104, OUTCNT) = If(WDV13 >= 0, "0" & Math.Abs(Decimal.Parse(WDV13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV13)).ToString("000000000000"))
                    ' 8:退職被保険者数		件	
                    JISYFDW(105, OUTCNT) = If(WDV23 >= 0, "0" & Math.Abs(Decimal.Parse(WDV23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV23)).ToString("000000000000"))
                    ' 9:一般療養給付費	千円	
                    JISYFDW(106, OUTCNT) = If(WDV33 >= 0, "0" & Math.Abs(Decimal.Parse(WDV33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV33)).ToString("000000000000"))
                    '10:退職療養給付費	千円	
                    JISYFDW(107, OUTCNT) = If(WDV43 >= 0, "0" & Math.Abs(Decimal.Parse(WDV43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV43)).ToString("000000000000"))
                    '11:立替金　一般被保険者	千円	
                    JISYFDW(108, OUTCNT) = If(WDV53 >= 0, "0" & Math.Abs(Decimal.Parse(WDV53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV53)).ToString("000000000000"))
                    '12:立替金　退職被  件	
                    JISYFDW(109, OUTCNT) = If(WDV63 >= 0, "0" & Math.Abs(Decimal.Parse(WDV63)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV63)).ToString("000000000000"))
                    '13:立替金  一般被	千円	
                    JISYFDW(110, OUTCNT) = If(WDV73 >= 0, "0" & Math.Abs(Decimal.Parse((WDV73 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((WDV73 * 100000))).ToString("000000000000"))
                    '14:立替金　退職被	千円	
                    JISYFDW(111, OUTCNT) = If(WDV83 >= 0, "0" & Math.Abs(Decimal.Parse(WDV83)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV83)).ToString("000000000000"))
                    '15:一般被　自　　全額	千円	
                    JISYFDW(112, OUTCNT) = If(WDV93 >= 0, "0" & Math.Abs(Decimal.Parse(WDV93)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV93)).ToString("000000000000"))
                    '	4.調剤							
                    ' 6:請求書_住所	(32)						
                    JISYFDW(51, OUTCNT) = If(LenB(WDV04) < 10, WDV04 & (New String(" "c, 10 - LenB(WDV04))), WDV04)
                    ' 7:一般被保険者数		件	
                    JISYFDW(113, OUTCNT) = If(WDV14 >= 0, "0" & Math.Abs(Decimal.Parse(WDV14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV14)).ToString("000000000000"))
                    ' 8:退職被保険者数		件	
                    JISYFDW(114, OUTCNT) = If(WDV24 >= 0, "0" & Math.Abs(Decimal.Parse(WDV24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV24)).ToString("000000000000"))
                    ' 9:一般療養給付費	千円	
                    JISYFDW(115, OUTCNT) = If(WDV34 >= 0, "0" & Math.Abs(Decimal.Parse(WDV34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV34)).ToString("000000000000"))
                    '10:退職療養給付費	千円	
                    JISYFDW(116, OUTCNT) = If(WDV44 >= 0, "0" & Math.Abs(Decimal.Parse(WDV44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV44)).ToString("000000000000"))
                    '11:立替金　一般被保険者	千円	
                    JISYFDW(117, OUTCNT) = If(WDV54 >= 0, "0" & Math.Abs(Decimal.Parse(WDV54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV54)).ToString("000000000000"))
                    '12:立替金　退職被  件	
                    JISYFDW(118, OUTCNT) = If(WDV64 >= 0, "0" & Math.Abs(Decimal.Parse(WDV64)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV64)).ToString("000000000000"))
                    '13:立替金  一般被	千円	
                    JISYFDW(119, OUTCNT) = If(WDV74 >= 0, "0" & Math.Abs(Decimal.Parse((WDV74 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((WDV74 * 100000))).ToString("000000000000"))
                    '14:立替金　退職被	千円	
                    JISYFDW(120, OUTCNT) = If(WDV84 >= 0, "0" & Math.Abs(Decimal.Parse(WDV84)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV84)).ToString("000000000000"))
                    '15:一般被　自　　全額	千円	
                    JISYFDW(121, OUTCNT) = If(WDV94 >= 0, "0" & Math.Abs(Decimal.Parse(WDV94)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV94)).ToString("000000000000"))
                    '	5.歯科用補装具							
                    ' 6:請求書_住所	(32)						
                    JISYFDW(52, OUTCNT) = If(LenB(WDV05) < 10, WDV05 & (New String(" "c, 10 - LenB(WDV05))), WDV05)
                    ' 7:一般被保険者数		件	
                    JISYFDW(122, OUTCNT) = If(WDV15 >= 0, "0" & Math.Abs(Decimal.Parse(WDV15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV15)).ToString("000000000000"))
                    ' 8:退職被保険者数		件	
                    JISYFDW(123, OUTCNT) = If(WDV25 >= 0, "0" & Math.Abs(Decimal.Parse(WDV25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV25)).ToString("000000000000"))
                    ' 9:一般療養給付費	千円	
                    JISYFDW(124, OUTCNT) = If(WDV35 >= 0, "0" & Math.Abs(Decimal.Parse(WDV35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV35)).ToString("000000000000"))
                    '10:退職療養給付費	千円	
                    JISYFDW(125, OUTCNT) = If(WDV45 >= 0, "0" & Math.Abs(Decimal.Parse(WDV45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV45)).ToString("000000000000"))
                    '11:立替金　一般被保険者	千円	
                    JISYFDW(126, OUTCNT) = If(WDV55 >= 0, "0" & Math.Abs(Decimal.Parse(WDV55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV55)).ToString("000000000000"))
                    '12:立替金　退職被  件	
                    JISYFDW(127, OUTCNT) = If(WDV65 >= 0, "0" & Math.Abs(Decimal.Parse(WDV65)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV65)).ToString("000000000000"))
                    '13:立替金  一般被	千円	
                    JISYFDW(128, OUTCNT) = If(WDV75 >= 0, "0" & Math.Abs(Decimal.Parse((WDV75 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((WDV75 * 100000))).ToString("000000000000"))
                    '14:立替金　退職被	千円	
                    JISYFDW(129, OUTCNT) = If(WDV85 >= 0, "0" & Math.Abs(Decimal.Parse(WDV85)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV85)).ToString("000000000000"))
                    '15:一般被　自　　全額	千円	
                    JISYFDW(130, OUTCNT) = If(WDV95 >= 0, "0" & Math.Abs(Decimal.Parse(WDV95)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV95)).ToString("000000000000"))
                    '	6.退職							
                    ' 6:請求書_住所	(32)						
                    JISYFDW(53, OUTCNT) = If(LenB(WDV06) < 10, WDV06 & (New String(" "c, 10 - LenB(WDV06))), WDV06)
                    ' 7:一般被保険者数		件	
                    JISYFDW(131, OUTCNT) = If(WDV16 >= 0, "0" & Math.Abs(Decimal.Parse(WDV16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV16)).ToString("000000000000"))
                    ' 8:退職被保険者数		件	
                    JISYFDW(132, OUTCNT) = If(WDV26 >= 0, "0" & Math.Abs(Decimal.Parse(WDV26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV26)).ToString("000000000000"))
                    ' 9:一般療養給付費	千円	
                    JISYFDW(133, OUTCNT) = If(WDV36 >= 0, "0" & Math.Abs(Decimal.Parse(WDV36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV36)).ToString("000000000000"))
                    '10:退職療養給付費	千円	
                    JISYFDW(134, OUTCNT) = If(WDV46 >= 0, "0" & Math.Abs(Decimal.Parse(WDV46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV46)).ToString("000000000000"))
                    '11:立替金　一般被保険者	千円	
                    JISYFDW(135, OUTCNT) = If(WDV56 >= 0, "0" & Math.Abs(Decimal.Parse(WDV56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV56)).ToString("000000000000"))
                    '12:立替金　退職被  件	
                    JISYFDW(136, OUTCNT) = If(WDV66 >= 0, "0" & Math.Abs(Decimal.Parse(WDV66)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV66)).ToString("000000000000"))
                    '13:立替金  一般被	千円	
                    JISYFDW(137, OUTCNT) = If(WDV76 >= 0, "0" & Math.Abs(Decimal.Parse((WDV76 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((WDV76 * 100000))).ToString("000000000000"))
                    '14:立替金　退職被	千円	
                    JISYFDW(138, OUTCNT) = If(WDV86 >= 0, "0" & Math.Abs(Decimal.Parse(WDV86)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV86)).ToString("000000000000"))
                    '15:一般被　自　　全額	千円	
                    JISYFDW(139, OUTCNT) = If(WDV96 >= 0, "0" & Math.Abs(Decimal.Parse(WDV96)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WDV96)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Any failure in the queries or in the formatting, such as a non-numeric value, ends
            ' the call here. The message is prefixed with the method name, and the original
            ' exception is kept as the inner exception. Records built before the failure stay in
            ' JISYFDW and are still counted by OUTCNT, so they reflect only the rows processed up
            ' to that point.
            Throw New Exception("DJOY070321F01 " & ex.Message, ex)
        Finally
            ' This block runs on both the normal path and the exception path. At this point DR1
            ' holds the reader from the last lookup of the final loop pass, or Nothing when no row
            ' was processed, and the check avoids a call on Nothing.
            If DR1 IsNot Nothing Then DR1.Dispose()
            ' The readers are disposed here.
            If DR IsNot Nothing Then
                ' DR is disposed after DR1, because the lookup readers were opened while DR was
                ' still being read.
                DR.Dispose()
            End If
        End Try
        ' This line is reached only when nothing threw. True is returned even when no row matched,
        ' and OUTCNT is then -1, which is how a caller tells an empty result apart from a filled
        ' one.
        DJOY070321F01 = True

    End Function

End Class
