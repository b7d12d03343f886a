' Builds form "07" output records from table JISY08F41A, one record per DIV 28 row that matches a
' year range, a prefecture and, if one is given, a single insurer. For each such row a second
' query joins six copies of the same table to fetch the DIV 29 to 34 rows for the same year,
' prefecture and insurer. Amounts from both queries become padded or sign-prefixed strings. Each
' record is stored as a new column of the shared JISYFDW array, and the shared OUTCNT count rises
' by one per record. Both readers come from dbj.ExecuteSql2 and are disposed in Finally, and any
' failure is rethrown with the method name in front.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JISYFDW column for every qualifying row between the two year bounds. The
    ''' prefecture and insurer arguments are text and go through Val, so leading digits count and
    ''' anything else becomes 0. An empty insurer argument means every insurer in the prefecture.
    ''' The function either returns True or throws.
    ''' </summary>
    Public Function DJOY07045F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim sql As String
        Dim BACK_SQL As String
        Dim sr As OdbcDataReader = Nothing
        Dim sr2 As OdbcDataReader = Nothing

        sql = ""
        BACK_SQL = ""

        sql = "Select "
        ' Every value is later read back by its tb1_ alias, so an alias renamed here must also be
        ' renamed in the sr.Item calls below. The nine J columns feed output fields 47 and 77 to
        ' 84 for this DIV 28 row.
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.J0001 As tb1_J0001"                        '社会保険診療報酬収入保険料収入
        sql = sql & ", tb1.J0011 As tb1_J0011"                        '本人患者負担収入一部負担金収入
        sql = sql & ", tb1.J0012 As tb1_J0012"                        '一般被保険者一部負担金収入
        sql = sql & ", tb1.J0013 As tb1_J0013"                        '退職被保険者一部負担金収入
        sql = sql & ", tb1.J0014 As tb1_J0014"                        '一般被保険者一部負担金相当額収入
        sql = sql & ", tb1.J0015 As tb1_J0015"                        '退職被保険者一部負担金相当額収入
        sql = sql & ", tb1.J0017 As tb1_J0017"                        '療養給付費国負担金
        sql = sql & ", tb1.J0018 As tb1_J0018"                        '療養給付費県負担金
        sql = sql & ", tb1.J0019 As tb1_J0019"                        '療養給付費市町村負担金
        sql = sql & ", tb1.NENDO  As tb1_NENDO "                      '年度
        sql = sql & ", tb1.TCD  As tb1_TCD "                          '都道府県番号
        sql = sql & ", tb1.HCD  As tb1_HCD "                          '保険者番号
        ' The FROM clause is shared by both branches below. Only the WHERE text differs, and only
        ' by the extra insurer condition.
        sql = sql & " from JISY08F41A As tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Any other value narrows
        ' the query to that one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled, so "2019'" is sent as '2019'''. The
            ' prefecture goes through Val, so "13" and "13abc" both give 13 and "abc" gives 0. A
            ' row must have DIV 28, exist in 保険者マスタ for the same TCD and HCD, and have J_FPD equal
            ' to 1 in 報告マスタ. HCD values 901 through 914 are left out.
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=" & "28 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch adds the same conditions plus HCD equal to Val of the insurer argument,
            ' so "012" is sent unquoted as 12.
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.DIV=" & "28 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The function result is set to False before any query runs. It changes only at the final
        ' assignment after the Try block.
        DJOY07045F07 = False

        Try
            ' sr is the outer reader. It stays open for the whole loop while a second reader, sr2,
            ' is opened for each of its rows.
            sr = dbj.ExecuteSql2(sql)

            ' When no row qualifies, the loop is skipped. OUTCNT and JISYFDW are left unchanged,
            ' and the function still returns True.
            If sr.HasRows Then

                Do While sr.Read

                    Dim nendo As DateTime

                    ' The NENDO value must convert to DateTime or the cast throws into the Catch.
                    ' It is used only to write the year literal into the second query.
                    nendo = sr.Item("tb1_NENDO")

                    BACK_SQL = ""

                    '戻り値用SQL文
                    BACK_SQL = BACK_SQL & "SELECT "
                    ' The nine amount columns are taken from each of the six aliases t1 to t6 and
                    ' named tN_Jxxxx. The reads below find them by those names.
                    BACK_SQL = BACK_SQL & "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    BACK_SQL = BACK_SQL & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019"
                    BACK_SQL = BACK_SQL & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019"
                    BACK_SQL = BACK_SQL & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019"
                    BACK_SQL = BACK_SQL & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019"
                    BACK_SQL = BACK_SQL & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' All six aliases point at the same table. The WHERE clause below ties t2 to
                    ' t6 to t1 on NENDO, TCD and HCD. If any one of the six DIV rows is missing
                    ' for that key, the join returns no row.
                    BACK_SQL = BACK_SQL & " FROM JISY08F41A As t1,JISY08F41A As t2,JISY08F41A As t3,JISY08F41A As t4,JISY08F41A As t5,JISY08F41A As t6"
                    BACK_SQL = BACK_SQL & " WHERE "
                    BACK_SQL = BACK_SQL & "t1.NENDO = t2.NENDO " & "AND " & "t1.TCD" & "   = t2.TCD " & "AND " & "t1.HCD   = t2.HCD " & "AND "
                    BACK_SQL = BACK_SQL & "t1.NENDO = t3.NENDO " & "AND " & "t1.TCD" & "   = t3.TCD " & "AND " & "t1.HCD   = t3.HCD " & "AND "
                    BACK_SQL = BACK_SQL & "t1.NENDO = t4.NENDO " & "AND " & "t1.TCD" & "   = t4.TCD " & "AND " & "t1.HCD   = t4.HCD " & "AND "
                    BACK_SQL = BACK_SQL & "t1.NENDO = t5.NENDO " & "AND " & "t1.TCD" & "   = t5.TCD " & "AND " & "t1.HCD   = t5.HCD " & "AND "
                    BACK_SQL = BACK_SQL & "t1.NENDO = t6.NENDO " & "AND " & "t1.TCD" & "   = t6.TCD " & "AND " & "t1.HCD   = t6.HCD " & "AND "
                    ' t1 is pinned to the outer row's year, prefecture and insurer. The year is
                    ' formatted as yyyy/MM/dd, and the "/" in that format is the current culture's
                    ' date separator. TCD and HCD are pasted unquoted, straight from the outer
                    ' reader's values.
                    BACK_SQL = BACK_SQL & " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND " & "t1.TCD=" & sr.Item("tb1_TCD") & " AND " & "t1.HCD=" & sr.Item("tb1_HCD")
                    BACK_SQL = BACK_SQL & " AND "
                    ' The database evaluates the sums, so t1 to t6 get DIV 29, 30, 31, 32, 33 and
                    ' 34, while the outer row has DIV 28.
                    BACK_SQL = BACK_SQL & "t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' The previous row's reader is disposed before the next one is opened. Finally
                    ' disposes the reader left from the last row.
                    If sr2 IsNot Nothing Then sr2.Dispose()
                    sr2 = dbj.ExecuteSql2(BACK_SQL)
                    ' The array has 55 slots, 0 to 54. Slot 9*(n-1)+c holds table tn's value,
                    ' where c is the column's place (0 to 8) in the order J0001, J0011, J0012,
                    ' J0013, J0014, J0015, J0017, J0018, J0019. For example, t3_J0014 goes to
                    ' 9*2+4 = 22. Slot 54 is never written or read.
                    Dim HANTEI(54) As String
                    ' The J0001 slots (0, 9, 18, 27, 36, 45) and the J0017 slots (6, 15, 24, 33,
                    ' 42, 51) are not in this list. Those slots start as Nothing instead of "0"
                    ' and get a value only from a non-NULL column.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        HANTEI(k) = "0"
                    Next
                    ' Only the first joined row is used. When there is no row, or a column is
                    ' NULL, that HANTEI entry keeps its start value ("0" for an amount), which the
                    ' formatting below writes as zero.
                    If sr2.Read Then
                        If IsDBNull(sr2.Item("t1_J0001")) = False Then
                            HANTEI(0) = sr2.Item("t1_J0001")
                        End If
                        If IsDBNull(sr2.Item("t1_J0011")) = False Then
                            HANTEI(1) = sr2.Item("t1_J0011")
                        End If
                        If IsDBNull(sr2.Item("t1_J0012")) = False Then
                            HANTEI(2) = sr2.Item("t1_J0012")
                        End If
                        If IsDBNull(sr2.Item("t1_J0013")) = False Then
                            HANTEI(3) = sr2.Item("t1_J0013")
                        End If
                        If IsDBNull(sr2.Item("t1_J0014")) = False Then
                            HANTEI(4) = sr2.Item("t1_J0014")
                        End If
                        If IsDBNull(sr2.Item("t1_J0015")) = False Then
                            HANTEI(5) = sr2.Item("t1_J0015")
                        End If
                        If IsDBNull(sr2.Item("t1_J0017")) = False Then
                            HANTEI(6) = sr2.Item("t1_J0017")
                        End If
                        If IsDBNull(sr2.Item("t1_J0018")) = False Then
                            HANTEI(7) = sr2.Item("t1_J0018")
                        End If
                        If IsDBNull(sr2.Item("t1_J0019")) = False Then
                            HANTEI(8) = sr2.Item("t1_J0019")
                        End If

                        ' This block fills t2 (DIV 30) into slots 9 to 17, in the same column
                        ' order as t1 used for slots 0 to 8.
                        If IsDBNull(sr2.Item("t2_J0001")) = False Then
                            HANTEI(9) = sr2.Item("t2_J0001")
                        End If
                        If IsDBNull(sr2.Item("t2_J0011")) = False Then
                            HANTEI(10) = sr2.Item("t2_J0011")
                        End If
                        If IsDBNull(sr2.Item("t2_J0012")) = False Then
                            HANTEI(11) = sr2.Item("t2_J0012")
                        End If
                        If IsDBNull(sr2.Item("t2_J0013")) = False Then
                            HANTEI(12) = sr2.Item("t2_J0013")
                        End If
                        If IsDBNull(sr2.Item("t2_J0014")) = False Then
                            HANTEI(13) = sr2.Item("t2_J0014")
                        End If
                        If IsDBNull(sr2.Item("t2_J0015")) = False Then
                            HANTEI(14) = sr2.Item("t2_J0015")
                        End If
                        If IsDBNull(sr2.Item("t2_J0017")) = False Then
                            HANTEI(15) = sr2.Item("t2_J0017")
                        End If
                        If IsDBNull(sr2.Item("t2_J0018")) = False Then

                            HANTEI(16) = sr2.Item("t2_J0018")
                        End If
                        If IsDBNull(sr2.Item("t2_J0019")) = False Then
                            HANTEI(17) = sr2.Item("t2_J0019")
                        End If

                        ' This block fills t3 (DIV 31) into slots 18 to 26.
                        If IsDBNull(sr2.Item("t3_J0001")) = False Then
                            HANTEI(18) = sr2.Item("t3_J0001")
                        End If
                        If IsDBNull(sr2.Item("t3_J0011")) = False Then
                            HANTEI(19) = sr2.Item("t3_J0011")
                        End If
                        If IsDBNull(sr2.Item("t3_J0012")) = False Then
                            HANTEI(20) = sr2.Item("t3_J0012")
                        End If
                        If IsDBNull(sr2.Item("t3_J0013")) = False Then
                            HANTEI(21) = sr2.Item("t3_J0013")
                        End If
                        If IsDBNull(sr2.Item("t3_J0014")) = False Then
                            HANTEI(22) = sr2.Item("t3_J0014")
                        End If
                        If IsDBNull(sr2.Item("t3_J0015")) = False Then
                            HANTEI(23) = sr2.Item("t3_J0015")
                        End If
                        If IsDBNull(sr2.Item("t3_J0017")) = False Then
                            HANTEI(24) = sr2.Item("t3_J0017")
                        End If
                        If IsDBNull(sr2.Item("t3_J0018")) = False Then
                            HANTEI(25) = sr2.Item("t3_J0018")
                        End If
                        If IsDBNull(sr2.Item("t3_J0019")) = False Then
                            HANTEI(26) = sr2.Item("t3_J0019")
                        End If

                        ' This block fills t4 (DIV 32) into slots 27 to 35.
                        If IsDBNull(sr2.Item("t4_J0001")) = False Then
                            HANTEI(27) = sr2.Item("t4_J0001")
                        End If
                        If IsDBNull(sr2.Item("t4_J0011")) = False Then
                            HANTEI(28) = sr2.Item("t4_J0011")
                        End If
                        If IsDBNull(sr2.Item("t4_J0012")) = False Then
                            HANTEI(29) = sr2.Item("t4_J0012")
                        End If
                        If IsDBNull(sr2.Item("t4_J0013")) = False Then
                            HANTEI(30) = sr2.Item("t4_J0013")
                        End If
                        If IsDBNull(sr2.Item("t4_J0014")) = False Then
                            HANTEI(31) = sr2.Item("t4_J0014")
                        End If
                        If IsDBNull(sr2.Item("t4_J0015")) = False Then
                            HANTEI(32) = sr2.Item("t4_J0015")
                        End If
                        If IsDBNull(sr2.Item("t4_J0017")) = False Then
                            HANTEI(33) = sr2.Item("t4_J0017")
                        End If
                        If IsDBNull(sr2.Item("t4_J0018")) = False Then
                            HANTEI(34) = sr2.Item("t4_J0018")
                        End If
                        If IsDBNull(sr2.Item("t4_J0019")) = False Then
                            HANTEI(35) = sr2.Item("t4_J0019")
                        End If

                        ' This block fills t5 (DIV 33) into slots 36 to 44.
                        If IsDBNull(sr2.Item("t5_J0001")) = False Then
                            HANTEI(36) = sr2.Item("t5_J0001")
                        End If
                        If IsDBNull(sr2.Item("t5_J0011")) = False Then
                            HANTEI(37) = sr2.Item("t5_J0011")
                        End If
                        If IsDBNull(sr2.Item("t5_J0012")) = False Then
                            HANTEI(38) = sr2.Item("t5_J0012")
                        End If
                        If IsDBNull(sr2.Item("t5_J0013")) = False Then
                            HANTEI(39) = sr2.Item("t5_J0013")
                        End If
                        If IsDBNull(sr2.Item("t5_J0014")) = False Then
                            HANTEI(40) = sr2.Item("t5_J0014")
                        End If
                        If IsDBNull(sr2.Item("t5_J0015")) = False Then
                            HANTEI(41) = sr2.Item("t5_J0015")
                        End If
                        If IsDBNull(sr2.Item("t5_J0017")) = False Then
                            HANTEI(42) = sr2.Item("t5_J0017")
                        End If
                        If IsDBNull(sr2.Item("t5_J0018")) = False Then
                            HANTEI(43) = sr2.Item("t5_J0018")
                        End If
                        If IsDBNull(sr2.Item("t5_J0019")) = False Then
                            HANTEI(44) = sr2.Item("t5_J0019")
                        End If

                        ' This block fills t6 (DIV 34) into slots 45 to 53.
                        If IsDBNull(sr2.Item("t6_J0001")) = False Then
                            HANTEI(45) = sr2.Item("t6_J0001")
                        End If
                        If IsDBNull(sr2.Item("t6_J0011")) = False Then
                            HANTEI(46) = sr2.Item("t6_J0011")
                        End If
                        If IsDBNull(sr2.Item("t6_J0012")) = False Then
                            HANTEI(47) = sr2.Item("t6_J0012")
                        End If
                        If IsDBNull(sr2.Item("t6_J0013")) = False Then
                            HANTEI(48) = sr2.Item("t6_J0013")
                        End If
                        If IsDBNull(sr2.Item("t6_J0014")) = False Then
                            HANTEI(49) = sr2.Item("t6_J0014")
                        End If
                        If IsDBNull(sr2.Item("t6_J0015")) = False Then
                            HANTEI(50) = sr2.Item("t6_J0015")
                        End If
                        If IsDBNull(sr2.Item("t6_J0017")) = False Then
                            HANTEI(51) = sr2.Item("t6_J0017")
                        End If
                        If IsDBNull(sr2.Item("t6_J0018")) = False Then
                            HANTEI(52) = sr2.Item("t6_J0018")
                        End If
                        If IsDBNull(sr2.Item("t6_J0019")) = False Then
                            HANTEI(53) = sr2.Item("t6_J0019")
                        End If
                    End If
                    ' In sN_M, N is the table t1 to t6 and M is the column place 1 to 9, so sN_M =
                    ' HANTEI(9*(N-1)+M-1). For example, s4_6 is HANTEI(32), which is t4_J0015. M
                    ' from 1 to 5 covers J0001, J0011, J0012, J0013 and J0014.
                    Dim s1_1 As String, s2_1 As String, s3_1 As String, s4_1 As String, s5_1 As String, s6_1 As String
                    Dim s1_2 As String, s2_2 As String, s3_2 As String, s4_2 As String, s5_2 As String, s6_2 As String
                    Dim s1_3 As String, s2_3 As String, s3_3 As String, s4_3 As String, s5_3 As String, s6_3 As String
                    Dim s1_4 As String, s2_4 As String, s3_4 As String, s4_4 As String, s5_4 As String, s6_4 As String
                    Dim s1_5 As String, s2_5 As String, s3_5 As String, s4_5 As String, s5_5 As String, s6_5 As String

                    s1_1 = HANTEI(0) : s2_1 = HANTEI(9) : s3_1 = HANTEI(18) : s4_1 = HANTEI(27) : s5_1 = HANTEI(36) : s6_1 = HANTEI(45)
                    s1_2 = HANTEI(1) : s2_2 = HANTEI(10) : s3_2 = HANTEI(19) : s4_2 = HANTEI(28) : s5_2 = HANTEI(37) : s6_2 = HANTEI(46)
                    s1_3 = HANTEI(2) : s2_3 = HANTEI(11) : s3_3 = HANTEI(20) : s4_3 = HANTEI(29) : s5_3 = HANTEI(38) : s6_3 = HANTEI(47)
                    s1_4 = HANTEI(3) : s2_4 = HANTEI(12) : s3_4 = HANTEI(21) : s4_4 = HANTEI(30) : s5_4 = HANTEI(39) : s6_4 = HANTEI(48)
                    s1_5 = HANTEI(4) : s2_5 = HANTEI(13) : s3_5 = HANTEI(22) : s4_5 = HANTEI(31) : s5_5 = HANTEI(40) : s6_5 = HANTEI(49)

                    ' M from 6 to 9 covers J0015, J0017, J0018 and J0019. The s_7 values are the
                    ' ones later scaled by 100000.
                    Dim s1_6 As String, s2_6 As String, s3_6 As String, s4_6 As String, s5_6 As String, s6_6 As String
                    Dim s1_7 As String, s2_7 As String, s3_7 As String, s4_7 As String, s5_7 As String, s6_7 As String
                    Dim s1_8 As String, s2_8 As String, s3_8 As String, s4_8 As String, s5_8 As String, s6_8 As String
                    Dim s1_9 As String, s2_9 As String, s3_9 As String, s4_9 As String, s5_9 As String, s6_9 As String

                    s1_6 = HANTEI(5) : s2_6 = HANTEI(14) : s3_6 = HANTEI(23) : s4_6 = HANTEI(32) : s5_6 = HANTEI(41) : s6_6 = HANTEI(50)
                    s1_7 = HANTEI(6) : s2_7 = HANTEI(15) : s3_7 = HANTEI(24) : s4_7 = HANTEI(33) : s5_7 = HANTEI(42) : s6_7 = HANTEI(51)
                    s1_8 = HANTEI(7) : s2_8 = HANTEI(16) : s3_8 = HANTEI(25) : s4_8 = HANTEI(34) : s5_8 = HANTEI(43) : s6_8 = HANTEI(52)
                    s1_9 = HANTEI(8) : s2_9 = HANTEI(17) : s3_9 = HANTEI(26) : s4_9 = HANTEI(35) : s5_9 = HANTEI(44) : s6_9 = HANTEI(53)

                    ' OUTCNT is raised before the resize, so the new record lands at the new
                    ' count. If OUTCNT is 3 on entry, the first record of this call goes to column
                    ' 4.
                    OUTCNT += 1

                    ' Preserve allows only the last dimension to grow. Earlier records stay in
                    ' place, and each record keeps field slots 0 to 200. This method writes only
                    ' slots 0 to 6, 47 to 53 and 77 to 132 of the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The NENDO value is turned into text, parsed back as a date, and reduced to
                    ' the last two digits of its year.
                    JISYFDW(0, OUTCNT) = Date.Parse(sr.Item("tb1_NENDO")).ToString("yy") '年度
                    ' Val followed by "00" left-pads the prefecture to two digits, so 7 becomes
                    ' "07". The insurer uses "000", so 12 becomes "012". Wider values are not cut,
                    ' so 123 with "00" stays "123".
                    JISYFDW(1, OUTCNT) = Val(sr.Item("tb1_TCD")).ToString("00")          '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(sr.Item("tb1_HCD")).ToString("000")         '実施機関番号
                    ' Every record from this method carries the constant form code "07".
                    JISYFDW(3, OUTCNT) = "07"                                            '様式
                    ' This field is the run date in yyMMdd form, not a value from the database.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                        '作成年月日
                    ' The insurer class is looked up by HCD and TCD, and the result goes through Val
                    ' and the "0" format, so it is written as a whole number. A lookup result that
                    ' does not start with a digit is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & sr.Item("tb1_HCD") & " and TCD=" & sr.Item("tb1_TCD"))).ToString("0")     '保険者区分(構成市町村)
                    ' Field 6 is filled with exactly 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' If LenB gives less than 10 for the J0001 value, spaces are appended to make
                    ' up the difference. A length of 4 gets 6 spaces. Values of 10 or more pass
                    ' through unchanged and are not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(CType(sr.Item("tb1_J0001"), String)) < 10, sr.Item("tb1_J0001") & Space(10 - LenB(CType(sr.Item("tb1_J0001"), String))), sr.Item("tb1_J0001"))       '社会保険診療報酬収入被保険者数
                    ' Each amount becomes a sign character plus the absolute value as 12
                    ' zero-padded digits. 1234 becomes "0000000001234" and -1234 becomes
                    ' "-000000001234". Zero takes the "0" branch. The format rounds off any
                    ' fraction. A value with more than 12 digits is printed in full, so the string
                    ' is longer than 13 characters.
                    JISYFDW(77, OUTCNT) = If(sr.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0011"))).ToString("000000000000"))   '本人患者負担収入被保険者数
                    JISYFDW(78, OUTCNT) = If(sr.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0012"))).ToString("000000000000"))   '一般被保険者一部負担金収入被保険者数
                    JISYFDW(79, OUTCNT) = If(sr.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0013"))).ToString("000000000000"))   '退職被保険者一部負担収入被保険者数
                    JISYFDW(80, OUTCNT) = If(sr.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0014"))).ToString("000000000000"))   '一般被保険者一部負担金相当額被保険者数
                    JISYFDW(81, OUTCNT) = If(sr.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0015"))).ToString("000000000000"))   '退職被保険者一部負担金相当額被保険者数
                    ' The J0017 amount is multiplied by 100000 before it is formatted. For
                    ' example, 0.12345 becomes 12345 and is written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(sr.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0017") * 100000)).ToString("000000000000"))   '療養給付費国負担金被保険者数
                    JISYFDW(83, OUTCNT) = If(sr.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0018"))).ToString("000000000000"))   '療養給付費県負担金被保険者数
                    JISYFDW(84, OUTCNT) = If(sr.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sr.Item("tb1_J0019"))).ToString("000000000000"))   '療養給付費市町村負担金被保険者数

                    ' These fields come from t1 (DIV 29): J0001 goes to field 48 and the other
                    ' eight go to fields 85 to 92. The s values are strings, so the comparison
                    ' with 0 and the multiplication use Visual Basic's implicit numeric
                    ' conversion. A default of "0" is written as "0000000000000".
                    JISYFDW(48, OUTCNT) = If(LenB(s1_1) < 10, s1_1 & Space(10 - LenB(s1_1)), s1_1)                        '社会保険診療報酬収入一般＋退職＋旧退職
                    JISYFDW(85, OUTCNT) = If(s1_2 >= 0, "0" & Math.Abs(Decimal.Parse(s1_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1_2)).ToString("000000000000"))   '本人患者負担収入被一般被保険者数
                    JISYFDW(86, OUTCNT) = If(s1_3 >= 0, "0" & Math.Abs(Decimal.Parse(s1_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1_3)).ToString("000000000000"))   '一般被保険者一部負担金収入一般被保険者数
                    JISYFDW(87, OUTCNT) = If(s1_4 >= 0, "0" & Math.Abs(Decimal.Parse(s1_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1_4)).ToString("000000000000"))   '退職被保険者一部負担金収入一般被保険者数
                    JISYFDW(88, OUTCNT) = If(s1_5 >= 0, "0" & Math.Abs(Decimal.Parse(s1_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1_5)).ToString("000000000000"))   '一般被保険者一部負担金相当額収入一般被保険者数
                    JISYFDW(89, OUTCNT) = If(s1_6 >= 0, "0" & Math.Abs(Decimal.Parse(s1_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1_6)).ToString("000000000000"))   '退職被保険者一部負担金相当額収入一般被保険者数
                    ' This applies the same 100000 scaling as field 82 to t1's J0017.
                    JISYFDW(90, OUTCNT) = If(s1_7 >= 0, "0" & Math.Abs(Decimal.Parse(s1_7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1_7 * 100000)).ToString("000000000000"))   '療養給付費国負担金一般被保険者数
                    JISYFDW(91, OUTCNT) = If(s1_8 >= 0, "0" & Math.Abs(Decimal.Parse(s1_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1_8)).ToString("000000000000"))   '療養給付費県負担金一般被保険者数
                    JISYFDW(92, OUTCNT) = If(s1_9 >= 0, "0" & Math.Abs(Decimal.Parse(s1_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1_9)).ToString("000000000000"))   '療養給付費市町村負担金一般被保険者数

                    ' t2 (DIV 30) fills field 49 and fields 93 to 100. In general, tN's J0001 goes
                    ' to field 47+N and its other eight columns start at field 85+8*(N-1).
                    JISYFDW(49, OUTCNT) = If(LenB(s2_1) < 10, s2_1 & Space(10 - LenB(s2_1)), s2_1)                        '一般
                    JISYFDW(93, OUTCNT) = If(s2_2 >= 0, "0" & Math.Abs(Decimal.Parse(s2_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2_2)).ToString("000000000000"))   '本人患者負担収入被一般被保険者数
                    JISYFDW(94, OUTCNT) = If(s2_3 >= 0, "0" & Math.Abs(Decimal.Parse(s2_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2_3)).ToString("000000000000"))   '一般被保険者一部負担金収入一般被保険者数
                    JISYFDW(95, OUTCNT) = If(s2_4 >= 0, "0" & Math.Abs(Decimal.Parse(s2_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2_4)).ToString("000000000000"))   '退職被保険者一部負担金収入一般被保険者数
                    JISYFDW(96, OUTCNT) = If(s2_5 >= 0, "0" & Math.Abs(Decimal.Parse(s2_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2_5)).ToString("000000000000"))   '一般被保険者一部負担金相当額収入一般被保険者数
                    JISYFDW(97, OUTCNT) = If(s2_6 >= 0, "0" & Math.Abs(Decimal.Parse(s2_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2_6)).ToString("000000000000"))   '退職被保険者一部負担金相当額収入一般被保険者数
                    JISYFDW(98, OUTCNT) = If(s2_7 >= 0, "0" & Math.Abs(Decimal.Parse(s2_7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2_7 * 100000)).ToString("000000000000"))   '療養給付費国負担金一般被保険者数
                    JISYFDW(99, OUTCNT) = If(s2_8 >= 0, "0" & Math.Abs(Decimal.Parse(s2_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2_8)).ToString("000000000000"))   '療養給付費県負担金一般被保険者数
                    JISYFDW(100, OUTCNT) = If(s2_9 >= 0, "0" & Math.Abs(Decimal.Parse(s2_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2_9)).ToString("000000000000"))   '療養給付費市町村負担金一般被保険者数

                    ' t3 (DIV 31) fills field 50 and fields 101 to 108. Field 106 holds the scaled
                    ' J0017.
                    JISYFDW(50, OUTCNT) = If(LenB(s3_1) < 10, s3_1 & Space(10 - LenB(s3_1)), s3_1)
                    JISYFDW(101, OUTCNT) = If(s3_2 >= 0, "0" & Math.Abs(Decimal.Parse(s3_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3_2)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(s3_3 >= 0, "0" & Math.Abs(Decimal.Parse(s3_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3_3)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(s3_4 >= 0, "0" & Math.Abs(Decimal.Parse(s3_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3_4)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(s3_5 >= 0, "0" & Math.Abs(Decimal.Parse(s3_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3_5)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(s3_6 >= 0, "0" & Math.Abs(Decimal.Parse(s3_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3_6)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(s3_7 >= 0, "0" & Math.Abs(Decimal.Parse(s3_7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3_7 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(s3_8 >= 0, "0" & Math.Abs(Decimal.Parse(s3_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3_8)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(s3_9 >= 0, "0" & Math.Abs(Decimal.Parse(s3_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3_9)).ToString("000000000000"))

                    ' t4 (DIV 32) fills field 51 and fields 109 to 116. Field 114 holds the scaled
                    ' J0017.
                    JISYFDW(51, OUTCNT) = If(LenB(s4_1) < 10, s4_1 & Space(10 - LenB(s4_1)), s4_1)
                    JISYFDW(109, OUTCNT) = If(s4_2 >= 0, "0" & Math.Abs(Decimal.Parse(s4_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4_2)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(s4_3 >= 0, "0" & Math.Abs(Decimal.Parse(s4_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4_3)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(s4_4 >= 0, "0" & Math.Abs(Decimal.Parse(s4_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4_4)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(s4_5 >= 0, "0" & Math.Abs(Decimal.Parse(s4_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4_5)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(s4_6 >= 0, "0" & Math.Abs(Decimal.Parse(s4_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4_6)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(s4_7 >= 0, "0" & Math.Abs(Decimal.Parse(s4_7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4_7 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(s4_8 >= 0, "0" & Math.Abs(Decimal.Parse(s4_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4_8)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(s4_9 >= 0, "0" & Math.Abs(Decimal.Parse(s4_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4_9)).ToString("000000000000"))

                    ' t5 (DIV 33) fills field 52 and fields 117 to 124. Field 122 holds the scaled
                    ' J0017.
                    JISYFDW(52, OUTCNT) = If(LenB(s5_1) < 10, s5_1 & Space(10 - LenB(s5_1)), s5_1)
                    JISYFDW(117, OUTCNT) = If(s5_2 >= 0, "0" & Math.Abs(Decimal.Parse(s5_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5_2)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(s5_3 >= 0, "0" & Math.Abs(Decimal.Parse(s5_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5_3)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(s5_4 >= 0, "0" & Math.Abs(Decimal.Parse(s5_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5_4)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(s5_5 >= 0, "0" & Math.Abs(Decimal.Parse(s5_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5_5)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(s5_6 >= 0, "0" & Math.Abs(Decimal.Parse(s5_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5_6)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(s5_7 >= 0, "0" & Math.Abs(Decimal.Parse(s5_7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5_7 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(s5_8 >= 0, "0" & Math.Abs(Decimal.Parse(s5_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5_8)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(s5_9 >= 0, "0" & Math.Abs(Decimal.Parse(s5_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5_9)).ToString("000000000000"))

                    ' t6 (DIV 34) fills field 53 and fields 125 to 132, the last slots this method
                    ' writes. Field 130 holds the scaled J0017.
                    JISYFDW(53, OUTCNT) = If(LenB(s6_1) < 10, s6_1 & Space(10 - LenB(s6_1)), s6_1)
                    JISYFDW(125, OUTCNT) = If(s6_2 >= 0, "0" & Math.Abs(Decimal.Parse(s6_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6_2)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(s6_3 >= 0, "0" & Math.Abs(Decimal.Parse(s6_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6_3)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(s6_4 >= 0, "0" & Math.Abs(Decimal.Parse(s6_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6_4)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(s6_5 >= 0, "0" & Math.Abs(Decimal.Parse(s6_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6_5)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(s6_6 >= 0, "0" & Math.Abs(Decimal.Parse(s6_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6_6)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(s6_7 >= 0, "0" & Math.Abs(Decimal.Parse(s6_7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6_7 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(s6_8 >= 0, "0" & Math.Abs(Decimal.Parse(s6_8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6_8)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(s6_9 >= 0, "0" & Math.Abs(Decimal.Parse(s6_9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6_9)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as the
            ' inner exception. Records appended before the failure stay in JISYFDW, and OUTCNT
            ' keeps its raised value.
            Throw New Exception("DJOY07045F07 " & ex.Message, ex)
        Finally
            ' sr2 is disposed before the outer reader. Both checks allow for a failure that
            ' happened before either reader was opened.
            If sr2 IsNot Nothing Then sr2.Dispose()

            If Not sr Is Nothing Then
                sr.Dispose()
            End If

        End Try

        ' This line is reached only when no exception occurred, so a normal return is always True.
        DJOY07045F07 = True

    End Function

End Class
