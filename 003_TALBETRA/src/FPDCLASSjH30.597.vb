' Builds fixed-width output rows for data type "07" from JISY08KF731. DJOY070311F07 selects DIV 28
' rows for a year range, a prefecture code, a KBN and optionally one insurer. For each row it
' fetches the six rows with DIV 29 to 34 that share its keys, through a six-way self-join. Their
' J0001 codes and eight amounts pass through the string array z and the c to h locals into a new
' column of the shared array JISYFDW at index OUTCNT, after a header that holds the year, the
' codes, today's date and the insurer's DIV from 保険者マスタ. ToSqlNumericLiteral checks every code
' that is spliced unquoted into the SQL, and text values are quoted by doubling single quotes.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JISYFDW column for each qualifying DIV 28 row and returns True when it finishes;
    ''' it never returns False, and failures surface as exceptions. g開始年度 and g終了年度 bound NENDO
    ''' inclusively through BETWEEN, and gKBN must match KBN exactly. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and a non-empty
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be plain ASCII digits. Because the SQL is built before the Try, a rejected
    ''' code reaches the caller as a bare ArgumentException, without the method-name prefix.
    ''' </summary>
    Public Function DJOY070311F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the filtered DIV 28 rows. It stays open while each inner query runs
        ' and is disposed only in Finally.
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        ' Reader for the per-row six-way join. It is reused across iterations, disposed before
        ' each new query and disposed again in Finally.
        Dim temp_myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLtext As String = ""
        ' Rebuilt from an empty string for every outer row, because its WHERE clause embeds that
        ' row's NENDO, TCD, HCD and KBN.
        Dim t_SQLtext As String = ""
        '---------------------------------------------------------
        SQLtext = "Select "
        ' Columns carry a tb1_ alias so the loop can read them by name. The header, the index 47
        ' code and the amounts at 77 to 84 all read the outer row through these aliases.
        SQLtext += " tb1.NENDO As tb1_NENDO"
        SQLtext += ", tb1.TCD As tb1_TCD"
        SQLtext += ", tb1.HCD As tb1_HCD"
        SQLtext += ", tb1.J0001 As tb1_J0001"
        SQLtext += ", tb1.J0011 As tb1_J0011"
        SQLtext += ", tb1.J0012 As tb1_J0012"
        SQLtext += ", tb1.J0013 As tb1_J0013"
        SQLtext += ", tb1.J0014 As tb1_J0014"
        SQLtext += ", tb1.J0015 As tb1_J0015"
        SQLtext += ", tb1.J0017 As tb1_J0017"
        SQLtext += ", tb1.J0018 As tb1_J0018"
        SQLtext += ", tb1.J0019 As tb1_J0019"
        SQLtext += ", tb1.NENDO  As tb1_NENDO "
        SQLtext += ", tb1.TCD  As tb1_TCD "
        SQLtext += ", tb1.HCD  As tb1_HCD "
        SQLtext += ", tb1.KBN  As tb1_KBN "
        ' Only JISY08KF731 supplies rows here; the master tables take part only through the
        ' subqueries in the WHERE clause below.
        SQLtext += " from JISY08KF731 As tb1 "
        ' In Visual Basic a Nothing string compares equal to "", so a missing insurer code also
        ' takes this branch and covers every insurer of the prefecture. The two branches differ
        ' only in the tb1.HCD condition, so any other filter change must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row qualifies when NENDO is in range, TCD matches, DIV is 28, the HCD/TCD pair
            ' exists in 保険者マスタ, its 報告マスタ row has J_FPD = 1, HCD is none of the listed codes 901
            ' to 914, and KBN matches. If 報告マスタ has no row for the pair, the scalar subquery
            ' yields NULL, the comparison is not true and the row is skipped. Quotes in the year
            ' and KBN strings are doubled, so O'K is sent as 'O''K'.
            SQLtext += " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and   " _
                    & "tb1.TCD=" & ToSqlNumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                    & " and   " _
                    & "tb1.DIV=28" _
                    & " and   " _
                    & "EXISTS(SELECT" _
                    & " HCD FROM 保険者マスタ WHERE " _
                    & "HCD =  tb1.HCD " _
                    & "and TCD=tb1.TCD) " _
                    & " and   " _
                    & "(select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and" _
                    & "  " _
                    & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & "  and   " _
                    & "tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' This is the same filter with tb1.HCD bound to the validated insurer code. The code
            ' is spliced unquoted, so text such as 007 reaches the SQL exactly as written.
            SQLtext += " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and   " _
                    & "tb1.TCD=" & ToSqlNumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                    & "  and   " _
                    & "tb1.HCD=" & ToSqlNumericLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                    & "  and   " _
                    & "tb1.DIV=28" _
                    & " and   " _
                    & "EXISTS(SELECT" _
                    & " HCD FROM 保険者マスタ WHERE " _
                    & "HCD =  tb1.HCD " _
                    & "and TCD=tb1.TCD) " _
                    & " and   " _
                    & "(select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and" _
                    & "  " _
                    & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & "  and   " _
                    & "tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Everything that touches the database or converts values sits inside Try, so errors from
        ' queries, implicit conversions and Decimal.Parse are rethrown with the method name
        ' prefixed.
        Try
            ' dbj is class state; ExecuteSql2 hands back a reader that this method disposes in
            ' Finally.
            myReader = dbj.ExecuteSql2(SQLtext)

            ' With no matching rows nothing is appended and OUTCNT is unchanged, yet the method
            ' still returns True.
            If myReader.HasRows Then
                'tb1=======================================
                While (myReader.Read)
                    ' NENDO is converted to DateTime so that it can be re-emitted as a date
                    ' literal in the inner query's WHERE clause.
                    Dim WK年月度 As DateTime = myReader("tb1_NENDO")

                    t_SQLtext = ""
                    ' Selects the same nine columns from six aliases of one table: J0001, J0011 to
                    ' J0015 and J0017 to J0019. Each alias gets a t1_ to t6_ prefix. The alias
                    ' order and the column order inside each block fix the z index used further
                    ' down.
                    t_SQLtext += "SELECT" _
                              & " t1.J0001 As t1_J0001" _
                              & ",t1.J0011 As t1_J0011" _
                              & ",t1.J0012 As t1_J0012" _
                              & ",t1.J0013 As t1_J0013" _
                              & ",t1.J0014 As t1_J0014" _
                              & ",t1.J0015 As t1_J0015" _
                              & ",t1.J0017 As t1_J0017" _
                              & ",t1.J0018 As t1_J0018" _
                              & ",t1.J0019 As t1_J0019" _
                              & ",t2.J0001 As t2_J0001" _
                              & ",t2.J0011 As t2_J0011" _
                              & ",t2.J0012 As t2_J0012" _
                              & ",t2.J0013 As t2_J0013" _
                              & ",t2.J0014 As t2_J0014" _
                              & ",t2.J0015 As t2_J0015" _
                              & ",t2.J0017 As t2_J0017" _
                              & ",t2.J0018 As t2_J0018" _
                              & ",t2.J0019 As t2_J0019" _
                              & ",t3.J0001 As t3_J0001" _
                              & ",t3.J0011 As t3_J0011" _
                              & ",t3.J0012 As t3_J0012" _
                              & ",t3.J0013 As t3_J0013" _
                              & ",t3.J0014 As t3_J0014" _
                              & ",t3.J0015 As t3_J0015" _
                              & ",t3.J0017 As t3_J0017" _
                              & ",t3.J0018 As t3_J0018" _
                              & ",t3.J0019 As t3_J0019" _
                              & ",t4.J0001 As t4_J0001" _
                              & ",t4.J0011 As t4_J0011" _
                              & ",t4.J0012 As t4_J0012" _
                              & ",t4.J0013 As t4_J0013" _
                              & ",t4.J0014 As t4_J0014" _
                              & ",t4.J0015 As t4_J0015" _
                              & ",t4.J0017 As t4_J0017" _
                              & ",t4.J0018 As t4_J0018" _
                              & ",t4.J0019 As t4_J0019" _
                              & ",t5.J0001 As t5_J0001" _
                              & ",t5.J0011 As t5_J0011" _
                              & ",t5.J0012 As t5_J0012" _
                              & ",t5.J0013 As t5_J0013" _
                              & ",t5.J0014 As t5_J0014" _
                              & ",t5.J0015 As t5_J0015" _
                              & ",t5.J0017 As t5_J0017" _
                              & ",t5.J0018 As t5_J0018" _
                              & ",t5.J0019 As t5_J0019" _
                              & ",t6.J0001 As t6_J0001" _
                              & ",t6.J0011 As t6_J0011" _
                              & ",t6.J0012 As t6_J0012" _
                              & ",t6.J0013 As t6_J0013" _
                              & ",t6.J0014 As t6_J0014" _
                              & ",t6.J0015 As t6_J0015" _
                              & ",t6.J0017 As t6_J0017" _
                              & ",t6.J0018 As t6_J0018" _
                              & ",t6.J0019 As t6_J0019"
                    ' The six aliases are listed without join conditions here; the pairing is done
                    ' entirely by the WHERE clause that follows.
                    t_SQLtext += " FROM " _
                            & "JISY08KF731 As t1," _
                            & "JISY08KF731 As t2," _
                            & "JISY08KF731 As t3," _
                            & "JISY08KF731 As t4," _
                            & "JISY08KF731 As t5," _
                            & "JISY08KF731 As t6"
                    ' All six aliases must share NENDO, TCD, HCD and KBN with t1, and t1 is pinned
                    ' to the current outer row's keys, so only rows belonging to that outer row
                    ' are combined. NENDO uses the custom format yyyy/MM/dd, in which / is
                    ' replaced by the current culture's date separator.
                    t_SQLtext &= " WHERE" _
                            & " t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN" _
                            & " AND" _
                            & " t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN" _
                            & " AND" _
                            & " t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN" _
                            & " AND" _
                            & " t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN" _
                            & " AND" _
                            & " t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN" _
                            & " AND " _
                            & " t1.NENDO='" & WK年月度.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & ToSqlNumericLiteral(myReader("tb1_TCD")) _
                            & " AND t1.HCD=" & ToSqlNumericLiteral(myReader("tb1_HCD")) _
                            & " AND t1.KBN   = '" & Replace(Convert.ToString(myReader("tb1_KBN")), "'", "''") & "'"
                    ' Each alias is tied to one DIV. SQL evaluates 01+28 to 29 and 06+28 to 34, so
                    ' t1 to t6 are the DIV 29 to 34 rows that accompany the DIV 28 row from the
                    ' outer query.
                    t_SQLtext += " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' The previous iteration's reader is disposed before it is replaced, so at
                    ' most one inner reader is open next to the outer one.
                    If temp_myReader IsNot Nothing Then temp_myReader.Dispose()
                    temp_myReader = dbj.ExecuteSql2(t_SQLtext)

                    ' z has 55 slots, 0 to 54. Slot (n - 1) * 9 + p holds column p of alias tn,
                    ' with p running 0 to 8 over J0001, J0011 to J0015 and J0017 to J0019. For
                    ' example, t4_J0013 lands at (4 - 1) * 9 + 3 = 30. Slot 54 is never filled.
                    Dim z(54) As String
                    ' Seeds "0" into the listed slots before any value is read. The J0001 text
                    ' slots 0, 9, 18, 27, 36 and 45 are not in the list.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        z(k0) = "0"
                    Next
                    ' If any of the six DIV rows is missing, the join returns nothing and every
                    ' amount slot of z stays "0". A NULL column likewise leaves its own slot at
                    ' "0", and such an amount is written as zero.
                    If temp_myReader.HasRows = True AndAlso temp_myReader.Read() Then
                        ' Only the first joined row is read; any further rows are ignored. Each
                        ' assignment converts the database value to String implicitly, so later
                        ' numeric use relies on that text converting back to a number.
                        If IsDBNull(temp_myReader("t1_J0001")) = False Then
                            z(0) = temp_myReader("t1_J0001")
                        End If
                        If IsDBNull(temp_myReader("t1_J0011")) = False Then
                            z(1) = temp_myReader("t1_J0011")
                        End If
                        If IsDBNull(temp_myReader("t1_J0012")) = False Then
                            z(2) = temp_myReader("t1_J0012")
                        End If
                        If IsDBNull(temp_myReader("t1_J0013")) = False Then
                            z(3) = temp_myReader("t1_J0013")
                        End If
                        If IsDBNull(temp_myReader("t1_J0014")) = False Then
                            z(4) = temp_myReader("t1_J0014")
                        End If
                        If IsDBNull(temp_myReader("t1_J0015")) = False Then
                            z(5) = temp_myReader("t1_J0015")
                        End If
                        If IsDBNull(temp_myReader("t1_J0017")) = False Then
                            z(6) = temp_myReader("t1_J0017")
                        End If
                        If IsDBNull(temp_myReader("t1_J0018")) = False Then
                            z(7) = temp_myReader("t1_J0018")
                        End If
                        If IsDBNull(temp_myReader("t1_J0019")) = False Then
                            z(8) = temp_myReader("t1_J0019")
                        End If
                        If IsDBNull(temp_myReader("t2_J0001")) = False Then
                            z(9) = temp_myReader("t2_J0001")
                        End If
                        If IsDBNull(temp_myReader("t2_J0011")) = False Then
                            z(10) = temp_myReader("t2_J0011")
                        End If
                        If IsDBNull(temp_myReader("t2_J0012")) = False Then
                            z(11) = temp_myReader("t2_J0012")
                        End If
                        If IsDBNull(temp_myReader("t2_J0013")) = False Then
                            z(12) = temp_myReader("t2_J0013")
                        End If
                        If IsDBNull(temp_myReader("t2_J0014")) = False Then
                            z(13) = temp_myReader("t2_J0014")
                        End If
                        If IsDBNull(temp_myReader("t2_J0015")) = False Then
                            z(14) = temp_myReader("t2_J0015")
                        End If
                        If IsDBNull(temp_myReader("t2_J0017")) = False Then
                            z(15) = temp_myReader("t2_J0017")
                        End If
                        If IsDBNull(temp_myReader("t2_J0018")) = False Then
                            z(16) = temp_myReader("t2_J0018")
                        End If
                        If IsDBNull(temp_myReader("t2_J0019")) = False Then
                            z(17) = temp_myReader("t2_J0019")
                        End If
                        If IsDBNull(temp_myReader("t3_J0001")) = False Then
                            z(18) = temp_myReader("t3_J0001")
                        End If
                        If IsDBNull(temp_myReader("t3_J0011")) = False Then
                            z(19) = temp_myReader("t3_J0011")
                        End If
                        If IsDBNull(temp_myReader("t3_J0012")) = False Then
                            z(20) = temp_myReader("t3_J0012")
                        End If
                        If IsDBNull(temp_myReader("t3_J0013")) = False Then
                            z(21) = temp_myReader("t3_J0013")
                        End If
                        If IsDBNull(temp_myReader("t3_J0014")) = False Then
                            z(22) = temp_myReader("t3_J0014")
                        End If
                        If IsDBNull(temp_myReader("t3_J0015")) = False Then
                            z(23) = temp_myReader("t3_J0015")
                        End If
                        If IsDBNull(temp_myReader("t3_J0017")) = False Then
                            z(24) = temp_myReader("t3_J0017")
                        End If
                        If IsDBNull(temp_myReader("t3_J0018")) = False Then
                            z(25) = temp_myReader("t3_J0018")
                        End If
                        If IsDBNull(temp_myReader("t3_J0019")) = False Then
                            z(26) = temp_myReader("t3_J0019")
                        End If
                        If IsDBNull(temp_myReader("t4_J0001")) = False Then
                            z(27) = temp_myReader("t4_J0001")
                        End If
                        If IsDBNull(temp_myReader("t4_J0011")) = False Then
                            z(28) = temp_myReader("t4_J0011")
                        End If
                        If IsDBNull(temp_myReader("t4_J0012")) = False Then
                            z(29) = temp_myReader("t4_J0012")
                        End If
                        If IsDBNull(temp_myReader("t4_J0013")) = False Then
                            z(30) = temp_myReader("t4_J0013")
                        End If
                        If IsDBNull(temp_myReader("t4_J0014")) = False Then
                            z(31) = temp_myReader("t4_J0014")
                        End If
                        If IsDBNull(temp_myReader("t4_J0015")) = False Then
                            z(32) = temp_myReader("t4_J0015")
                        End If
                        If IsDBNull(temp_myReader("t4_J0017")) = False Then
                            z(33) = temp_myReader("t4_J0017")
                        End If
                        If IsDBNull(temp_myReader("t4_J0018")) = False Then
                            z(34) = temp_myReader("t4_J0018")
                        End If
                        If IsDBNull(temp_myReader("t4_J0019")) = False Then
                            z(35) = temp_myReader("t4_J0019")
                        End If
                        If IsDBNull(temp_myReader("t5_J0001")) = False Then
                            z(36) = temp_myReader("t5_J0001")
                        End If
                        If IsDBNull(temp_myReader("t5_J0011")) = False Then
                            z(37) = temp_myReader("t5_J0011")
                        End If
                        If IsDBNull(temp_myReader("t5_J0012")) = False Then
                            z(38) = temp_myReader("t5_J0012")
                        End If
                        If IsDBNull(temp_myReader("t5_J0013")) = False Then
                            z(39) = temp_myReader("t5_J0013")
                        End If
                        If IsDBNull(temp_myReader("t5_J0014")) = False Then
                            z(40) = temp_myReader("t5_J0014")
                        End If
                        If IsDBNull(temp_myReader("t5_J0015")) = False Then
                            z(41) = temp_myReader("t5_J0015")
                        End If
                        If IsDBNull(temp_myReader("t5_J0017")) = False Then
                            z(42) = temp_myReader("t5_J0017")
                        End If
                        If IsDBNull(temp_myReader("t5_J0018")) = False Then
                            z(43) = temp_myReader("t5_J0018")
                        End If
                        If IsDBNull(temp_myReader("t5_J0019")) = False Then
                            z(44) = temp_myReader("t5_J0019")
                        End If
                        If IsDBNull(temp_myReader("t6_J0001")) = False Then
                            z(45) = temp_myReader("t6_J0001")
                        End If
                        If IsDBNull(temp_myReader("t6_J0011")) = False Then
                            z(46) = temp_myReader("t6_J0011")
                        End If
                        If IsDBNull(temp_myReader("t6_J0012")) = False Then
                            z(47) = temp_myReader("t6_J0012")
                        End If
                        If IsDBNull(temp_myReader("t6_J0013")) = False Then
                            z(48) = temp_myReader("t6_J0013")
                        End If
                        If IsDBNull(temp_myReader("t6_J0014")) = False Then
                            z(49) = temp_myReader("t6_J0014")
                        End If
                        If IsDBNull(temp_myReader("t6_J0015")) = False Then
                            z(50) = temp_myReader("t6_J0015")
                        End If
                        If IsDBNull(temp_myReader("t6_J0017")) = False Then
                            z(51) = temp_myReader("t6_J0017")
                        End If
                        If IsDBNull(temp_myReader("t6_J0018")) = False Then
                            z(52) = temp_myReader("t6_J0018")
                        End If
                        If IsDBNull(temp_myReader("t6_J0019")) = False Then
                            z(53) = temp_myReader("t6_J0019")
                        End If
                    End If

                    ' Renames z by output position. The letter picks the alias, c for t1 through h
                    ' for t6. The number picks the column: 34 for J0001, 35 to 39 for J0011 to
                    ' J0015, 40 for J0017, 41 for J0018 and 42 for J0019. For example, c37 is
                    ' z(3), t1's J0013.
                    Dim c34 As String = z(0)
                    Dim d34 As String = z(9)
                    Dim e34 As String = z(18)
                    Dim f34 As String = z(27)
                    Dim g34 As String = z(36)
                    Dim h34 As String = z(45)
                    Dim c35 As String = z(1)
                    Dim d35 As String = z(10)
                    Dim e35 As String = z(19)
                    Dim f35 As String = z(28)
                    Dim g35 As String = z(37)
                    Dim h35 As String = z(46)
                    Dim c36 As String = z(2)
                    Dim d36 As String = z(11)
                    Dim e36 As String = z(20)
                    Dim f36 As String = z(29)
                    Dim g36 As String = z(38)
                    Dim h36 As String = z(47)
                    Dim c37 As String = z(3)
                    Dim d37 As String = z(12)
                    Dim e37 As String = z(21)
                    Dim f37 As String = z(30)
                    Dim g37 As String = z(39)
                    Dim h37 As String = z(48)
                    Dim c38 As String = z(4)
                    Dim d38 As String = z(13)
                    Dim e38 As String = z(22)
                    Dim f38 As String = z(31)
                    Dim g38 As String = z(40)
                    Dim h38 As String = z(49)
                    Dim c39 As String = z(5)
                    Dim d39 As String = z(14)
                    Dim e39 As String = z(23)
                    Dim f39 As String = z(32)
                    Dim g39 As String = z(41)
                    Dim h39 As String = z(50)
                    Dim c40 As String = z(6)
                    Dim d40 As String = z(15)
                    Dim e40 As String = z(24)
                    Dim f40 As String = z(33)
                    Dim g40 As String = z(42)
                    Dim h40 As String = z(51)
                    Dim c41 As String = z(7)
                    Dim d41 As String = z(16)
                    Dim e41 As String = z(25)
                    Dim f41 As String = z(34)
                    Dim g41 As String = z(43)
                    Dim h41 As String = z(52)
                    Dim c42 As String = z(8)
                    Dim d42 As String = z(17)
                    Dim e42 As String = z(26)
                    Dim f42 As String = z(35)
                    Dim g42 As String = z(44)
                    Dim h42 As String = z(53)

                    '-------------------------------------------------------------
                    '一行目；共通設定とヘッダー情報
                    '-------------------------------------------------------------
                    OUTCNT += 1
                    ' ReDim Preserve can only change the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is resized. Earlier columns, including those from
                    ' other calls, are kept. OUTCNT and JISYFDW are shared class state, so each
                    ' call appends after whatever is already there.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The header holds the two-digit year from NENDO, TCD padded by Val and "00"
                    ' (1 gives "01"), HCD padded to three digits (7 gives "007"), the fixed type
                    ' "07" and today's date as yyMMdd. The last field means a rerun on another day
                    ' yields a different value.
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")   '年度
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00") '都道府県
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000") '保険者
                    JISYFDW(3, OUTCNT) = "07" 'データ種別
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '作成年月日
                    ' The insurer's DIV is looked up by HCD and TCD as in the
                    ' EXISTS filter, and written as a single unpadded number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ToSqlNumericLiteral(myReader("tb1_HCD")) & " and TCD=" & ToSqlNumericLiteral(myReader("tb1_TCD")))).ToString("0") '共済コード
                    ' Index 6 is 84 spaces. Indices 7 to 46 are not written by this method.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) '可変対応
                    '-------------------------------------------------------------
                    JISYFDW(47, OUTCNT) = If(LenB(myReader("tb1_J0001")) < 10, myReader("tb1_J0001") & New String(" ", 10 - LenB(myReader("tb1_J0001"))), myReader("tb1_J0001"))
                    ' Each amount becomes a sign character followed by the absolute value as
                    ' twelve zero-padded digits: "0" for zero or positive, "-" for negative. For
                    ' -1234 that gives "-000000001234", and for 5678 it gives "0000000005678". The
                    ' format has no decimals, so a fraction is rounded to a whole number. A
                    ' magnitude of 10^12 or more produces more than twelve digits.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0014") >= 0, "0" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as integer digits. For example, 0.12345 becomes 12345 and is written
                    ' "0000000012345"; a sixth decimal place is rounded away.
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"))

                    ' The t1 values (the c locals) go to 48 for the code and 85 to 92 for the
                    ' amounts. Each later alias takes the next code index and the next eight
                    ' amount indices, ending with t6 at 125 to 132. Comparing a string such as c35
                    ' with 0 converts the text to a number first.
                    JISYFDW(48, OUTCNT) = If(LenB(c34) < 10, c34 & New String(" ", 10 - LenB(c34)), c34)
                    JISYFDW(85, OUTCNT) = If(c35 >= 0, "0" & System.Math.Abs(Decimal.Parse(c35)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(c35)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(c36 >= 0, "0" & System.Math.Abs(Decimal.Parse(c36)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(c36)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(c37 >= 0, "0" & System.Math.Abs(Decimal.Parse(c37)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(c37)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(c38 >= 0, "0" & System.Math.Abs(Decimal.Parse(c38)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(c38)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(c39 >= 0, "0" & System.Math.Abs(Decimal.Parse(c39)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(c39)).ToString("000000000000"))
                    ' As with the outer row's J0017, c40 is scaled by 100000. The string is
                    ' converted to a number for the multiplication, and the product is then parsed
                    ' as Decimal.
                    JISYFDW(90, OUTCNT) = If(c40 >= 0, "0" & System.Math.Abs(Decimal.Parse(c40 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(c40 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(c41 >= 0, "0" & System.Math.Abs(Decimal.Parse(c41)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(c41)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(c42 >= 0, "0" & System.Math.Abs(Decimal.Parse(c42)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(c42)).ToString("000000000000"))

                    ' Alias t2 (the d locals) uses code index 49 and amounts 93 to 100, with the
                    ' same layout as t1.
                    JISYFDW(49, OUTCNT) = If(LenB(d34) < 10, d34 & New String(" ", 10 - LenB(d34)), d34)
                    JISYFDW(93, OUTCNT) = If(d35 >= 0, "0" & System.Math.Abs(Decimal.Parse(d35)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(d35)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(d36 >= 0, "0" & System.Math.Abs(Decimal.Parse(d36)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(d36)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(d37 >= 0, "0" & System.Math.Abs(Decimal.Parse(d37)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(d37)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(d38 >= 0, "0" & System.Math.Abs(Decimal.Parse(d38)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(d38)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(d39 >= 0, "0" & System.Math.Abs(Decimal.Parse(d39)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(d39)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(d40 >= 0, "0" & System.Math.Abs(Decimal.Parse(d40 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(d40 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(d41 >= 0, "0" & System.Math.Abs(Decimal.Parse(d41)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(d41)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(d42 >= 0, "0" & System.Math.Abs(Decimal.Parse(d42)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(d42)).ToString("000000000000"))

                    ' Alias t3 (the e locals) uses code index 50 and amounts 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(e34) < 10, e34 & New String(" ", 10 - LenB(e34)), e34)
                    JISYFDW(101, OUTCNT) = If(e35 >= 0, "0" & System.Math.Abs(Decimal.Parse(e35)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(e35)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(e36 >= 0, "0" & System.Math.Abs(Decimal.Parse(e36)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(e36)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(e37 >= 0, "0" & System.Math.Abs(Decimal.Parse(e37)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(e37)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(e38 >= 0, "0" & System.Math.Abs(Decimal.Parse(e38)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(e38)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(e39 >= 0, "0" & System.Math.Abs(Decimal.Parse(e39)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(e39)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(e40 >= 0, "0" & System.Math.Abs(Decimal.Parse(e40 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(e40 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(e41 >= 0, "0" & System.Math.Abs(Decimal.Parse(e41)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(e41)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(e42 >= 0, "0" & System.Math.Abs(Decimal.Parse(e42)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(e42)).ToString("000000000000"))

                    ' Alias t4 (the f locals) uses code index 51 and amounts 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(f34) < 10, f34 & New String(" ", 10 - LenB(f34)), f34)
                    JISYFDW(109, OUTCNT) = If(f35 >= 0, "0" & System.Math.Abs(Decimal.Parse(f35)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(f35)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(f36 >= 0, "0" & System.Math.Abs(Decimal.Parse(f36)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(f36)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(f37 >= 0, "0" & System.Math.Abs(Decimal.Parse(f37)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(f37)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(f38 >= 0, "0" & System.Math.Abs(Decimal.Parse(f38)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(f38)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(f39 >= 0, "0" & System.Math.Abs(Decimal.Parse(f39)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(f39)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(f40 >= 0, "0" & System.Math.Abs(Decimal.Parse(f40 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(f40 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(f41 >= 0, "0" & System.Math.Abs(Decimal.Parse(f41)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(f41)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(f42 >= 0, "0" & System.Math.Abs(Decimal.Parse(f42)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(f42)).ToString("000000000000"))

                    ' Alias t5 (the g locals) uses code index 52 and amounts 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(g34) < 10, g34 & New String(" ", 10 - LenB(g34)), g34)
                    JISYFDW(117, OUTCNT) = If(g35 >= 0, "0" & System.Math.Abs(Decimal.Parse(g35)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(g35)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(g36 >= 0, "0" & System.Math.Abs(Decimal.Parse(g36)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(g36)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(g37 >= 0, "0" & System.Math.Abs(Decimal.Parse(g37)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(g37)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(g38 >= 0, "0" & System.Math.Abs(Decimal.Parse(g38)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(g38)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(g39 >= 0, "0" & System.Math.Abs(Decimal.Parse(g39)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(g39)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(g40 >= 0, "0" & System.Math.Abs(Decimal.Parse(g40 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(g40 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(g41 >= 0, "0" & System.Math.Abs(Decimal.Parse(g41)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(g41)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(g42 >= 0, "0" & System.Math.Abs(Decimal.Parse(g42)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(g42)).ToString("000000000000"))

                    ' Alias t6 (the h locals) uses code index 53 and amounts 125 to 132, the last
                    ' amount index written by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(h34) < 10, h34 & New String(" ", 10 - LenB(h34)), h34)
                    JISYFDW(125, OUTCNT) = If(h35 >= 0, "0" & System.Math.Abs(Decimal.Parse(h35)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(h35)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(h36 >= 0, "0" & System.Math.Abs(Decimal.Parse(h36)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(h36)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(h37 >= 0, "0" & System.Math.Abs(Decimal.Parse(h37)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(h37)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(h38 >= 0, "0" & System.Math.Abs(Decimal.Parse(h38)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(h38)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(h39 >= 0, "0" & System.Math.Abs(Decimal.Parse(h39)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(h39)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(h40 >= 0, "0" & System.Math.Abs(Decimal.Parse(h40 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(h40 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(h41 >= 0, "0" & System.Math.Abs(Decimal.Parse(h41)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(h41)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(h42 >= 0, "0" & System.Math.Abs(Decimal.Parse(h42)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(h42)).ToString("000000000000"))

                End While
                '-------------------------------------------------------------------------
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException and the method name is prefixed to
            ' the message. Columns appended before the failure stay in JISYFDW, and OUTCNT stays
            ' advanced.
            Throw New Exception("DJOY070311F07 " & ex.Message, ex)
        Finally
            ' Finally runs on both success and failure. The inner reader is disposed first, then
            ' the outer one.
            If temp_myReader IsNot Nothing Then temp_myReader.Dispose()
            'CLOSE
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped the Try.
        Return True

    End Function

    ''' <summary>
    ''' Accepts a code only when, after trimming, it is non-empty and made solely of ASCII digits 0
    ''' to 9. It returns the trimmed text so the code can be concatenated into SQL without quotes.
    ''' Signs, decimal points, inner spaces and full-width digits are rejected, while leading zeros
    ''' survive: " 013 " returns "013".
    ''' </summary>
    Private Shared Function ToSqlNumericLiteral(ByVal value As Object) As String
        ' Convert.ToString turns Nothing and DBNull.Value into an empty string, so both end in the
        ' empty-code exception below.
        Dim s As String = Convert.ToString(value).Trim()
        If s.Length = 0 Then
            ' Thrown for blank input. For reader values this happens inside the Try and is
            ' wrapped; for the method's parameters it is not.
            Throw New ArgumentException("数値コードが指定されていません。")
        End If
        For Each c As Char In s
            ' Char comparison is ordinal, so only the characters "0" through "9" pass.
            If c < "0"c OrElse c > "9"c Then
                ' The message includes the trimmed text, so the offending value is visible in the
                ' exception.
                Throw New ArgumentException("数値コードが不正です: " & s)
            End If
        Next
        ' Returns the trimmed text unchanged rather than a converted number, so the code's width
        ' and leading zeros are preserved.
        Return s
    End Function

End Class
