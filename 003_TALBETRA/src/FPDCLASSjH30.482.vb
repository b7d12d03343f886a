' Reads DIV 8 rows from JISY08F11B for a range of NENDO values and one TCD, and optionally one
' HCD. For each match it appends one formatted row to the array JISYFDW and counts it in OUTCNT.
' For each of these outer rows, a second query joins the DIV 9 to 14 rows that share its NENDO,
' TCD and HCD. Their sixty values pass through the Jcol buffer and the col_ locals into fixed
' output fields. Both readers come from dbj.ExecuteSql2, and the insurer division is looked up
' through Refer2. JISYFDW and OUTCNT are not declared or reset here, so each call adds rows after
' those already present.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every DIV 8 row has been written. Any failure inside the Try is rethrown,
    ''' so the caller gets True or an exception, never False. g開始年度 and g終了年度 are inlined as quoted
    ''' text with single quotes doubled, so O'X becomes O''X. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass
    ''' through Val and are inlined as bare numbers. The SQL text is built before the Try, so if
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is Nothing, its ToString call throws an exception that is not wrapped with
    ''' the method name.
    ''' </summary>
    Public Function DJOY07016F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Set to True only after the loop and the Finally block complete. The early False is never
        ' returned, because the Catch always throws.
        Dim rtn As Boolean
        ' The outer cursor over the DIV 8 rows. It stays open for the whole loop while reader2
        ' runs one query per row.
        Dim reader1 As Odbc.OdbcDataReader = Nothing
        ' Declared outside the loop for two reasons: each new inner reader can dispose the one
        ' before it, and the Finally block can dispose the last one.
        Dim reader2 As Odbc.OdbcDataReader = Nothing
        ' Built once per call. SQL2, by contrast, is rebuilt for every outer row.
        Dim SQL1 As String = ""
        ' Reset to an empty string at the start of each pass and then refilled, so no text from
        ' the previous record's query remains.
        Dim SQL2 As String = ""

        'SELECT句の生成
        SQL1 = "Select "
        ' The key columns NENDO, TCD and HCD of the outer row feed the WHERE clause of the inner
        ' query, so every inner row shares the outer row's key.
        SQL1 &= " tb1.NENDO As tb1_NENDO"
        ' TCD is later concatenated unquoted into SQL2, and it is written to output field 1 as at
        ' least two digits.
        SQL1 &= ", tb1.TCD As tb1_TCD"
        ' HCD is compared as a number in SQL2 and in the single-insurer filter, but as quoted text
        ' in the 901 to 914 exclusion.
        SQL1 &= ", tb1.HCD As tb1_HCD"
        ' J0001 is the only value column handled as text. It goes to field 47, padded with spaces,
        ' instead of through the signed numeric layout.
        SQL1 &= ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0016, J0018 and J0019 each become a sign character plus twelve digits, in
        ' fields 77 to 85.
        SQL1 &= ", tb1.J0011 As tb1_J0011"
        SQL1 &= ", tb1.J0012 As tb1_J0012"
        SQL1 &= ", tb1.J0013 As tb1_J0013"
        SQL1 &= ", tb1.J0014 As tb1_J0014"
        SQL1 &= ", tb1.J0015 As tb1_J0015"
        SQL1 &= ", tb1.J0016 As tb1_J0016"
        ' J0017 is the one column multiplied by 100000 before formatting, in this block and in
        ' each of the six inner blocks.
        SQL1 &= ", tb1.J0017 As tb1_J0017"
        SQL1 &= ", tb1.J0018 As tb1_J0018"
        ' The last of the ten value columns. The inner query reads the same ten columns for each
        ' of its six aliases.
        SQL1 &= ", tb1.J0019 As tb1_J0019"


        '制度共通項目をＳＥＬＥＣＴ
        SQL1 &= ", tb1.NENDO  As tb1_NENDO "
        SQL1 &= ", tb1.TCD  As tb1_TCD "
        SQL1 &= ", tb1.HCD  As tb1_HCD "
        'FROM句の生成
        SQL1 &= " from JISY08F11B As tb1 "


        '①抽出条件設定(年度_事業区分～)
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' When gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is empty, or Nothing (VB's = treats Nothing as ""), every HCD
            ' under the given TCD qualifies. The row must still be DIV 8, have a 保険者マスタ row with
            ' the same HCD and TCD, and have J_FPD equal to 1 in 報告マスタ. If 報告マスタ has no row for
            ' the pair, the subquery yields NULL, the comparison is not true, and the row is
            ' dropped. For example, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ "07" becomes Val 7, so the clause reads
            ' tb1.TCD=7.
            SQL1 &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "   and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString & " " & " and " & "  tb1.DIV=8" & "" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " & "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " & "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " & "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Applies the same filters and adds tb1.HCD equal to Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ). For example,
            ' "012" becomes 12, and text with no leading digits becomes 0. Asking for an HCD from
            ' 901 to 914 still returns no rows, because the text exclusion stays in the clause.
            SQL1 &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "   and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString & "  " & " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString).ToString & "  " & " and " & "  tb1.DIV=8" & "" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' " & "and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and " & "tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " & "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and " & "tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' rtn stays False from here until the Try and Finally have both finished without an
        ' exception.
        rtn = False
        ' Every database call and all field formatting sit inside this Try. If one record fails,
        ' the rows already appended to JISYFDW remain. So does the failing record's own slot,
        ' because OUTCNT is raised and the array resized before that record's fields are filled.
        Try
            ' Runs the DIV 8 query. Every later step reads its key and values from this reader.
            reader1 = dbj.ExecuteSql2(SQL1)

            ' If no row matches, nothing is appended and the method still returns True.
            If reader1.HasRows = True Then
                ' Makes one pass per DIV 8 row. Each pass appends exactly one JISYFDW row, whether
                ' or not the inner query finds its six rows.
                While reader1.Read = True
                    'レコードが取得できた場合、取得値を変数に一時格納する
                    Dim v6_NENDO As Date = reader1("tb1_NENDO")

                    '金額項目格納用
                    Dim Jcol(60) As String
                    ' The listed indices are positions 1 to 6, 8 and 9 of each ten-slot group; for
                    ' the third group these are 21 to 26, 28 and 29. Position 0 (the J0001 text)
                    ' and position 7 (J0017) of every group are not preset here, and neither is
                    ' slot 60.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' Each listed slot starts at "0", so its numeric field formats as zero
                        ' when the inner query returns no row or that column is NULL.
                        Jcol(k) = "0"
                    Next

                    'サブクエリー構築
                    SQL2 = ""
                    ' Jcol is declared inside the loop, so every record starts with the amount
                    ' slots at "0" and the others Nothing. No value carries over from the
                    ' previous insurer or year.
                    SQL2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,"
                    ' Alias t2 is the DIV 10 row, and its ten columns fill Jcol 10 to 19 in the
                    ' same order as t1.
                    SQL2 &= "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,"
                    ' Alias t3 is the DIV 11 row and fills Jcol 20 to 29.
                    SQL2 &= "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,"
                    ' Alias t4 is the DIV 12 row and fills Jcol 30 to 39.
                    SQL2 &= "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,"
                    ' Alias t5 is the DIV 13 row and fills Jcol 40 to 49.
                    SQL2 &= "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,"
                    ' Alias t6 is the DIV 14 row and fills Jcol 50 to 59. This list has no
                    ' trailing comma because the FROM clause follows.
                    SQL2 &= "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, one per DIV 9 to 14, all tied to the current
                    ' record's NENDO, TCD and HCD. These are inner joins, so a row comes back only
                    ' when all six DIV rows exist. If any one is missing, Jcol keeps its start
                    ' values for this record.
                    SQL2 &= " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6"
                    ' Each of t2 to t6 is tied to t1 on all three key columns, and t1 is pinned to
                    ' the outer row. NENDO goes in as text from v6_NENDO in the yyyy/MM/dd format;
                    ' in a .NET custom format the "/" is replaced by the current culture's date
                    ' separator. TCD and HCD are concatenated directly from reader1, without
                    ' quotes.
                    SQL2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND" &
                           " t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND" &
                           " t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND" &
                           " t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND" &
                           " t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND" &
                           "  t1.NENDO='" & v6_NENDO.ToString("yyyy/MM/dd") & "' AND" &
                           " t1.TCD=" & reader1("tb1_TCD") &
                           " AND t1.HCD=" & reader1("tb1_HCD")

                    ' The database evaluates these sums: 01+8 is 9, up to 06+8, which is 14. So
                    ' alias tk always selects the row with DIV k+8.
                    SQL2 &= " AND t1.DIV=01+8 AND t2.DIV=02+8 AND t3.DIV=03+8 AND t4.DIV=04+8 AND t5.DIV=05+8 AND t6.DIV=06+8"

                    ' Each outer row opens a new inner reader, so the one left from the previous
                    ' record is disposed first.
                    If reader2 IsNot Nothing Then reader2.Dispose()
                    ' Issues one extra query per DIV 8 row, so 50 outer rows mean 50 inner
                    ' queries.
                    reader2 = dbj.ExecuteSql2(SQL2)

                    'レコードが取得できた場合、取得値を変数に一時格納する

                    '台帳出力
                    If reader2.HasRows = True AndAlso reader2.Read = True Then
                        '取得値を「金額項目」にセット。nullの場合は格納しない。
                        If IsDBNull(reader2("t1_J0001")) = False Then
                            ' Jcol index is 10*(k-1) plus a position, where k is the alias number
                            ' t1..t6. The position is 0 for J0001 and 1..9 for J0011..J0019, so
                            ' t3_J0014 lands in Jcol(24). A NULL column leaves its slot at its
                            ' start value, so an amount is written as zero.
                            Jcol(0) = reader2("t1_J0001")
                        End If
                        ' Each value is stored through VB's implicit conversion from the reader's
                        ' Object to String. It is parsed again as a number when the output fields
                        ' are built.
                        If IsDBNull(reader2("t1_J0011")) = False Then
                            Jcol(1) = reader2("t1_J0011")
                        End If
                        If IsDBNull(reader2("t1_J0012")) = False Then
                            Jcol(2) = reader2("t1_J0012")
                        End If
                        If IsDBNull(reader2("t1_J0013")) = False Then
                            Jcol(3) = reader2("t1_J0013")
                        End If
                        If IsDBNull(reader2("t1_J0014")) = False Then
                            Jcol(4) = reader2("t1_J0014")
                        End If
                        If IsDBNull(reader2("t1_J0015")) = False Then
                            Jcol(5) = reader2("t1_J0015")
                        End If
                        If IsDBNull(reader2("t1_J0016")) = False Then
                            Jcol(6) = reader2("t1_J0016")
                        End If
                        If IsDBNull(reader2("t1_J0017")) = False Then
                            ' J0017 slots start as Nothing rather than "0". They keep that start
                            ' value when this column is NULL or when no inner row exists.
                            Jcol(7) = reader2("t1_J0017")

                        End If
                        If IsDBNull(reader2("t1_J0018")) = False Then
                            Jcol(8) = reader2("t1_J0018")

                        End If
                        If IsDBNull(reader2("t1_J0019")) = False Then
                            Jcol(9) = reader2("t1_J0019")
                        End If


                        If IsDBNull(reader2("t2_J0001")) = False Then
                            ' The second group begins here: the DIV 10 row fills Jcol 10 to 19, in
                            ' the same column order as the first group.
                            Jcol(10) = reader2("t2_J0001")
                        End If
                        If IsDBNull(reader2("t2_J0011")) = False Then
                            Jcol(11) = reader2("t2_J0011")
                        End If
                        If IsDBNull(reader2("t2_J0012")) = False Then
                            Jcol(12) = reader2("t2_J0012")
                        End If
                        If IsDBNull(reader2("t2_J0013")) = False Then
                            Jcol(13) = reader2("t2_J0013")
                        End If
                        If IsDBNull(reader2("t2_J0014")) = False Then
                            Jcol(14) = reader2("t2_J0014")
                        End If
                        If IsDBNull(reader2("t2_J0015")) = False Then
                            Jcol(15) = reader2("t2_J0015")
                        End If
                        If IsDBNull(reader2("t2_J0016")) = False Then
                            Jcol(16) = reader2("t2_J0016")
                        End If
                        If IsDBNull(reader2("t2_J0017")) = False Then
                            Jcol(17) = reader2("t2_J0017")

                        End If
                        If IsDBNull(reader2("t2_J0018")) = False Then
                            Jcol(18) = reader2("t2_J0018")

                        End If
                        If IsDBNull(reader2("t2_J0019")) = False Then
                            Jcol(19) = reader2("t2_J0019")
                        End If


                        If IsDBNull(reader2("t3_J0001")) = False Then
                            ' The third group: the DIV 11 row fills Jcol 20 to 29.
                            Jcol(20) = reader2("t3_J0001")
                        End If
                        If IsDBNull(reader2("t3_J0011")) = False Then
                            Jcol(21) = reader2("t3_J0011")
                        End If
                        If IsDBNull(reader2("t3_J0012")) = False Then
                            Jcol(22) = reader2("t3_J0012")
                        End If
                        If IsDBNull(reader2("t3_J0013")) = False Then
                            Jcol(23) = reader2("t3_J0013")
                        End If
                        If IsDBNull(reader2("t3_J0014")) = False Then
                            Jcol(24) = reader2("t3_J0014")
                        End If
                        If IsDBNull(reader2("t3_J0015")) = False Then
                            Jcol(25) = reader2("t3_J0015")
                        End If
                        If IsDBNull(reader2("t3_J0016")) = False Then
                            Jcol(26) = reader2("t3_J0016")
                        End If
                        If IsDBNull(reader2("t3_J0017")) = False Then
                            Jcol(27) = reader2("t3_J0017")

                        End If
                        If IsDBNull(reader2("t3_J0018")) = False Then
                            Jcol(28) = reader2("t3_J0018")

                        End If
                        If IsDBNull(reader2("t3_J0019")) = False Then
                            Jcol(29) = reader2("t3_J0019")
                        End If


                        If IsDBNull(reader2("t4_J0001")) = False Then
                            ' The fourth group: the DIV 12 row fills Jcol 30 to 39.
                            Jcol(30) = reader2("t4_J0001")
                        End If
                        If IsDBNull(reader2("t4_J0011")) = False Then
                            Jcol(31) = reader2("t4_J0011")
                        End If
                        If IsDBNull(reader2("t4_J0012")) = False Then
                            Jcol(32) = reader2("t4_J0012")
                        End If
                        If IsDBNull(reader2("t4_J0013")) = False Then
                            Jcol(33) = reader2("t4_J0013")
                        End If
                        If IsDBNull(reader2("t4_J0014")) = False Then
                            Jcol(34) = reader2("t4_J0014")
                        End If
                        If IsDBNull(reader2("t4_J0015")) = False Then
                            Jcol(35) = reader2("t4_J0015")
                        End If
                        If IsDBNull(reader2("t4_J0016")) = False Then
                            Jcol(36) = reader2("t4_J0016")
                        End If
                        If IsDBNull(reader2("t4_J0017")) = False Then
                            Jcol(37) = reader2("t4_J0017")

                        End If
                        If IsDBNull(reader2("t4_J0018")) = False Then
                            Jcol(38) = reader2("t4_J0018")

                        End If
                        If IsDBNull(reader2("t4_J0019")) = False Then
                            Jcol(39) = reader2("t4_J0019")
                        End If


                        If IsDBNull(reader2("t5_J0001")) = False Then
                            ' The fifth group: the DIV 13 row fills Jcol 40 to 49.
                            Jcol(40) = reader2("t5_J0001")
                        End If
                        If IsDBNull(reader2("t5_J0011")) = False Then
                            Jcol(41) = reader2("t5_J0011")
                        End If
                        If IsDBNull(reader2("t5_J0012")) = False Then
                            Jcol(42) = reader2("t5_J0012")
                        End If
                        If IsDBNull(reader2("t5_J0013")) = False Then
                            Jcol(43) = reader2("t5_J0013")
                        End If
                        If IsDBNull(reader2("t5_J0014")) = False Then
                            Jcol(44) = reader2("t5_J0014")
                        End If
                        If IsDBNull(reader2("t5_J0015")) = False Then
                            Jcol(45) = reader2("t5_J0015")
                        End If
                        If IsDBNull(reader2("t5_J0016")) = False Then
                            Jcol(46) = reader2("t5_J0016")
                        End If
                        If IsDBNull(reader2("t5_J0017")) = False Then
                            Jcol(47) = reader2("t5_J0017")

                        End If
                        If IsDBNull(reader2("t5_J0018")) = False Then
                            Jcol(48) = reader2("t5_J0018")

                        End If
                        If IsDBNull(reader2("t5_J0019")) = False Then
                            Jcol(49) = reader2("t5_J0019")
                        End If


                        If IsDBNull(reader2("t6_J0001")) = False Then
                            ' The sixth group: the DIV 14 row fills Jcol 50 to 59.
                            Jcol(50) = reader2("t6_J0001")
                        End If
                        If IsDBNull(reader2("t6_J0011")) = False Then
                            Jcol(51) = reader2("t6_J0011")
                        End If
                        If IsDBNull(reader2("t6_J0012")) = False Then
                            Jcol(52) = reader2("t6_J0012")
                        End If
                        If IsDBNull(reader2("t6_J0013")) = False Then
                            Jcol(53) = reader2("t6_J0013")
                        End If
                        If IsDBNull(reader2("t6_J0014")) = False Then
                            Jcol(54) = reader2("t6_J0014")
                        End If
                        If IsDBNull(reader2("t6_J0015")) = False Then
                            Jcol(55) = reader2("t6_J0015")
                        End If
                        If IsDBNull(reader2("t6_J0016")) = False Then
                            Jcol(56) = reader2("t6_J0016")
                        End If
                        If IsDBNull(reader2("t6_J0017")) = False Then
                            Jcol(57) = reader2("t6_J0017")

                        End If
                        If IsDBNull(reader2("t6_J0018")) = False Then
                            Jcol(58) = reader2("t6_J0018")

                        End If
                        If IsDBNull(reader2("t6_J0019")) = False Then
                            ' Slot 59 is the last one filled from the inner row.
                            Jcol(59) = reader2("t6_J0019")
                        End If

                    End If


                    ' The col_ locals copy Jcol by name. The suffix is the alias number k (no
                    ' suffix means k is 1), and the J code gives the position within the group, so
                    ' col_J0014_5 is Jcol(44). The output fields below read these names, not Jcol
                    ' directly.
                    Dim col_J0001 As String = Jcol(0)
                    'イ10
                    Dim col_J0001_2 As String = Jcol(10)
                    '入院外
                    Dim col_J0001_3 As String = Jcol(20)
                    '歯科
                    Dim col_J0001_4 As String = Jcol(30)
                    '入院外＋歯科
                    Dim col_J0001_5 As String = Jcol(40)
                    '医学管理
                    Dim col_J0001_6 As String = Jcol(50)
                    '往診

                    Dim col_J0011 As String = Jcol(1)
                    'ロ10
                    Dim col_J0011_2 As String = Jcol(11)
                    '入院外
                    Dim col_J0011_3 As String = Jcol(21)
                    '歯科
                    Dim col_J0011_4 As String = Jcol(31)
                    '入院外＋歯科
                    Dim col_J0011_5 As String = Jcol(41)
                    '医学管理
                    Dim col_J0011_6 As String = Jcol(51)
                    '往診

                    Dim col_J0012 As String = Jcol(2)
                    'ハ10
                    Dim col_J0012_2 As String = Jcol(12)
                    '入院外
                    Dim col_J0012_3 As String = Jcol(22)
                    '歯科
                    Dim col_J0012_4 As String = Jcol(32)
                    '入院外＋歯科
                    Dim col_J0012_5 As String = Jcol(42)
                    '医学管理
                    Dim col_J0012_6 As String = Jcol(52)
                    '往診

                    Dim col_J0013 As String = Jcol(3)
                    'ニ10
                    Dim col_J0013_2 As String = Jcol(13)
                    '入院外
                    Dim col_J0013_3 As String = Jcol(23)
                    '歯科
                    Dim col_J0013_4 As String = Jcol(33)
                    '入院外＋歯科
                    Dim col_J0013_5 As String = Jcol(43)
                    '医学管理
                    Dim col_J0013_6 As String = Jcol(53)
                    '往診

                    Dim col_J0014 As String = Jcol(4)
                    'ホ10
                    Dim col_J0014_2 As String = Jcol(14)
                    '入院外
                    Dim col_J0014_3 As String = Jcol(24)
                    '歯科
                    Dim col_J0014_4 As String = Jcol(34)
                    '入院外＋歯科
                    Dim col_J0014_5 As String = Jcol(44)
                    '医学管理
                    Dim col_J0014_6 As String = Jcol(54)
                    '往診

                    Dim col_J0015 As String = Jcol(5)
                    'ヘ10
                    Dim col_J0015_2 As String = Jcol(15)
                    '入院外
                    Dim col_J0015_3 As String = Jcol(25)
                    '歯科
                    Dim col_J0015_4 As String = Jcol(35)
                    '入院外＋歯科
                    Dim col_J0015_5 As String = Jcol(45)
                    '医学管理
                    Dim col_J0015_6 As String = Jcol(55)
                    '往診

                    Dim col_J0016 As String = Jcol(6)
                    'ト10
                    Dim col_J0016_2 As String = Jcol(16)
                    '入院外
                    Dim col_J0016_3 As String = Jcol(26)
                    '歯科
                    Dim col_J0016_4 As String = Jcol(36)
                    '入院外＋歯科
                    Dim col_J0016_5 As String = Jcol(46)
                    '医学管理
                    Dim col_J0016_6 As String = Jcol(56)
                    '往診

                    Dim col_J0017 As String = Jcol(7)
                    'チ10
                    Dim col_J0017_2 As String = Jcol(17)
                    '入院外
                    Dim col_J0017_3 As String = Jcol(27)
                    '歯科
                    Dim col_J0017_4 As String = Jcol(37)
                    '入院外＋歯科
                    Dim col_J0017_5 As String = Jcol(47)
                    '医学管理
                    Dim col_J0017_6 As String = Jcol(57)
                    '往診

                    Dim col_J0018 As String = Jcol(8)
                    'リ10
                    Dim col_J0018_2 As String = Jcol(18)
                    '入院外
                    Dim col_J0018_3 As String = Jcol(28)
                    '歯科
                    Dim col_J0018_4 As String = Jcol(38)
                    '入院外＋歯科
                    Dim col_J0018_5 As String = Jcol(48)
                    '医学管理
                    Dim col_J0018_6 As String = Jcol(58)
                    '往診

                    Dim col_J0019 As String = Jcol(9)
                    'ヌ10
                    Dim col_J0019_2 As String = Jcol(19)
                    '入院外
                    Dim col_J0019_3 As String = Jcol(29)
                    '歯科
                    Dim col_J0019_4 As String = Jcol(39)
                    '入院外＋歯科
                    Dim col_J0019_5 As String = Jcol(49)
                    '医学管理
                    Dim col_J0019_6 As String = Jcol(59)
                    '往診

                    OUTCNT += 1
                    ' OUTCNT is raised before the resize, so the row written below is the new last
                    ' index of the second dimension. ReDim Preserve can change only the last
                    ' dimension. The first dimension therefore stays at 0 to 200, and the array is
                    ' reallocated once per record. Of those 201 indices, this method writes 0 to
                    ' 6, 47 to 53 and 77 to 139.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is read again and turned into text, then parsed with the current
                    ' culture, and only the two-digit year is kept. A four-digit year ending in 19
                    ' gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(reader1("tb1_NENDO")).ToString("yy") '処理年月
                    ' Val followed by the "00" format: TCD 7 becomes "07". A three-digit value
                    ' stays three digits, because the format pads but never truncates.
                    JISYFDW(1, OUTCNT) = Val(reader1("tb1_TCD")).ToString("00") '都道府県番号
                    ' Pads HCD to three digits, so 12 becomes "012" and 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(reader1("tb1_HCD")).ToString("000") '保険者番号
                    ' The same two-character constant is written into every row this method
                    ' appends.
                    JISYFDW(3, OUTCNT) = "02"
                    ' Taken from the run date rather than from the data, so running again on
                    ' another day changes this six-character field.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") '処理年月日
                    ' Looked up by HCD and TCD. Val turns a non-numeric result into 0,
                    ' written as "0". A value of 10 or more prints more than one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader1("tb1_HCD") & " and TCD=" & reader1("tb1_TCD"))).ToString("0") '医療保険区分
                    '<---2015/12 追加--->
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) '予備２
                    ' When modString.LenB of J0001 is below 10, spaces are appended to bring it to
                    ' 10; if LenB reports 4, six spaces are added. Longer values pass through
                    ' uncut, so the field can be wider than 10.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(reader1("tb1_J0001")) < 10, reader1("tb1_J0001") & New String(" "c, 10 - modString.LenB(reader1("tb1_J0001"))), reader1("tb1_J0001")) 'イ1-合計

                    ' The numeric layout is a sign character followed by the absolute value as
                    ' twelve zero-padded digits. The sign is "0" for zero or positive and "-" for
                    ' negative. So 1234 gives 0000000001234 and -56 gives -000000000056. The
                    ' format rounds fractions to whole numbers, so 12.3 gives 000000000012. Values
                    ' wider than twelve digits keep all their digits. The comparison with 0 is
                    ' late-bound on the reader's Object.
                    JISYFDW(77, OUTCNT) = If(reader1("tb1_J0011") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0011")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0011")))).ToString("000000000000"))
                    'ロ1-被保険者数
                    JISYFDW(78, OUTCNT) = If(reader1("tb1_J0012") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0012")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0012")))).ToString("000000000000"))
                    'ハ1-被扶養者数
                    JISYFDW(79, OUTCNT) = If(reader1("tb1_J0013") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0013")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0013")))).ToString("000000000000"))
                    'ニ1-被保険者数造成前
                    JISYFDW(80, OUTCNT) = If(reader1("tb1_J0014") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0014")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0014")))).ToString("000000000000"))
                    'ホ1-県単価(点)
                    JISYFDW(81, OUTCNT) = If(reader1("tb1_J0015") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0015")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0015")))).ToString("000000000000"))
                    'ヘ1-決定前県単価(点)
                    JISYFDW(82, OUTCNT) = If(reader1("tb1_J0016") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0016")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0016")))).ToString("000000000000"))
                    'ト1-県単価(円)(円)
                    JISYFDW(83, OUTCNT) = If(reader1("tb1_J0017") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0017") * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0017") * 100000))).ToString("000000000000"))
                    'チ1-1人当り(円)
                    JISYFDW(84, OUTCNT) = If(reader1("tb1_J0018") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0018")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0018")))).ToString("000000000000"))
                    'リ1-総医療費(円)
                    JISYFDW(85, OUTCNT) = If(reader1("tb1_J0019") >= 0, "0" & (Math.Abs(Decimal.Parse(reader1("tb1_J0019")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(reader1("tb1_J0019")))).ToString("000000000000"))
                    'ヌ1-1人当り(円)
                    JISYFDW(48, OUTCNT) = If(modString.LenB(col_J0001) < 10, col_J0001 & New String(" "c, 10 - modString.LenB(col_J0001)), col_J0001) 'イ1-入院算定
                    ' The DIV 9 values fill field 48 and fields 86 to 94. In general, J001x of
                    ' group g (0 for DIV 8, 1 to 6 for DIV 9 to 14) goes to field 77 + 9g + (x -
                    ' 1), and J0001 goes to field 47 + g. So col_J0014_3 lands in field 107. In
                    ' each block the J0017 value is multiplied by 100000 first: 1.5 becomes
                    ' 150000, written as 0000000150000.
                    JISYFDW(86, OUTCNT) = If(col_J0011 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0011))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0011))).ToString("000000000000"))
                    'ロ1-被保険者数
                    JISYFDW(87, OUTCNT) = If(col_J0012 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0012))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0012))).ToString("000000000000"))
                    'ハ1-被扶養者数
                    JISYFDW(88, OUTCNT) = If(col_J0013 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0013))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0013))).ToString("000000000000"))
                    'ニ1-被保険者数造成前
                    JISYFDW(89, OUTCNT) = If(col_J0014 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0014))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0014))).ToString("000000000000"))
                    'ホ1-県単価(点)
                    JISYFDW(90, OUTCNT) = If(col_J0015 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0015))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0015))).ToString("000000000000"))
                    'ヘ1-決定前県単価(点)
                    JISYFDW(91, OUTCNT) = If(col_J0016 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0016))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0016))).ToString("000000000000"))
                    'ト1-県単価(円)(円)
                    JISYFDW(92, OUTCNT) = If(col_J0017 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0017 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0017 * 100000))).ToString("000000000000"))
                    'チ1-1人当り(円)
                    JISYFDW(93, OUTCNT) = If(col_J0018 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0018))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0018))).ToString("000000000000"))
                    'リ1-総医療費(円)
                    JISYFDW(94, OUTCNT) = If(col_J0019 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0019))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0019))).ToString("000000000000"))
                    'ヌ1-1人当り(円)
                    JISYFDW(49, OUTCNT) = If(modString.LenB(col_J0001_2) < 10, col_J0001_2 & New String(" "c, 10 - modString.LenB(col_J0001_2)), col_J0001_2) 'イ1-入院外算定
                    ' The DIV 10 block: Jcol 10 to 19 go to field 49 and fields 95 to 103, using
                    ' the same layout and the same J0017 scaling.
                    JISYFDW(95, OUTCNT) = If(col_J0011_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0011_2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0011_2))).ToString("000000000000"))
                    'ロ1-被保険者数
                    JISYFDW(96, OUTCNT) = If(col_J0012_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0012_2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0012_2))).ToString("000000000000"))
                    'ハ1-被扶養者数
                    JISYFDW(97, OUTCNT) = If(col_J0013_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0013_2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0013_2))).ToString("000000000000"))
                    'ニ1-被保険者数造成前
                    JISYFDW(98, OUTCNT) = If(col_J0014_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0014_2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0014_2))).ToString("000000000000"))
                    'ホ1-県単価(点)
                    JISYFDW(99, OUTCNT) = If(col_J0015_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0015_2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0015_2))).ToString("000000000000"))
                    'ヘ1-決定前県単価(点)
                    JISYFDW(100, OUTCNT) = If(col_J0016_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0016_2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0016_2))).ToString("000000000000"))
                    'ト1-県単価(円)(円)
                    JISYFDW(101, OUTCNT) = If(col_J0017_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0017_2 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0017_2 * 100000))).ToString("000000000000"))
                    'チ1-1人当り(円)
                    JISYFDW(102, OUTCNT) = If(col_J0018_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0018_2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0018_2))).ToString("000000000000"))
                    'リ1-総医療費(円)
                    JISYFDW(103, OUTCNT) = If(col_J0019_2 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0019_2))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0019_2))).ToString("000000000000"))
                    'ヌ1-1人当り(円)
                    JISYFDW(50, OUTCNT) = If(modString.LenB(col_J0001_3) < 10, col_J0001_3 & New String(" "c, 10 - modString.LenB(col_J0001_3)), col_J0001_3) 'イ1-歯科算定
                    ' The DIV 11 block: Jcol 20 to 29 go to field 50 and fields 104 to 112.
                    JISYFDW(104, OUTCNT) = If(col_J0011_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0011_3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0011_3))).ToString("000000000000"))
                    'ロ1-被保険者数
                    JISYFDW(105, OUTCNT) = If(col_J0012_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0012_3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0012_3))).ToString("000000000000"))
                    'ハ1-被扶養者数
                    JISYFDW(106, OUTCNT) = If(col_J0013_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0013_3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0013_3))).ToString("000000000000"))
                    'ニ1-被保険者数造成前
                    JISYFDW(107, OUTCNT) = If(col_J0014_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0014_3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0014_3))).ToString("000000000000"))
                    'ホ1-県単価(点)
                    JISYFDW(108, OUTCNT) = If(col_J0015_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0015_3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0015_3))).ToString("000000000000"))
                    'ヘ1-決定前県単価(点)
                    JISYFDW(109, OUTCNT) = If(col_J0016_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0016_3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0016_3))).ToString("000000000000"))
                    'ト1-県単価(円)(円)
                    JISYFDW(110, OUTCNT) = If(col_J0017_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0017_3 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0017_3 * 100000))).ToString("000000000000"))
                    'チ1-1人当り(円)
                    JISYFDW(111, OUTCNT) = If(col_J0018_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0018_3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0018_3))).ToString("000000000000"))
                    'リ1-総医療費(円)
                    JISYFDW(112, OUTCNT) = If(col_J0019_3 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0019_3))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0019_3))).ToString("000000000000"))
                    'ヌ1-1人当り(円)
                    JISYFDW(51, OUTCNT) = If(modString.LenB(col_J0001_4) < 10, col_J0001_4 & New String(" "c, 10 - modString.LenB(col_J0001_4)), col_J0001_4) 'イ1-入外＋歯科算定
                    ' The DIV 12 block: Jcol 30 to 39 go to field 51 and fields 113 to 121.
                    JISYFDW(113, OUTCNT) = If(col_J0011_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0011_4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0011_4))).ToString("000000000000"))
                    'ロ1-被保険者数
                    JISYFDW(114, OUTCNT) = If(col_J0012_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0012_4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0012_4))).ToString("000000000000"))
                    'ハ1-被扶養者数
                    JISYFDW(115, OUTCNT) = If(col_J0013_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0013_4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0013_4))).ToString("000000000000"))
                    'ニ1-被保険者数造成前
                    JISYFDW(116, OUTCNT) = If(col_J0014_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0014_4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0014_4))).ToString("000000000000"))
                    'ホ1-県単価(点)
                    JISYFDW(117, OUTCNT) = If(col_J0015_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0015_4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0015_4))).ToString("000000000000"))
                    'ヘ1-決定前県単価(点)
                    JISYFDW(118, OUTCNT) = If(col_J0016_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0016_4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0016_4))).ToString("000000000000"))
                    'ト1-県単価(円)(円)
                    JISYFDW(119, OUTCNT) = If(col_J0017_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0017_4 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0017_4 * 100000))).ToString("000000000000"))
                    'チ1-1人当り(円)
                    JISYFDW(120, OUTCNT) = If(col_J0018_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0018_4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0018_4))).ToString("000000000000"))
                    'リ1-総医療費(円)
                    JISYFDW(121, OUTCNT) = If(col_J0019_4 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0019_4))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0019_4))).ToString("000000000000"))
                    'ヌ1-1人当り(円)
                    JISYFDW(52, OUTCNT) = If(modString.LenB(col_J0001_5) < 10, col_J0001_5 & New String(" "c, 10 - modString.LenB(col_J0001_5)), col_J0001_5) 'イ1-医学管理
                    ' The DIV 13 block: Jcol 40 to 49 go to field 52 and fields 122 to 130.
                    JISYFDW(122, OUTCNT) = If(col_J0011_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0011_5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0011_5))).ToString("000000000000"))
                    'ロ1-被保険者数
                    JISYFDW(123, OUTCNT) = If(col_J0012_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0012_5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0012_5))).ToString("000000000000"))
                    'ハ1-被扶養者数
                    JISYFDW(124, OUTCNT) = If(col_J0013_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0013_5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0013_5))).ToString("000000000000"))
                    'ニ1-被保険者数造成前
                    JISYFDW(125, OUTCNT) = If(col_J0014_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0014_5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0014_5))).ToString("000000000000"))
                    'ホ1-県単価(点)
                    JISYFDW(126, OUTCNT) = If(col_J0015_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0015_5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0015_5))).ToString("000000000000"))
                    'ヘ1-決定前県単価(点)
                    JISYFDW(127, OUTCNT) = If(col_J0016_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0016_5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0016_5))).ToString("000000000000"))
                    'ト1-県単価(円)(円)
                    JISYFDW(128, OUTCNT) = If(col_J0017_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0017_5 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0017_5 * 100000))).ToString("000000000000"))
                    'チ1-1人当り(円)
                    JISYFDW(129, OUTCNT) = If(col_J0018_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0018_5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0018_5))).ToString("000000000000"))
                    'リ1-総医療費(円)
                    JISYFDW(130, OUTCNT) = If(col_J0019_5 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0019_5))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0019_5))).ToString("000000000000"))
                    'ヌ1-1人当り(円)
                    JISYFDW(53, OUTCNT) = If(modString.LenB(col_J0001_6) < 10, col_J0001_6 & New String(" "c, 10 - modString.LenB(col_J0001_6)), col_J0001_6) 'イ1-往診
                    ' The DIV 14 block: Jcol 50 to 59 go to field 53 and fields 131 to 139, the
                    ' highest-numbered fields this method writes.
                    JISYFDW(131, OUTCNT) = If(col_J0011_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0011_6))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0011_6))).ToString("000000000000"))
                    'ロ1-被保険者数
                    JISYFDW(132, OUTCNT) = If(col_J0012_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0012_6))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0012_6))).ToString("000000000000"))
                    'ハ1-被扶養者数
                    JISYFDW(133, OUTCNT) = If(col_J0013_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0013_6))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0013_6))).ToString("000000000000"))
                    'ニ1-被保険者数造成前
                    JISYFDW(134, OUTCNT) = If(col_J0014_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0014_6))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0014_6))).ToString("000000000000"))
                    'ホ1-県単価(点)
                    JISYFDW(135, OUTCNT) = If(col_J0015_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0015_6))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0015_6))).ToString("000000000000"))
                    'ヘ1-決定前県単価(点)
                    JISYFDW(136, OUTCNT) = If(col_J0016_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0016_6))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0016_6))).ToString("000000000000"))
                    'ト1-県単価(円)(円)
                    JISYFDW(137, OUTCNT) = If(col_J0017_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0017_6 * 100000))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0017_6 * 100000))).ToString("000000000000"))
                    'チ1-1人当り(円)
                    JISYFDW(138, OUTCNT) = If(col_J0018_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0018_6))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0018_6))).ToString("000000000000"))
                    'リ1-総医療費(円)
                    JISYFDW(139, OUTCNT) = If(col_J0019_6 >= 0, "0" & (Math.Abs(Decimal.Parse(col_J0019_6))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(col_J0019_6))).ToString("000000000000"))
                    'ヌ1-1人当り(円)
                End While
            End If
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. The Finally block still runs and disposes reader1 and reader2.
            Throw New Exception("DJOY07016F02 " & ex.Message, ex)
        Finally
            ' reader2 is still Nothing when the outer query returned no rows, or when it failed
            ' before the first inner query ran, so the check is needed before disposing.
            If reader2 IsNot Nothing Then reader2.Dispose()
            ' reader1 and reader2 are disposed on both the success path and the failure path.
            If reader1 IsNot Nothing Then
                ' reader1 is Nothing only if ExecuteSql2 threw while running the outer query.
                reader1.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped the Try, because the Catch always rethrows.
        rtn = True
        ' On this path the value returned is always True.
        Return rtn

    End Function
End Class
