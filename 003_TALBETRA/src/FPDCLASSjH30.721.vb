' Builds fixed-width output records from table JISY09F11 and appends them to the shared
' two-dimensional array JISYFDW, one column per record, counted by the shared OUTCNT. DJOY0801F05
' first selects summary rows (DIV 31) for a year range and a prefecture, optionally narrowed to
' one insurer. For each summary row it then runs a second query that fetches the six breakdown
' rows (DIV 32 to 37) sharing that row's NENDO, TCD and HCD. The summary values fill fields 47 and
' 77 to 84, and breakdown group N fills name field 47+N and a block of eight numeric fields
' starting at 85+8(N-1). Neither OUTCNT nor JISYFDW is reset here, so each call adds records after
' those already present.
Partial Public Class FPDCLASSjH30

    ' ** ２表 統計F票 ファイル作成 **
    ' *****************************************************************************
    '　機    能：統計F票の指定された条件のデータを取得し、
    '　　　　　　：出力用配列に格納します。
    '　名    称：DJOY0801F05()
    '　引    数：g開始年度   - （INput) 対象データ取得開始年度
    '　　　　　　：g終了年度　 - （INput) 対象データ取得終了年度
    '　　　　　　：gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ - (INput)  対象データ取得都道府県
    '　　　　　　：gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ - (INput)  対象データ取得保険者番号
    '　戻 り 値：True=正常終了、False=異常終了
    ' *****************************************************************************
    Public Function DJOY0801F05(ByVal g開始年度 As String, _
                            ByVal g終了年度 As String, _
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                            ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' 変数設定
        Dim jSqlStr As String         ' ＳＱＬ文
        ' Holds the per-row detail query text, not a WHERE fragment; it is rebuilt from empty for
        ' every summary row.
        Dim jSqlWhere As String
        ' Reader over the summary rows; it stays open while every detail query runs and is
        ' disposed only in Finally.
        Dim jODR As System.Data.Odbc.OdbcDataReader = Nothing
        ' Reader for the current summary row's detail query; each new query disposes the previous
        ' one first, and the last one is disposed in Finally.
        Dim jODR2 As System.Data.Odbc.OdbcDataReader = Nothing

        jSqlStr = ""
        jSqlWhere = ""

        ' Every column is aliased with the tb1_ prefix because rows are read by name. NENDO, TCD
        ' and HCD key the detail query and the record header, J0001 feeds field 47, and J0011 to
        ' J0015 and J0017 to J0019 feed fields 77 to 84.
        jSqlStr = "Select "
        ' 2013/7/19 add start ---------------------------------------------
        jSqlStr += " tb1.NENDO As tb1_NENDO"
        jSqlStr += ", tb1.TCD As tb1_TCD"
        jSqlStr += ", tb1.HCD As tb1_HCD"
        jSqlStr += ", tb1.J0001 As tb1_J0001"
        jSqlStr += ", tb1.J0011 As tb1_J0011"
        jSqlStr += ", tb1.J0012 As tb1_J0012"
        jSqlStr += ", tb1.J0013 As tb1_J0013"
        jSqlStr += ", tb1.J0014 As tb1_J0014"
        jSqlStr += ", tb1.J0015 As tb1_J0015"
        jSqlStr += ", tb1.J0017 As tb1_J0017"
        jSqlStr += ", tb1.J0018 As tb1_J0018"
        jSqlStr += ", tb1.J0019 As tb1_J0019"
        jSqlStr += ", tb1.NENDO  As tb1_NENDO "
        jSqlStr += ", tb1.TCD  As tb1_TCD "
        jSqlStr += ", tb1.HCD  As tb1_HCD "
        ' 2013/7/19 add end ---------------------------------------------

        jSqlStr += " from JISY09F11 As tb1 "


        ' An empty insurer number selects every insurer of the prefecture (Nothing also compares
        ' equal to "" in VB); any other value limits the query to one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then            '都道府県保険者対応
            ' Year bounds are quoted with any single quote doubled, while the prefecture goes
            ' through Val, so "13" and "13abc" both give TCD=13 and a non-numeric value gives 0. A
            ' row is kept only when its DIV is 31, its insurer exists in 保険者マスタ under the same
            ' TCD, and its 報告マスタ row has J_FPD=1; with no such row the subquery yields NULL and
            ' the test fails. Its HCD must also be none of the fourteen strings '901' to '914'.
            jSqlStr &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                     & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                     & " and   tb1.DIV=31" _
                     & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                     & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                     & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above plus HCD=Val(insurer number), so "012" and "12" both
            ' select HCD 12.
            jSqlStr &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                     & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                     & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                     & "  and   tb1.DIV=31" _
                     & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                     & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                     & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Preset so the function value stays False while the body runs; it becomes True only after
        ' the Try.
        DJOY0801F05 = False
        Try
            ' SQL実行
            jODR = dbj.ExecuteSql2(jSqlStr)
            ' With no summary rows, no record is appended and the method still returns True.
            If jODR.HasRows Then
                ' Each summary row yields exactly one output record, whatever the detail query
                ' returns.
                Do Until jODR.Read = False

                    ' NENDO is read as a DateTime, so the column must hold a date; it is formatted
                    ' back into text for the detail query's key match.
                    Dim netukinou As DateTime = jODR("tb1_NENDO")
                    jSqlWhere = ""
                    jSqlWhere &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," _
                               & "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," _
                               & "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," _
                               & "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," _
                               & "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," _
                               & "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table is joined six times, once per breakdown DIV, on NENDO, TCD
                    ' and HCD. It is an inner join, so if any one of the six rows is missing, no
                    ' row comes back and every jData slot keeps its start value.
                    jSqlWhere &= " FROM JISY09F11 As t1,JISY09F11 As t2,JISY09F11 As t3,JISY09F11 As t4,JISY09F11 As t5,JISY09F11 As t6"
                    ' All join keys hang off t1, which is pinned to the current summary row. The
                    ' date is written as yyyy/MM/dd, where "/" becomes the current culture's date
                    ' separator. TCD and HCD are appended unquoted, exactly as the reader returns
                    ' them.
                    jSqlWhere &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & netukinou.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jODR("tb1_TCD") & " AND t1.HCD=" & jODR("tb1_HCD")
                    ' The database evaluates 01+31 to 32, so t1 to t6 take DIV 32 to 37 in order;
                    ' the prefix tN on every result column therefore stands for DIV 31+N.
                    jSqlWhere &= " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"

                    ' Releases the previous row's detail reader before a new one replaces it, so
                    ' at most one detail reader is open at a time.
                    If jODR2 IsNot Nothing Then jODR2.Dispose()
                    jODR2 = dbj.ExecuteSql2(jSqlWhere)

                    ' Upper bound 54 gives 55 slots. Breakdown group N (1 to 6) occupies slots
                    ' 9(N-1) to 9(N-1)+8, in the column order J0001, J0011, J0012, J0013, J0014,
                    ' J0015, J0017, J0018, J0019. For example, t3_J0014 lands in slot 18+4=22.
                    Dim jData(54) As String
                    ' Only the J0011 to J0015, J0018 and J0019 slots of each group start at "0".
                    ' The J0001 slots (0, 9, 18, 27, 36, 45) and the J0017 slots (6, 15, 24, 33,
                    ' 42, 51) start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        jData(k) = "0"
                    Next

                    ' Only the first joined row is read, even if the join returns more; HasRows is
                    ' checked first so Read is not called on an empty result.
                    If jODR2.HasRows AndAlso jODR2.Read() Then
                        ' Assigning DBNull to a String would throw, so a null column leaves its
                        ' slot at its start value ("0" for the amounts) instead.
                        If Not IsDBNull(jODR2("t1_J0001")) Then jData(0) = jODR2("t1_J0001")
                        ' Slot 1 is group 1's J0011; each following line moves one slot and one
                        ' column along the same nine-column order.
                        If Not IsDBNull(jODR2("t1_J0011")) Then jData(1) = jODR2("t1_J0011")
                        If Not IsDBNull(jODR2("t1_J0012")) Then jData(2) = jODR2("t1_J0012")
                        If Not IsDBNull(jODR2("t1_J0013")) Then jData(3) = jODR2("t1_J0013")
                        If Not IsDBNull(jODR2("t1_J0014")) Then jData(4) = jODR2("t1_J0014")
                        If Not IsDBNull(jODR2("t1_J0015")) Then jData(5) = jODR2("t1_J0015")
                        If Not IsDBNull(jODR2("t1_J0017")) Then jData(6) = jODR2("t1_J0017")
                        If Not IsDBNull(jODR2("t1_J0018")) Then jData(7) = jODR2("t1_J0018")
                        If Not IsDBNull(jODR2("t1_J0019")) Then jData(8) = jODR2("t1_J0019")
                        ' Group 2 (t2, DIV 33) starts at slot 9; each later group starts nine
                        ' slots after the one before.
                        If Not IsDBNull(jODR2("t2_J0001")) Then jData(9) = jODR2("t2_J0001")
                        If Not IsDBNull(jODR2("t2_J0011")) Then jData(10) = jODR2("t2_J0011")
                        If Not IsDBNull(jODR2("t2_J0012")) Then jData(11) = jODR2("t2_J0012")
                        If Not IsDBNull(jODR2("t2_J0013")) Then jData(12) = jODR2("t2_J0013")
                        If Not IsDBNull(jODR2("t2_J0014")) Then jData(13) = jODR2("t2_J0014")
                        If Not IsDBNull(jODR2("t2_J0015")) Then jData(14) = jODR2("t2_J0015")
                        If Not IsDBNull(jODR2("t2_J0017")) Then jData(15) = jODR2("t2_J0017")
                        If Not IsDBNull(jODR2("t2_J0018")) Then jData(16) = jODR2("t2_J0018")
                        If Not IsDBNull(jODR2("t2_J0019")) Then jData(17) = jODR2("t2_J0019")
                        If Not IsDBNull(jODR2("t3_J0001")) Then jData(18) = jODR2("t3_J0001")
                        If Not IsDBNull(jODR2("t3_J0011")) Then jData(19) = jODR2("t3_J0011")
                        If Not IsDBNull(jODR2("t3_J0012")) Then jData(20) = jODR2("t3_J0012")
                        If Not IsDBNull(jODR2("t3_J0013")) Then jData(21) = jODR2("t3_J0013")
                        If Not IsDBNull(jODR2("t3_J0014")) Then jData(22) = jODR2("t3_J0014")
                        If Not IsDBNull(jODR2("t3_J0015")) Then jData(23) = jODR2("t3_J0015")
                        If Not IsDBNull(jODR2("t3_J0017")) Then jData(24) = jODR2("t3_J0017")
                        If Not IsDBNull(jODR2("t3_J0018")) Then jData(25) = jODR2("t3_J0018")
                        If Not IsDBNull(jODR2("t3_J0019")) Then jData(26) = jODR2("t3_J0019")
                        If Not IsDBNull(jODR2("t4_J0001")) Then jData(27) = jODR2("t4_J0001")
                        If Not IsDBNull(jODR2("t4_J0011")) Then jData(28) = jODR2("t4_J0011")
                        If Not IsDBNull(jODR2("t4_J0012")) Then jData(29) = jODR2("t4_J0012")
                        If Not IsDBNull(jODR2("t4_J0013")) Then jData(30) = jODR2("t4_J0013")
                        If Not IsDBNull(jODR2("t4_J0014")) Then jData(31) = jODR2("t4_J0014")
                        If Not IsDBNull(jODR2("t4_J0015")) Then jData(32) = jODR2("t4_J0015")
                        If Not IsDBNull(jODR2("t4_J0017")) Then jData(33) = jODR2("t4_J0017")
                        If Not IsDBNull(jODR2("t4_J0018")) Then jData(34) = jODR2("t4_J0018")
                        If Not IsDBNull(jODR2("t4_J0019")) Then jData(35) = jODR2("t4_J0019")
                        If Not IsDBNull(jODR2("t5_J0001")) Then jData(36) = jODR2("t5_J0001")
                        If Not IsDBNull(jODR2("t5_J0011")) Then jData(37) = jODR2("t5_J0011")
                        If Not IsDBNull(jODR2("t5_J0012")) Then jData(38) = jODR2("t5_J0012")
                        If Not IsDBNull(jODR2("t5_J0013")) Then jData(39) = jODR2("t5_J0013")
                        If Not IsDBNull(jODR2("t5_J0014")) Then jData(40) = jODR2("t5_J0014")
                        If Not IsDBNull(jODR2("t5_J0015")) Then jData(41) = jODR2("t5_J0015")
                        If Not IsDBNull(jODR2("t5_J0017")) Then jData(42) = jODR2("t5_J0017")
                        If Not IsDBNull(jODR2("t5_J0018")) Then jData(43) = jODR2("t5_J0018")
                        If Not IsDBNull(jODR2("t5_J0019")) Then jData(44) = jODR2("t5_J0019")
                        ' Group 6 (t6, DIV 37) fills the last block, slots 45 to 53.
                        If Not IsDBNull(jODR2("t6_J0001")) Then jData(45) = jODR2("t6_J0001")
                        If Not IsDBNull(jODR2("t6_J0011")) Then jData(46) = jODR2("t6_J0011")
                        If Not IsDBNull(jODR2("t6_J0012")) Then jData(47) = jODR2("t6_J0012")
                        If Not IsDBNull(jODR2("t6_J0013")) Then jData(48) = jODR2("t6_J0013")
                        If Not IsDBNull(jODR2("t6_J0014")) Then jData(49) = jODR2("t6_J0014")
                        If Not IsDBNull(jODR2("t6_J0015")) Then jData(50) = jODR2("t6_J0015")
                        If Not IsDBNull(jODR2("t6_J0017")) Then jData(51) = jODR2("t6_J0017")
                        If Not IsDBNull(jODR2("t6_J0018")) Then jData(52) = jODR2("t6_J0018")
                        If Not IsDBNull(jODR2("t6_J0019")) Then jData(53) = jODR2("t6_J0019")
                    End If

                    ' hcN is the J0001 text of breakdown group N. It is written to field 47+N,
                    ' padded with trailing spaces to 10 as measured by LenB; a value of 10 or more
                    ' is written unchanged, not cut. Every suffix N below uses the same group
                    ' numbering.
                    Dim hc1 As String = jData(0)
                    Dim hc2 As String = jData(9)
                    Dim hc3 As String = jData(18)
                    Dim hc4 As String = jData(27)
                    Dim hc5 As String = jData(36)
                    Dim hc6 As String = jData(45)

                    ' gN is J0011 of group N, slot 9(N-1)+1.
                    Dim g1 As String = jData(1)
                    Dim g2 As String = jData(10)
                    Dim g3 As String = jData(19)
                    Dim g4 As String = jData(28)
                    Dim g5 As String = jData(37)
                    Dim g6 As String = jData(46)

                    ' aN is J0012 of group N, slot 9(N-1)+2.
                    Dim a1 As String = jData(2)
                    Dim a2 As String = jData(11)
                    Dim a3 As String = jData(20)
                    Dim a4 As String = jData(29)
                    Dim a5 As String = jData(38)
                    Dim a6 As String = jData(47)

                    ' dN is J0013 of group N, slot 9(N-1)+3.
                    Dim d1 As String = jData(3)
                    Dim d2 As String = jData(12)
                    Dim d3 As String = jData(21)
                    Dim d4 As String = jData(30)
                    Dim d5 As String = jData(39)
                    Dim d6 As String = jData(48)

                    ' pN is J0014 of group N, slot 9(N-1)+4.
                    Dim p1 As String = jData(4)
                    Dim p2 As String = jData(13)
                    Dim p3 As String = jData(22)
                    Dim p4 As String = jData(31)
                    Dim p5 As String = jData(40)
                    Dim p6 As String = jData(49)

                    ' tN is J0015 of group N, slot 9(N-1)+5; these are plain VB strings that only
                    ' share their names with the SQL aliases t1 to t6.
                    Dim t1 As String = jData(5)
                    Dim t2 As String = jData(14)
                    Dim t3 As String = jData(23)
                    Dim t4 As String = jData(32)
                    Dim t5 As String = jData(41)
                    Dim t6 As String = jData(50)

                    ' p45_N is J0017 of group N, slot 9(N-1)+6; it is the one value scaled by
                    ' 100000 before it is written.
                    Dim p45_1 As String = jData(6)
                    Dim p45_2 As String = jData(15)
                    Dim p45_3 As String = jData(24)
                    Dim p45_4 As String = jData(33)
                    Dim p45_5 As String = jData(42)
                    Dim p45_6 As String = jData(51)

                    ' p75_N is J0018 of group N, slot 9(N-1)+7.
                    Dim p75_1 As String = jData(7)
                    Dim p75_2 As String = jData(16)
                    Dim p75_3 As String = jData(25)
                    Dim p75_4 As String = jData(34)
                    Dim p75_5 As String = jData(43)
                    Dim p75_6 As String = jData(52)

                    ' t45_N is J0019 of group N, slot 9(N-1)+8, the last slot of each group.
                    Dim t45_1 As String = jData(8)
                    Dim t45_2 As String = jData(17)
                    Dim t45_3 As String = jData(26)
                    Dim t45_4 As String = jData(35)
                    Dim t45_5 As String = jData(44)
                    Dim t45_6 As String = jData(53)

                    ' OUTCNT is incremented before use, so the new record goes in the column
                    ' numbered by the updated count, and earlier columns are not touched.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can change only the last dimension, which is why records run
                    ' along the second index. The first dimension stays 0 to 200, and the array is
                    ' copied and grown by one column for each record.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Year field: the last two digits of NENDO's year, parsed from the string form
                    ' of the reader value.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(jODR("tb1_NENDO")).ToString("yy")                       ' 年度
                    ' Val then format "00" gives at least two digits, so TCD 7 becomes "07"; a
                    ' value of 100 or more prints in full.
                    JISYFDW(1, OUTCNT) = Val(jODR("tb1_TCD")).ToString("00")          ' 都道府県番号
                    ' Format "000" gives at least three digits, so HCD 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(jODR("tb1_HCD")).ToString("000")          ' 保険者保険者番号
                    JISYFDW(3, OUTCNT) = "05"

                    ' Creation date in yyMMdd taken from the machine clock, so the same data run
                    ' on another day gives a different record.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")             ' データ作成月日
                    ' Refer2 looks up DIV in 保険者マスタ for the row's HCD and TCD. Val turns its
                    ' result into a number, so a result without a leading number yields 0. Format
                    ' "0" prints the number with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jODR("tb1_HCD") & " and TCD=" & jODR("tb1_TCD"))).ToString("0") ' 規模（総括表報告）／公務員区分（F票報告）

                    ' 2013/5/1  add start --------------------------------------------------------- 
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                    ' 他保険者との併給に関する事項を除く
                    ' 2013/5/1  add end ---------------------------------------------------------

                    ' ********* 以降、種類コード=2 *********

                    ' 2013/7/17 Modify Start ------------------------------------------------
                    JISYFDW(47, OUTCNT) = If(LenB(jODR("tb1_J0001")) < 10, jODR("tb1_J0001") & New String(" ", 10 - LenB(jODR("tb1_J0001"))), jODR("tb1_J0001"))
                    ' 2013/7/17 Modify End --------------------------------------------------

                    JISYFDW(77, OUTCNT) = If(jODR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(jODR("tb1_J0011"))).ToString("000000000000"), _
                                                                      "-" & Math.Abs(Decimal.Parse(jODR("tb1_J0011"))).ToString("000000000000"))           ' 76	国保被保険者数
                    ' Each numeric field is 13 characters: "0" or "-" for the sign, then the
                    ' absolute value in 12 digits. For example, 1234 gives "0000000001234" and
                    ' -345 gives "-000000000345". The format rounds any fraction to a whole
                    ' number, and a value of 10^12 or more prints more than 12 digits, which
                    ' lengthens the field.
                    JISYFDW(78, OUTCNT) = If(jODR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(jODR("tb1_J0012"))).ToString("000000000000"), _
                                                                      "-" & Math.Abs(Decimal.Parse(jODR("tb1_J0012"))).ToString("000000000000"))           ' 77	国保一般被保険者数
                    JISYFDW(79, OUTCNT) = If(jODR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(jODR("tb1_J0013"))).ToString("000000000000"), _
                                                                      "-" & Math.Abs(Decimal.Parse(jODR("tb1_J0013"))).ToString("000000000000"))           ' 78	国保退職被保険者数
                    JISYFDW(80, OUTCNT) = If(jODR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(jODR("tb1_J0014"))).ToString("000000000000"), _
                                                                      "-" & Math.Abs(Decimal.Parse(jODR("tb1_J0014"))).ToString("000000000000"))           ' 79	加入レセプト件数
                    JISYFDW(81, OUTCNT) = If(jODR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(jODR("tb1_J0015"))).ToString("000000000000"), _
                                                                      "-" & Math.Abs(Decimal.Parse(jODR("tb1_J0015"))).ToString("000000000000"))           ' 80	加入者数
                    ' J0017 is multiplied by 100000 before formatting, so 0.00042 becomes 42 and
                    ' is written "0000000000042"; the sign test uses the unscaled value, which has
                    ' the same sign.
                    JISYFDW(82, OUTCNT) = If(jODR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(jODR("tb1_J0017") * 100000)).ToString("000000000000"), _
                                                                      "-" & Math.Abs(Decimal.Parse(jODR("tb1_J0017") * 100000)).ToString("000000000000"))  ' 81	結核り患率
                    JISYFDW(83, OUTCNT) = If(jODR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(jODR("tb1_J0018"))).ToString("000000000000"), _
                                                                      "-" & Math.Abs(Decimal.Parse(jODR("tb1_J0018"))).ToString("000000000000"))           ' 82	一般被保険者数
                    ' Field 84 ends the summary block; each breakdown block below repeats fields
                    ' 77 to 84 in the same order.
                    JISYFDW(84, OUTCNT) = If(jODR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(jODR("tb1_J0019"))).ToString("000000000000"), _
                                                                      "-" & Math.Abs(Decimal.Parse(jODR("tb1_J0019"))).ToString("000000000000"))           ' 83	退職被保険者数

                    ' ********* 以降、種類コード=3 *********

                    ' 2013/7/17 Modify Start ------------------------------------------------
                    JISYFDW(48, OUTCNT) = If(LenB(hc1) < 10, hc1 & New String(" ", 10 - LenB(hc1)), hc1)
                    ' 2013/7/17 Modify End --------------------------------------------------

                    JISYFDW(85, OUTCNT) = If(CDbl(g1) >= 0, "0" & Math.Abs(Decimal.Parse(g1)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(g1)).ToString("000000000000"))           ' 76	国保被保険者数
                    ' Breakdown values arrive as strings: CDbl decides the sign and Decimal.Parse
                    ' gives the digits. A slot not filled, from a missing breakdown row or a null
                    ' column, is still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(a1) >= 0, "0" & Math.Abs(Decimal.Parse(a1)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(a1)).ToString("000000000000"))           ' 77	国保一般被保険者数
                    ' Breakdown group N writes its eight values to fields 85+8(N-1) onward in the
                    ' same column order as the summary, so group 1 covers 85 to 92 and group 6
                    ' covers 125 to 132.
                    JISYFDW(87, OUTCNT) = If(CDbl(d1) >= 0, "0" & Math.Abs(Decimal.Parse(d1)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(d1)).ToString("000000000000"))           ' 78	国保退職被保険者数
                    JISYFDW(88, OUTCNT) = If(CDbl(p1) >= 0, "0" & Math.Abs(Decimal.Parse(p1)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p1)).ToString("000000000000"))           ' 79	加入レセプト件数
                    JISYFDW(89, OUTCNT) = If(CDbl(t1) >= 0, "0" & Math.Abs(Decimal.Parse(t1)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t1)).ToString("000000000000"))           ' 80	加入者数
                    ' CDbl(p45_1) is multiplied as a Double and the product is turned back into a
                    ' string for Decimal.Parse; for example, "0.0015" becomes 150 and is written
                    ' "0000000000150".
                    JISYFDW(90, OUTCNT) = If(CDbl(p45_1) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(p45_1) * 100000)).ToString("000000000000"), _
                                                  "-" & Math.Abs(Decimal.Parse(CDbl(p45_1) * 100000)).ToString("000000000000"))  ' 81	結核り患率
                    JISYFDW(91, OUTCNT) = If(CDbl(p75_1) >= 0, "0" & Math.Abs(Decimal.Parse(p75_1)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p75_1)).ToString("000000000000"))           ' 82	一般被保険者数
                    ' t45_1 (J0019) ends group 1's block at field 92.
                    JISYFDW(92, OUTCNT) = If(CDbl(t45_1) >= 0, "0" & Math.Abs(Decimal.Parse(t45_1)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t45_1)).ToString("000000000000"))           ' 83	退職被保険者数

                    ' ********* 以降、種類コード=4 *********

                    ' 2013/7/17 Modify Start ------------------------------------------------
                    JISYFDW(49, OUTCNT) = If(LenB(hc2) < 10, hc2 & New String(" ", 10 - LenB(hc2)), hc2)
                    ' 2013/7/17 Modify End --------------------------------------------------

                    JISYFDW(93, OUTCNT) = If(CDbl(g2) >= 0, "0" & Math.Abs(Decimal.Parse(g2)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(g2)).ToString("000000000000"))           ' 76	国保被保険者数
                    ' Group 2 block: fields 93 to 100 come from the DIV 33 row, and its J0001 went
                    ' to field 49.
                    JISYFDW(94, OUTCNT) = If(CDbl(a2) >= 0, "0" & Math.Abs(Decimal.Parse(a2)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(a2)).ToString("000000000000"))           ' 77	国保一般被保険者数
                    JISYFDW(95, OUTCNT) = If(CDbl(d2) >= 0, "0" & Math.Abs(Decimal.Parse(d2)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(d2)).ToString("000000000000"))           ' 78	国保退職被保険者数
                    JISYFDW(96, OUTCNT) = If(CDbl(p2) >= 0, "0" & Math.Abs(Decimal.Parse(p2)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p2)).ToString("000000000000"))           ' 79	加入レセプト件数
                    JISYFDW(97, OUTCNT) = If(CDbl(t2) >= 0, "0" & Math.Abs(Decimal.Parse(t2)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t2)).ToString("000000000000"))           ' 80	加入者数
                    ' Same ×100000 scaling as field 90, applied to group 2's J0017.
                    JISYFDW(98, OUTCNT) = If(CDbl(p45_2) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(p45_2) * 100000)).ToString("000000000000"), _
                                                  "-" & Math.Abs(Decimal.Parse(CDbl(p45_2) * 100000)).ToString("000000000000"))  ' 81	結核り患率
                    JISYFDW(99, OUTCNT) = If(CDbl(p75_2) >= 0, "0" & Math.Abs(Decimal.Parse(p75_2)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p75_2)).ToString("000000000000"))           ' 82	一般被保険者数
                    JISYFDW(100, OUTCNT) = If(CDbl(t45_2) >= 0, "0" & Math.Abs(Decimal.Parse(t45_2)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t45_2)).ToString("000000000000"))          ' 83	退職被保険者数

                    ' ********* 以降、種類コード=5 *********

                    ' 2013/7/17 Modify Start ------------------------------------------------
                    JISYFDW(50, OUTCNT) = If(LenB(hc3) < 10, hc3 & New String(" ", 10 - LenB(hc3)), hc3)
                    ' 2013/7/17 Modify End --------------------------------------------------

                    JISYFDW(101, OUTCNT) = If(CDbl(g3) >= 0, "0" & Math.Abs(Decimal.Parse(g3)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(g3)).ToString("000000000000"))           ' 76	国保被保険者数
                    ' Group 3 block: fields 101 to 108 come from the DIV 34 row, and its J0001
                    ' went to field 50.
                    JISYFDW(102, OUTCNT) = If(CDbl(a3) >= 0, "0" & Math.Abs(Decimal.Parse(a3)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(a3)).ToString("000000000000"))           ' 77	国保一般被保険者数
                    JISYFDW(103, OUTCNT) = If(CDbl(d3) >= 0, "0" & Math.Abs(Decimal.Parse(d3)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(d3)).ToString("000000000000"))           ' 78	国保退職被保険者数
                    JISYFDW(104, OUTCNT) = If(CDbl(p3) >= 0, "0" & Math.Abs(Decimal.Parse(p3)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p3)).ToString("000000000000"))           ' 79	加入レセプト件数
                    JISYFDW(105, OUTCNT) = If(CDbl(t3) >= 0, "0" & Math.Abs(Decimal.Parse(t3)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t3)).ToString("000000000000"))           ' 80	加入者数
                    JISYFDW(106, OUTCNT) = If(CDbl(p45_3) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(p45_3) * 100000)).ToString("000000000000"), _
                                                  "-" & Math.Abs(Decimal.Parse(CDbl(p45_3) * 100000)).ToString("000000000000"))  ' 81	結核り患率
                    JISYFDW(107, OUTCNT) = If(CDbl(p75_3) >= 0, "0" & Math.Abs(Decimal.Parse(p75_3)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p75_3)).ToString("000000000000"))           ' 82	一般被保険者数
                    JISYFDW(108, OUTCNT) = If(CDbl(t45_3) >= 0, "0" & Math.Abs(Decimal.Parse(t45_3)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t45_3)).ToString("000000000000"))           ' 83	退職被保険者数

                    ' ********* 以降、種類コード=6 *********

                    ' 2013/7/17 Modify Start ------------------------------------------------
                    JISYFDW(51, OUTCNT) = If(LenB(hc4) < 10, hc4 & New String(" ", 10 - LenB(hc4)), hc4)
                    ' 2013/7/17 Modify End --------------------------------------------------

                    JISYFDW(109, OUTCNT) = If(CDbl(g4) >= 0, "0" & Math.Abs(Decimal.Parse(g4)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(g4)).ToString("000000000000"))           ' 76	国保被保険者数
                    ' Group 4 block: fields 109 to 116 come from the DIV 35 row, and its J0001
                    ' went to field 51.
                    JISYFDW(110, OUTCNT) = If(CDbl(a4) >= 0, "0" & Math.Abs(Decimal.Parse(a4)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(a4)).ToString("000000000000"))           ' 77	国保一般被保険者数
                    JISYFDW(111, OUTCNT) = If(CDbl(d4) >= 0, "0" & Math.Abs(Decimal.Parse(d4)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(d4)).ToString("000000000000"))           ' 78	国保退職被保険者数
                    JISYFDW(112, OUTCNT) = If(CDbl(p4) >= 0, "0" & Math.Abs(Decimal.Parse(p4)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p4)).ToString("000000000000"))           ' 79	加入レセプト件数
                    JISYFDW(113, OUTCNT) = If(CDbl(t4) >= 0, "0" & Math.Abs(Decimal.Parse(t4)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t4)).ToString("000000000000"))           ' 80	加入者数
                    ' Same ×100000 scaling, applied to group 4's J0017.
                    JISYFDW(114, OUTCNT) = If(CDbl(p45_4) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(p45_4) * 100000)).ToString("000000000000"), _
                                                  "-" & Math.Abs(Decimal.Parse(CDbl(p45_4) * 100000)).ToString("000000000000"))  ' 81	結核り患率
                    JISYFDW(115, OUTCNT) = If(CDbl(p75_4) >= 0, "0" & Math.Abs(Decimal.Parse(p75_4)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p75_4)).ToString("000000000000"))           ' 82	一般被保険者数
                    JISYFDW(116, OUTCNT) = If(CDbl(t45_4) >= 0, "0" & Math.Abs(Decimal.Parse(t45_4)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t45_4)).ToString("000000000000"))           ' 83	退職被保険者数

                    ' ********* 以降、種類コード=7 *********

                    ' 2013/7/17 Modify Start ------------------------------------------------
                    JISYFDW(52, OUTCNT) = If(LenB(hc5) < 10, hc5 & New String(" ", 10 - LenB(hc5)), hc5)
                    ' 2013/7/17 Modify End --------------------------------------------------

                    JISYFDW(117, OUTCNT) = If(CDbl(g5) >= 0, "0" & Math.Abs(Decimal.Parse(g5)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(g5)).ToString("000000000000"))           ' 76	国保被保険者数
                    ' Group 5 block: fields 117 to 124 come from the DIV 36 row, and its J0001
                    ' went to field 52.
                    JISYFDW(118, OUTCNT) = If(CDbl(a5) >= 0, "0" & Math.Abs(Decimal.Parse(a5)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(a5)).ToString("000000000000"))           ' 77	国保一般被保険者数
                    JISYFDW(119, OUTCNT) = If(CDbl(d5) >= 0, "0" & Math.Abs(Decimal.Parse(d5)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(d5)).ToString("000000000000"))           ' 78	国保退職被保険者数
                    JISYFDW(120, OUTCNT) = If(CDbl(p5) >= 0, "0" & Math.Abs(Decimal.Parse(p5)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p5)).ToString("000000000000"))           ' 79	加入レセプト件数
                    JISYFDW(121, OUTCNT) = If(CDbl(t5) >= 0, "0" & Math.Abs(Decimal.Parse(t5)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t5)).ToString("000000000000"))           ' 80	加入者数
                    JISYFDW(122, OUTCNT) = If(CDbl(p45_5) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(p45_5) * 100000)).ToString("000000000000"), _
                                                  "-" & Math.Abs(Decimal.Parse(CDbl(p45_5) * 100000)).ToString("000000000000")) ' 81	結核り患率
                    JISYFDW(123, OUTCNT) = If(CDbl(p75_5) >= 0, "0" & Math.Abs(Decimal.Parse(p75_5)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p75_5)).ToString("000000000000"))           ' 82	一般被保険者数
                    JISYFDW(124, OUTCNT) = If(CDbl(t45_5) >= 0, "0" & Math.Abs(Decimal.Parse(t45_5)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t45_5)).ToString("000000000000"))           ' 83	退職被保険者数

                    ' ********* 以降、種類コード=8 *********

                    ' 2013/7/17 Modify Start ------------------------------------------------
                    JISYFDW(53, OUTCNT) = If(LenB(hc6) < 10, hc6 & New String(" ", 10 - LenB(hc6)), hc6)
                    ' 2013/7/17 Modify End --------------------------------------------------

                    JISYFDW(125, OUTCNT) = If(CDbl(g6) >= 0, "0" & Math.Abs(Decimal.Parse(g6)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(g6)).ToString("000000000000"))           ' 76	国保被保険者数
                    ' Group 6 block: fields 125 to 132 come from the DIV 37 row, and its J0001
                    ' went to field 53.
                    JISYFDW(126, OUTCNT) = If(CDbl(a6) >= 0, "0" & Math.Abs(Decimal.Parse(a6)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(a6)).ToString("000000000000"))           ' 77	国保一般被保険者数
                    JISYFDW(127, OUTCNT) = If(CDbl(d6) >= 0, "0" & Math.Abs(Decimal.Parse(d6)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(d6)).ToString("000000000000"))           ' 78	国保退職被保険者数
                    JISYFDW(128, OUTCNT) = If(CDbl(p6) >= 0, "0" & Math.Abs(Decimal.Parse(p6)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p6)).ToString("000000000000"))           ' 79	加入レセプト件数
                    JISYFDW(129, OUTCNT) = If(CDbl(t6) >= 0, "0" & Math.Abs(Decimal.Parse(t6)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t6)).ToString("000000000000"))           ' 80	加入者数
                    JISYFDW(130, OUTCNT) = If(CDbl(p45_6) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(p45_6) * 100000)).ToString("000000000000"), _
                                                  "-" & Math.Abs(Decimal.Parse(CDbl(p45_6) * 100000)).ToString("000000000000")) ' 81	結核り患率
                    JISYFDW(131, OUTCNT) = If(CDbl(p75_6) >= 0, "0" & Math.Abs(Decimal.Parse(p75_6)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(p75_6)).ToString("000000000000"))           ' 82	一般被保険者数
                    ' Field 132 is the last field this method writes; it assigns nothing to fields
                    ' 7 to 46, 54 to 76 or 133 to 200.
                    JISYFDW(132, OUTCNT) = If(CDbl(t45_6) >= 0, "0" & Math.Abs(Decimal.Parse(t45_6)).ToString("000000000000"), _
                                                             "-" & Math.Abs(Decimal.Parse(t45_6)).ToString("000000000000"))           ' 83	退職被保険者数
                Loop
            End If


        Catch ex As Exception
            ' Any failure is rethrown with the method name in front of its message, and the
            ' original is kept as InnerException, so no error is swallowed here.
            Throw New Exception("DJOY0801F05 " & ex.Message, ex)

        Finally
            ' Runs on success and on error alike; the detail reader is released before the summary
            ' reader.
            If jODR2 IsNot Nothing Then jODR2.Dispose()
            ' データセットを解放
            If jODR IsNot Nothing Then jODR.Dispose()

        End Try

        ' Reached only when the Try completes, since the Catch rethrows, so a caller gets True or
        ' an exception. Records appended before a failure, including one partly filled, stay in
        ' JISYFDW and are counted by OUTCNT.
        DJOY0801F05 = True

    End Function

End Class
