' Collects JISY08F121 rows with DIV 38 for a range of NENDO values and one TCD (optionally
' narrowed to one HCD), and turns each one into a new column of fixed-width string fields in the
' shared JISYFDW array. A first query picks the base rows. Inside its read loop, a second query
' self-joins the same table six times to fetch the DIV 39 to 44 rows for that NENDO, TCD and HCD.
' Those values pass through the wJISY buffer and local copies before being formatted. OUTCNT and
' JISYFDW are class-level state: each base row increments OUTCNT and grows JISYFDW's second
' dimension by one, so columns already written by earlier calls are kept and new ones are appended
' after them.
Option Explicit On
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' g開始年度 and g終了年度 bound the NENDO range inclusively. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ always filters TCD, and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ filters HCD only when it is not an empty string. The function returns True when
    ''' it completes, including when no row matches and nothing is appended. Any failure reaches the
    ''' caller as an exception rather than as a False result.
    ''' </summary>
    Public Function DJOY07011F08(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQL1 As String = ""
        Dim SQL2 As String = ""
        Dim DR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim DR2 As System.Data.Odbc.OdbcDataReader = Nothing
        ' The select list gives every column a tb1_ alias, and the loop below reads each value
        ' back through that alias. Renaming an alias here means changing every matching DR1.Item
        ' lookup further down.
        SQL1 = "Select "
        SQL1 = SQL1 & " tb1.NENDO As tb1_NENDO"
        SQL1 = SQL1 & ", tb1.TCD As tb1_TCD"
        SQL1 = SQL1 & ", tb1.HCD As tb1_HCD"
        SQL1 = SQL1 & ", tb1.J0001 As tb1_J0001"
        SQL1 = SQL1 & ", tb1.J0011 As tb1_J0011"
        SQL1 = SQL1 & ", tb1.J0012 As tb1_J0012"
        SQL1 = SQL1 & ", tb1.J0013 As tb1_J0013"
        SQL1 = SQL1 & ", tb1.J0014 As tb1_J0014"
        SQL1 = SQL1 & ", tb1.J0015 As tb1_J0015"
        SQL1 = SQL1 & ", tb1.J0017 As tb1_J0017"
        SQL1 = SQL1 & ", tb1.J0018 As tb1_J0018"
        SQL1 = SQL1 & ", tb1.J0019 As tb1_J0019"
        SQL1 = SQL1 & ", tb1.NENDO  As tb1_NENDO "
        SQL1 = SQL1 & ", tb1.TCD  As tb1_TCD "
        SQL1 = SQL1 & ", tb1.HCD  As tb1_HCD "
        ' Both branches below share the same base filter. The only difference is the extra HCD
        ' equality in the Else branch, so any change to the shared conditions must be made in both
        ' places.
        SQL1 = SQL1 & " from JISY08F121 As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means every HCD under the given TCD is considered, apart from
        ' those excluded further down.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL1 = SQL1 & " where "
            ' The year bounds are quoted string literals with single quotes doubled, so a value
            ' containing an apostrophe stays inside the literal. BETWEEN includes both ends; for
            ' example, '2020/04/01' and '2021/03/31' include rows dated exactly on either day.
            SQL1 = SQL1 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQL1 = SQL1 & "  and  "
            ' The TCD value is concatenated without quotes, so it is compared as a number or
            ' column expression. An empty gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ would leave "tb1.TCD=" with nothing after
            ' it, and the query would not parse.
            SQL1 = SQL1 & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
            SQL1 = SQL1 & " and  "
            ' DIV 38 selects the base rows. The second query below pairs each of them with DIV 39
            ' to 44 rows that share the same key.
            SQL1 = SQL1 & " tb1.DIV=38 "
            SQL1 = SQL1 & "and  "
            SQL1 = SQL1 & " EXISTS"
            SQL1 = SQL1 & "(SELECT HCD FROM 保険者マスタ WHERE HCD = "
            SQL1 = SQL1 & " tb1.HCD and TCD=tb1.TCD) "
            SQL1 = SQL1 & " and  "
            ' This scalar subquery must return exactly 1. When 報告マスタ has no row for the TCD and
            ' HCD, the subquery yields NULL, the comparison is not true, and the row is dropped.
            SQL1 = SQL1 & " (select J_FPD from 報告マスタ where TCD=tb1.TCD "
            SQL1 = SQL1 & "  and  "
            SQL1 = SQL1 & " HCD=tb1.HCD)=1"
            ' HCD values 901 through 914 are excluded as string comparisons, so only those exact
            ' text values are filtered out.
            SQL1 = SQL1 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the If branch, plus an HCD equality built from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
            SQL1 = SQL1 & " where "
            SQL1 = SQL1 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQL1 = SQL1 & "  and  "
            SQL1 = SQL1 & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
            SQL1 = SQL1 & "  and  "
            ' Like TCD, the HCD value is inserted without quotes or escaping.
            SQL1 = SQL1 & " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
            SQL1 = SQL1 & "  and  "
            SQL1 = SQL1 & " tb1.DIV=38 "
            SQL1 = SQL1 & "and  "
            SQL1 = SQL1 & " EXISTS"
            SQL1 = SQL1 & "(SELECT HCD FROM 保険者マスタ WHERE HCD = "
            SQL1 = SQL1 & " tb1.HCD and TCD=tb1.TCD) "
            SQL1 = SQL1 & " and  "
            SQL1 = SQL1 & " (select J_FPD from 報告マスタ where TCD=tb1.TCD "
            SQL1 = SQL1 & "  and  "
            SQL1 = SQL1 & " HCD=tb1.HCD)=1"
            SQL1 = SQL1 & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The function value starts as False and is set to True only after the Try block finishes
        ' without an exception.
        DJOY07011F08 = False
        Try
            ' DR1 stays open for the whole loop, while DR2 is opened and replaced once per base
            ' row. Both readers therefore come from dbj at the same time.
            DR1 = dbj.ExecuteSql2(SQL1)
            ' When the first query returns no rows, nothing is appended, OUTCNT is unchanged, and
            ' the function still returns True.
            If DR1.HasRows Then
                Do While DR1.Read
                    ' Implicitly converting the NENDO value to Date lets it be reformatted to a
                    ' fixed pattern for the second query's literal.
                    Dim D_NENDO As Date = DR1.Item("tb1_NENDO")
                    SQL2 = ""
                    ' The six t1 to t6 aliases carry the same nine J columns each, with prefixes
                    ' t1_ to t6_. These aliases determine the DR2.Item names used in the copy
                    ' block below.
                    SQL2 = SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQL2 = SQL2 & " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD. Because these are inner
                    ' joins, one row comes back only if all six DIV rows exist for the key. If any
                    ' one is missing, the query returns no row and wJISY keeps only its defaults.
                    SQL2 = SQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD"
                    SQL2 = SQL2 & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD"
                    SQL2 = SQL2 & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD"
                    SQL2 = SQL2 & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD"
                    SQL2 = SQL2 & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD"
                    ' The "/" in the format string is the current culture's date separator. The
                    ' literal therefore matches the stored NENDO only when that separator agrees
                    ' with the database's text form. For example, 1 April 2020 becomes
                    ' '2020/04/01' when the separator is "/".
                    SQL2 = SQL2 & " AND  t1.NENDO='" & D_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR1.Item("tb1_TCD") & " AND t1.HCD=" & DR1.Item("tb1_HCD")
                    ' The DIV offsets are evaluated by the database: 01+38 is 39, and 06+38 is 44.
                    ' Alias tN therefore holds DIV 38+N.
                    SQL2 = SQL2 & " AND t1.DIV=01+38 AND t2.DIV=02+38 AND t3.DIV=03+38 AND t4.DIV=04+38 AND t5.DIV=05+38 AND t6.DIV=06+38"
                    ' Disposing the previous iteration's reader before opening the next means at
                    ' most one DR2 is open at a time. The Finally block disposes the last one.
                    If DR2 IsNot Nothing Then DR2.Dispose()
                    DR2 = dbj.ExecuteSql2(SQL2)
                    ' The buffer has 55 slots (0 to 54) laid out as six blocks of nine. Block b
                    ' starts at 9*b and holds J0001, J0011, J0012, J0013, J0014, J0015, J0017,
                    ' J0018 and J0019 in that order. For example, slot 24 is t3's J0017.
                    Dim wJISY(54) As String
                    ' These indices are all numeric slots except J0017. Each gets "0" so a missing
                    ' row or a null column later formats as zeros. The J0001 slots (0, 9, 18, 27,
                    ' 36, 45) and the J0017 slots (6, 15, 24, 33, 42, 51) are not in the list, so
                    ' they stay Nothing unless the query supplies a non-null value. Slot 54 is
                    ' never written.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        wJISY(k) = "0"
                    Next
                    ' Only the first joined row is read. If the self-join produces more than one
                    ' row for the key, the extra rows are ignored.
                    If DR2.HasRows AndAlso DR2.Read() Then
                        ' Each non-null column overwrites its default slot, and a DBNull leaves
                        ' the default in place. The target index is the block offset plus the
                        ' column's position; for example, t1_J0011 goes to 0 + 1 = 1.
                        If Not IsDBNull(DR2.Item("t1_J0001")) Then
                            wJISY(0) = DR2.Item("t1_J0001")
                        End If
                        If Not IsDBNull(DR2.Item("t1_J0011")) Then
                            wJISY(1) = DR2.Item("t1_J0011")
                        End If
                        If Not IsDBNull(DR2.Item("t1_J0012")) Then
                            wJISY(2) = DR2.Item("t1_J0012")
                        End If
                        If Not IsDBNull(DR2.Item("t1_J0013")) Then
                            wJISY(3) = DR2.Item("t1_J0013")
                        End If
                        If Not IsDBNull(DR2.Item("t1_J0014")) Then
                            wJISY(4) = DR2.Item("t1_J0014")
                        End If
                        If Not IsDBNull(DR2.Item("t1_J0015")) Then
                            wJISY(5) = DR2.Item("t1_J0015")
                        End If
                        If Not IsDBNull(DR2.Item("t1_J0017")) Then
                            wJISY(6) = DR2.Item("t1_J0017")
                        End If
                        If Not IsDBNull(DR2.Item("t1_J0018")) Then
                            wJISY(7) = DR2.Item("t1_J0018")
                        End If
                        If Not IsDBNull(DR2.Item("t1_J0019")) Then
                            wJISY(8) = DR2.Item("t1_J0019")
                        End If
                        ' The t2 block (DIV 40) fills slots 9 to 17.
                        If Not IsDBNull(DR2.Item("t2_J0001")) Then
                            wJISY(9) = DR2.Item("t2_J0001")
                        End If
                        If Not IsDBNull(DR2.Item("t2_J0011")) Then
                            wJISY(10) = DR2.Item("t2_J0011")
                        End If
                        If Not IsDBNull(DR2.Item("t2_J0012")) Then
                            wJISY(11) = DR2.Item("t2_J0012")
                        End If
                        If Not IsDBNull(DR2.Item("t2_J0013")) Then
                            wJISY(12) = DR2.Item("t2_J0013")
                        End If
                        If Not IsDBNull(DR2.Item("t2_J0014")) Then
                            wJISY(13) = DR2.Item("t2_J0014")
                        End If
                        If Not IsDBNull(DR2.Item("t2_J0015")) Then
                            wJISY(14) = DR2.Item("t2_J0015")
                        End If
                        If Not IsDBNull(DR2.Item("t2_J0017")) Then
                            wJISY(15) = DR2.Item("t2_J0017")
                        End If
                        If Not IsDBNull(DR2.Item("t2_J0018")) Then
                            wJISY(16) = DR2.Item("t2_J0018")
                        End If
                        If Not IsDBNull(DR2.Item("t2_J0019")) Then
                            wJISY(17) = DR2.Item("t2_J0019")
                        End If
                        ' The t3 block (DIV 41) fills slots 18 to 26.
                        If Not IsDBNull(DR2.Item("t3_J0001")) Then
                            wJISY(18) = DR2.Item("t3_J0001")
                        End If
                        If Not IsDBNull(DR2.Item("t3_J0011")) Then
                            wJISY(19) = DR2.Item("t3_J0011")
                        End If
                        If Not IsDBNull(DR2.Item("t3_J0012")) Then
                            wJISY(20) = DR2.Item("t3_J0012")
                        End If
                        If Not IsDBNull(DR2.Item("t3_J0013")) Then
                            wJISY(21) = DR2.Item("t3_J0013")
                        End If
                        If Not IsDBNull(DR2.Item("t3_J0014")) Then
                            wJISY(22) = DR2.Item("t3_J0014")
                        End If
                        If Not IsDBNull(DR2.Item("t3_J0015")) Then
                            wJISY(23) = DR2.Item("t3_J0015")
                        End If
                        If Not IsDBNull(DR2.Item("t3_J0017")) Then
                            wJISY(24) = DR2.Item("t3_J0017")
                        End If
                        If Not IsDBNull(DR2.Item("t3_J0018")) Then
                            wJISY(25) = DR2.Item("t3_J0018")
                        End If
                        If Not IsDBNull(DR2.Item("t3_J0019")) Then
                            wJISY(26) = DR2.Item("t3_J0019")
                        End If
                        ' The t4 block (DIV 42) fills slots 27 to 35.
                        If Not IsDBNull(DR2.Item("t4_J0001")) Then
                            wJISY(27) = DR2.Item("t4_J0001")
                        End If
                        If Not IsDBNull(DR2.Item("t4_J0011")) Then
                            wJISY(28) = DR2.Item("t4_J0011")
                        End If
                        If Not IsDBNull(DR2.Item("t4_J0012")) Then
                            wJISY(29) = DR2.Item("t4_J0012")
                        End If
                        If Not IsDBNull(DR2.Item("t4_J0013")) Then
                            wJISY(30) = DR2.Item("t4_J0013")
                        End If
                        If Not IsDBNull(DR2.Item("t4_J0014")) Then
                            wJISY(31) = DR2.Item("t4_J0014")
                        End If
                        If Not IsDBNull(DR2.Item("t4_J0015")) Then
                            wJISY(32) = DR2.Item("t4_J0015")
                        End If
                        If Not IsDBNull(DR2.Item("t4_J0017")) Then
                            wJISY(33) = DR2.Item("t4_J0017")
                        End If
                        If Not IsDBNull(DR2.Item("t4_J0018")) Then
                            wJISY(34) = DR2.Item("t4_J0018")
                        End If
                        If Not IsDBNull(DR2.Item("t4_J0019")) Then
                            wJISY(35) = DR2.Item("t4_J0019")
                        End If
                        ' The t5 block (DIV 43) fills slots 36 to 44.
                        If Not IsDBNull(DR2.Item("t5_J0001")) Then
                            wJISY(36) = DR2.Item("t5_J0001")
                        End If
                        If Not IsDBNull(DR2.Item("t5_J0011")) Then
                            wJISY(37) = DR2.Item("t5_J0011")
                        End If
                        If Not IsDBNull(DR2.Item("t5_J0012")) Then
                            wJISY(38) = DR2.Item("t5_J0012")
                        End If
                        If Not IsDBNull(DR2.Item("t5_J0013")) Then
                            wJISY(39) = DR2.Item("t5_J0013")
                        End If
                        If Not IsDBNull(DR2.Item("t5_J0014")) Then
                            wJISY(40) = DR2.Item("t5_J0014")
                        End If
                        If Not IsDBNull(DR2.Item("t5_J0015")) Then
                            wJISY(41) = DR2.Item("t5_J0015")
                        End If
                        If Not IsDBNull(DR2.Item("t5_J0017")) Then
                            wJISY(42) = DR2.Item("t5_J0017")
                        End If
                        If Not IsDBNull(DR2.Item("t5_J0018")) Then
                            wJISY(43) = DR2.Item("t5_J0018")
                        End If
                        If Not IsDBNull(DR2.Item("t5_J0019")) Then
                            wJISY(44) = DR2.Item("t5_J0019")
                        End If
                        ' The t6 block (DIV 44) fills slots 45 to 53, which ends the buffer apart
                        ' from the unused slot 54.
                        If Not IsDBNull(DR2.Item("t6_J0001")) Then
                            wJISY(45) = DR2.Item("t6_J0001")
                        End If
                        If Not IsDBNull(DR2.Item("t6_J0011")) Then
                            wJISY(46) = DR2.Item("t6_J0011")
                        End If
                        If Not IsDBNull(DR2.Item("t6_J0012")) Then
                            wJISY(47) = DR2.Item("t6_J0012")
                        End If
                        If Not IsDBNull(DR2.Item("t6_J0013")) Then
                            wJISY(48) = DR2.Item("t6_J0013")
                        End If
                        If Not IsDBNull(DR2.Item("t6_J0014")) Then
                            wJISY(49) = DR2.Item("t6_J0014")
                        End If
                        If Not IsDBNull(DR2.Item("t6_J0015")) Then
                            wJISY(50) = DR2.Item("t6_J0015")
                        End If
                        If Not IsDBNull(DR2.Item("t6_J0017")) Then
                            wJISY(51) = DR2.Item("t6_J0017")
                        End If
                        If Not IsDBNull(DR2.Item("t6_J0018")) Then
                            wJISY(52) = DR2.Item("t6_J0018")
                        End If
                        If Not IsDBNull(DR2.Item("t6_J0019")) Then
                            wJISY(53) = DR2.Item("t6_J0019")
                        End If
                    End If
                    ' The buffer is unpacked into named locals of the form wNJxxxx, where N is the
                    ' block number 1 to 6 (DIV 38+N). The formatting code below reads only these
                    ' locals, not wJISY directly.
                    Dim w1J0001 As String = wJISY(0)
                    Dim w2J0001 As String = wJISY(9)
                    Dim w3J0001 As String = wJISY(18)
                    Dim w4J0001 As String = wJISY(27)
                    Dim w5J0001 As String = wJISY(36)
                    Dim w6J0001 As String = wJISY(45)
                    Dim w1J0011 As String = wJISY(1)
                    Dim w2J0011 As String = wJISY(10)
                    Dim w3J0011 As String = wJISY(19)
                    Dim w4J0011 As String = wJISY(28)
                    Dim w5J0011 As String = wJISY(37)
                    Dim w6J0011 As String = wJISY(46)
                    Dim w1J0012 As String = wJISY(2)
                    Dim w2J0012 As String = wJISY(11)
                    Dim w3J0012 As String = wJISY(20)
                    Dim w4J0012 As String = wJISY(29)
                    Dim w5J0012 As String = wJISY(38)
                    Dim w6J0012 As String = wJISY(47)
                    Dim w1J0013 As String = wJISY(3)
                    Dim w2J0013 As String = wJISY(12)
                    Dim w3J0013 As String = wJISY(21)
                    Dim w4J0013 As String = wJISY(30)
                    Dim w5J0013 As String = wJISY(39)
                    Dim w6J0013 As String = wJISY(48)
                    Dim w1J0014 As String = wJISY(4)
                    Dim w2J0014 As String = wJISY(13)
                    Dim w3J0014 As String = wJISY(22)
                    Dim w4J0014 As String = wJISY(31)
                    Dim w5J0014 As String = wJISY(40)
                    Dim w6J0014 As String = wJISY(49)
                    Dim w1J0015 As String = wJISY(5)
                    Dim w2J0015 As String = wJISY(14)
                    Dim w3J0015 As String = wJISY(23)
                    Dim w4J0015 As String = wJISY(32)
                    Dim w5J0015 As String = wJISY(41)
                    Dim w6J0015 As String = wJISY(50)
                    Dim w1J0017 As String = wJISY(6)
                    Dim w2J0017 As String = wJISY(15)
                    Dim w3J0017 As String = wJISY(24)
                    Dim w4J0017 As String = wJISY(33)
                    Dim w5J0017 As String = wJISY(42)
                    Dim w6J0017 As String = wJISY(51)
                    Dim w1J0018 As String = wJISY(7)
                    Dim w2J0018 As String = wJISY(16)
                    Dim w3J0018 As String = wJISY(25)
                    Dim w4J0018 As String = wJISY(34)
                    Dim w5J0018 As String = wJISY(43)
                    Dim w6J0018 As String = wJISY(52)
                    Dim w1J0019 As String = wJISY(8)
                    Dim w2J0019 As String = wJISY(17)
                    Dim w3J0019 As String = wJISY(26)
                    Dim w4J0019 As String = wJISY(35)
                    Dim w5J0019 As String = wJISY(44)
                    Dim w6J0019 As String = wJISY(53)
                    ' OUTCNT is incremented before use, so each base row writes to a fresh column
                    ' one past the previous highest. The column that held the value before this
                    ' increment is not touched here.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps all existing columns. With ReDim Preserve only the last
                    ' dimension may change, so the field dimension must stay at 200, giving field
                    ' indices 0 to 200. Fields that this function does not assign in the new
                    ' column stay Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of NENDO; for example, a NENDO of 2021/03/31
                    ' gives "21".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(DR1.Item("tb1_NENDO")).ToString("yy")
                    ' Val turns the TCD into a number, and "00" pads it to at least two digits.
                    ' For example, 7 becomes "07", while 123 stays "123" because the format does
                    ' not truncate.
                    JISYFDW(1, OUTCNT) = Val(DR1.Item("tb1_TCD")).ToString("00")
                    ' HCD is padded the same way to at least three digits; for example, 12 becomes
                    ' "012".
                    JISYFDW(2, OUTCNT) = Val(DR1.Item("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "08" in every column this function writes.
                    JISYFDW(3, OUTCNT) = "08"
                    ' Field 4 is the date of the run in yyMMdd form, not a value from the
                    ' database.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Refer2 looks up the DIV column of 保険者マスタ for this HCD and TCD. Val converts
                    ' the result and "0" writes it with no padding. The EXISTS filter in the first
                    ' query ensures a matching 保険者マスタ row existed when the base rows were
                    ' selected.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR1.Item("tb1_HCD") & " and TCD=" & DR1.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with 84 spaces. The other fields up to 46 are not assigned
                    ' by this function.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' The J0001 text is right-padded with spaces until modString.LenB reports 10.
                    ' For example, a value where LenB reports 6 gets four spaces. A value already
                    ' at 10 or longer is kept unchanged, not truncated. Fields 47 to 53 hold this
                    ' name slot for DIV 38 to 44.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(DR1.Item("tb1_J0001")) < 10, DR1.Item("tb1_J0001") & New String(" ", 10 - modString.LenB(DR1.Item("tb1_J0001"))), DR1.Item("tb1_J0001"))
                    ' Each numeric field is a sign character followed by the absolute value padded
                    ' to twelve digits: "0" for zero or positive values, "-" for negative ones.
                    ' For example, 1234 becomes "0000000001234" and -56 becomes "-000000000056".
                    ' The format writes no decimal places, and more than twelve integer digits
                    ' lengthen the field rather than being cut. Fields 77 to 84 hold the DIV 38
                    ' values.
                    JISYFDW(77, OUTCNT) = If(DR1.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0011"))).ToString("000000000000"),
                                       "-" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(DR1.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0012"))).ToString("000000000000"),
                                       "-" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(DR1.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0013"))).ToString("000000000000"),
                                       "-" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(DR1.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0014"))).ToString("000000000000"),
                                       "-" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(DR1.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0015"))).ToString("000000000000"),
                                       "-" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become part of the integer. For example, 0.12345 becomes 12345 and is
                    ' written as "0000000012345". The sign test still uses the unscaled value.
                    JISYFDW(82, OUTCNT) = If(DR1.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0017") * 100000)).ToString("000000000000"),
                                       "-" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(DR1.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0018"))).ToString("000000000000"),
                                       "-" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(DR1.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0019"))).ToString("000000000000"),
                                       "-" & Math.Abs(Decimal.Parse(DR1.Item("tb1_J0019"))).ToString("000000000000"))
                    ' From here the six joined blocks follow the same layout as the DIV 38 row.
                    ' Block N puts its J0001 text in field 47+N and its eight numbers in fields
                    ' 77+8N to 84+8N. For block 1 that means field 48 and fields 85 to 92.
                    JISYFDW(48, OUTCNT) = If(modString.LenB(w1J0001) < 10, w1J0001 & New String(" ", 10 - modString.LenB(w1J0001)), w1J0001)
                    ' The wN values are strings, so ">= 0" and Decimal.Parse both convert from
                    ' text. A "0" default from the buffer initialisation becomes "0000000000000".
                    JISYFDW(85, OUTCNT) = If(w1J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0011)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w1J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(w1J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0012)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w1J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w1J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0013)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w1J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w1J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0014)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w1J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w1J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0015)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w1J0015)).ToString("000000000000"))
                    ' The same ×100000 scaling as field 82 is applied to the block 1 J0017 value.
                    ' Its slot has no "0" default in the buffer initialisation.
                    JISYFDW(90, OUTCNT) = If(w1J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0017 * 100000)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w1J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w1J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0018)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w1J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(w1J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0019)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w1J0019)).ToString("000000000000"))
                    ' Block 2 (DIV 40) uses field 49 for text and fields 93 to 100 for numbers,
                    ' following 77+8N with N = 2.
                    JISYFDW(49, OUTCNT) = If(modString.LenB(w2J0001) < 10, w2J0001 & New String(" ", 10 - modString.LenB(w2J0001)), w2J0001)
                    JISYFDW(93, OUTCNT) = If(w2J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0011)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w2J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w2J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0012)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w2J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(w2J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0013)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w2J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w2J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0014)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w2J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w2J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0015)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w2J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w2J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0017 * 100000)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w2J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w2J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0018)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w2J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(w2J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0019)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w2J0019)).ToString("000000000000"))
                    ' Block 3 (DIV 41) uses field 50 for text and fields 101 to 108 for numbers.
                    JISYFDW(50, OUTCNT) = If(modString.LenB(w3J0001) < 10, w3J0001 & New String(" ", 10 - modString.LenB(w3J0001)), w3J0001)
                    JISYFDW(101, OUTCNT) = If(w3J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0011)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w3J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(w3J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0012)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w3J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(w3J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0013)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w3J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(w3J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0014)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w3J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(w3J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0015)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w3J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(w3J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0017 * 100000)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w3J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(w3J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0018)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w3J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(w3J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0019)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w3J0019)).ToString("000000000000"))
                    ' Block 4 (DIV 42) uses field 51 for text and fields 109 to 116 for numbers.
                    JISYFDW(51, OUTCNT) = If(modString.LenB(w4J0001) < 10, w4J0001 & New String(" ", 10 - modString.LenB(w4J0001)), w4J0001)
                    JISYFDW(109, OUTCNT) = If(w4J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0011)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w4J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(w4J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0012)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w4J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(w4J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0013)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w4J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(w4J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0014)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w4J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(w4J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0015)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w4J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(w4J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0017 * 100000)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w4J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(w4J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0018)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w4J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(w4J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0019)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w4J0019)).ToString("000000000000"))
                    ' Block 5 (DIV 43) uses field 52 for text and fields 117 to 124 for numbers.
                    JISYFDW(52, OUTCNT) = If(modString.LenB(w5J0001) < 10, w5J0001 & New String(" ", 10 - modString.LenB(w5J0001)), w5J0001)
                    JISYFDW(117, OUTCNT) = If(w5J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0011)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w5J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(w5J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0012)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w5J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(w5J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0013)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w5J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(w5J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0014)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w5J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(w5J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0015)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w5J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(w5J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0017 * 100000)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w5J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(w5J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0018)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w5J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(w5J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0019)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w5J0019)).ToString("000000000000"))
                    ' Block 6 (DIV 44) uses field 53 for text and fields 125 to 132 for numbers.
                    ' Field 132 is the highest index this function writes; fields 133 to 200 are
                    ' left unset.
                    JISYFDW(53, OUTCNT) = If(modString.LenB(w6J0001) < 10, w6J0001 & New String(" ", 10 - modString.LenB(w6J0001)), w6J0001)
                    JISYFDW(125, OUTCNT) = If(w6J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0011)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w6J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(w6J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0012)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w6J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(w6J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0013)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w6J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(w6J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0014)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w6J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(w6J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0015)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w6J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(w6J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0017 * 100000)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w6J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(w6J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0018)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w6J0018)).ToString("000000000000"))
                    ' This is the last field of the column. The loop then moves to the next DR1
                    ' row, and each iteration repeats the second query and appends one more
                    ' column.
                    JISYFDW(132, OUTCNT) = If(w6J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0019)).ToString("000000000000"),
                                         "-" & Math.Abs(Decimal.Parse(w6J0019)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' Any failure, whether from a query, a conversion or a parse, is rethrown with the
            ' function name prepended to the message and the original kept as the inner exception.
            ' Columns appended before the failure remain in JISYFDW, and OUTCNT stays advanced.
            Throw New Exception("DJOY07011F08 " & ex.Message, ex)
        Finally
            ' Disposal runs on both success and failure. DR2 is released first because it was
            ' opened while DR1 was still being read.
            If DR2 IsNot Nothing Then DR2.Dispose()
            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try
        ' This assignment is reached only when the Try block exits normally, since the Catch
        ' always throws.
        DJOY07011F08 = True
    End Function
End Class
