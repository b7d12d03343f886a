' Reads yearly rows with DIV 46 from JISY08F121 for one prefecture code and a year range, and
' turns each one into a fixed-width output row of the shared two-dimensional string array JISYFDW.
' For each of these main rows, a second query fetches the six related rows with DIV 47 to 52 for
' the same NENDO, TCD and HCD. The J0001 text and eight amounts of all seven records are written
' into numbered fields. OUTCNT is increased before each row is written, so rows are appended after
' whatever the caller already placed there. ToNumericLiteral6 turns the code arguments into SQL
' number literals.
Option Explicit On
Option Strict Off

Imports System
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

#Region "データ取込"
    ''' <summary>
    ''' Returns True whenever it completes normally. Any failure inside the Try is thrown again with
    ''' the method name in front, so False never reaches a caller. The year arguments are compared
    ''' as quoted strings in BETWEEN. The prefecture and insurer codes must parse as whole numbers.
    ''' An empty insurer code means every insurer of the prefecture. Rows already appended before a
    ''' failure stay in JISYFDW and OUTCNT, including the half-filled row being written when the
    ''' failure happened.
    ''' </summary>
    Public Function DJOY07011F10(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' VB names ignore case, so every StrSql below is this same local variable.
        Dim strSQL As String
        Dim WW_DR As OdbcDataReader = Nothing
        Dim WW_DR2 As OdbcDataReader = Nothing
        ' Rebuilt from empty for every main row, so it never carries text over from the previous
        ' row.
        Dim WW_Sql2 As String = ""

        'SQL生成
        StrSql = "Select "
        ' The tb1_ aliases are the names the loop reads back through WW_DR.Item, so renaming one
        ' here means renaming it there too.
        StrSql &= " tb1.NENDO As tb1_NENDO"
        StrSql &= ", tb1.TCD As tb1_TCD"
        StrSql &= ", tb1.HCD As tb1_HCD"
        StrSql &= ", tb1.J0001 As tb1_J0001"
        StrSql &= ", tb1.J0011 As tb1_J0011"
        StrSql &= ", tb1.J0012 As tb1_J0012"
        StrSql &= ", tb1.J0013 As tb1_J0013"
        StrSql &= ", tb1.J0014 As tb1_J0014"
        StrSql &= ", tb1.J0015 As tb1_J0015"
        StrSql &= ", tb1.J0017 As tb1_J0017"
        StrSql &= ", tb1.J0018 As tb1_J0018"
        StrSql &= ", tb1.J0019 As tb1_J0019"

        ' NENDO, TCD and HCD are listed a second time under the same aliases. Both copies hold the
        ' same column value, so a read by alias gets the same result whichever copy is matched.
        StrSql &= ", tb1.NENDO  As tb1_NENDO "
        StrSql &= ", tb1.TCD  As tb1_TCD "
        StrSql &= ", tb1.HCD  As tb1_HCD "
        ' Only the DIV 46 rows are selected here. Their DIV 47 to 52 companions are fetched per
        ' row in the loop.
        StrSql &= " from JISY08F121 As tb1 "
        '保険者番号（開始から終了まで）指定がない時
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row is kept only when four things hold: its insurer exists in 保険者マスタ for the same
            ' TCD, its 報告マスタ J_FPD is 1, and its HCD is none of 901 to 914 compared as text. If
            ' 報告マスタ has no row for the pair, the scalar subquery yields NULL, the comparison is
            ' not true, and the row is dropped. Doubling single quotes keeps a year string such as
            ' 2020' inside its literal.
            StrSql &= " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and   tb1.TCD=" & ToNumericLiteral6(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                " and   tb1.DIV=46" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

            '保険者番号（開始から終了まで）指定がある時
        Else
            ' Same filter, narrowed to one insurer. ToNumericLiteral6 runs here, before the Try,
            ' so a non-numeric code surfaces as its own ArgumentException without the method-name
            ' prefix.
            StrSql &= " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and   tb1.TCD=" & ToNumericLiteral6(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                "  and   tb1.HCD=" & ToNumericLiteral6(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                " and   tb1.DIV=46" &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07011F10 = False
        Try
            ' The main reader stays open for the whole loop while a second reader is opened per
            ' row on the same dbj object.
            WW_DR = dbj.ExecuteSql2(StrSql)

            ' With no matching rows, nothing is appended, OUTCNT is unchanged, and the method
            ' still returns True.
            If WW_DR.HasRows = True Then

                ' One output row is appended per main row, in the order the query returns them.
                ' The query has no ORDER BY.
                Do Until WW_DR.Read = False
                    ' The NENDO value is converted implicitly to Date so it can be written back in
                    ' a fixed yyyy/MM/dd form in the second query. The slash in that format is the
                    ' current culture's date separator.
                    Dim dateNENDO As Date = WW_DR.Item("tb1_NENDO")
                    WW_Sql2 = ""
                    WW_Sql2 = WW_Sql2 & "SELECT "
                    ' Each alias contributes the same nine columns in the same order: J0001, J0011
                    ' to J0015, J0017, J0018, J0019. The aryJ layout below depends on that order.
                    WW_Sql2 = WW_Sql2 & "t1.J0001 As t1_J0001"
                    WW_Sql2 = WW_Sql2 & ",t1.J0011 As t1_J0011"
                    WW_Sql2 = WW_Sql2 & ",t1.J0012 As t1_J0012"
                    WW_Sql2 = WW_Sql2 & ",t1.J0013 As t1_J0013"
                    WW_Sql2 = WW_Sql2 & ",t1.J0014 As t1_J0014"
                    WW_Sql2 = WW_Sql2 & ",t1.J0015 As t1_J0015"
                    WW_Sql2 = WW_Sql2 & ",t1.J0017 As t1_J0017"
                    WW_Sql2 = WW_Sql2 & ",t1.J0018 As t1_J0018"
                    WW_Sql2 = WW_Sql2 & ",t1.J0019 As t1_J0019"
                    WW_Sql2 = WW_Sql2 & ",t2.J0001 As t2_J0001"
                    WW_Sql2 = WW_Sql2 & ",t2.J0011 As t2_J0011"
                    WW_Sql2 = WW_Sql2 & ",t2.J0012 As t2_J0012"
                    WW_Sql2 = WW_Sql2 & ",t2.J0013 As t2_J0013"
                    WW_Sql2 = WW_Sql2 & ",t2.J0014 As t2_J0014"
                    WW_Sql2 = WW_Sql2 & ",t2.J0015 As t2_J0015"
                    WW_Sql2 = WW_Sql2 & ",t2.J0017 As t2_J0017"
                    WW_Sql2 = WW_Sql2 & ",t2.J0018 As t2_J0018"
                    WW_Sql2 = WW_Sql2 & ",t2.J0019 As t2_J0019"
                    WW_Sql2 = WW_Sql2 & ",t3.J0001 As t3_J0001"
                    WW_Sql2 = WW_Sql2 & ",t3.J0011 As t3_J0011"
                    WW_Sql2 = WW_Sql2 & ",t3.J0012 As t3_J0012"
                    WW_Sql2 = WW_Sql2 & ",t3.J0013 As t3_J0013"
                    WW_Sql2 = WW_Sql2 & ",t3.J0014 As t3_J0014"
                    WW_Sql2 = WW_Sql2 & ",t3.J0015 As t3_J0015"
                    WW_Sql2 = WW_Sql2 & ",t3.J0017 As t3_J0017"
                    WW_Sql2 = WW_Sql2 & ",t3.J0018 As t3_J0018"
                    WW_Sql2 = WW_Sql2 & ",t3.J0019 As t3_J0019"
                    WW_Sql2 = WW_Sql2 & ",t4.J0001 As t4_J0001"
                    WW_Sql2 = WW_Sql2 & ",t4.J0011 As t4_J0011"
                    WW_Sql2 = WW_Sql2 & ",t4.J0012 As t4_J0012"
                    WW_Sql2 = WW_Sql2 & ",t4.J0013 As t4_J0013"
                    WW_Sql2 = WW_Sql2 & ",t4.J0014 As t4_J0014"
                    WW_Sql2 = WW_Sql2 & ",t4.J0015 As t4_J0015"
                    WW_Sql2 = WW_Sql2 & ",t4.J0017 As t4_J0017"
                    WW_Sql2 = WW_Sql2 & ",t4.J0018 As t4_J0018"
                    WW_Sql2 = WW_Sql2 & ",t4.J0019 As t4_J0019"
                    WW_Sql2 = WW_Sql2 & ",t5.J0001 As t5_J0001"
                    WW_Sql2 = WW_Sql2 & ",t5.J0011 As t5_J0011"
                    WW_Sql2 = WW_Sql2 & ",t5.J0012 As t5_J0012"
                    WW_Sql2 = WW_Sql2 & ",t5.J0013 As t5_J0013"
                    WW_Sql2 = WW_Sql2 & ",t5.J0014 As t5_J0014"
                    WW_Sql2 = WW_Sql2 & ",t5.J0015 As t5_J0015"
                    WW_Sql2 = WW_Sql2 & ",t5.J0017 As t5_J0017"
                    WW_Sql2 = WW_Sql2 & ",t5.J0018 As t5_J0018"
                    WW_Sql2 = WW_Sql2 & ",t5.J0019 As t5_J0019"
                    WW_Sql2 = WW_Sql2 & ",t6.J0001 As t6_J0001"
                    WW_Sql2 = WW_Sql2 & ",t6.J0011 As t6_J0011"
                    WW_Sql2 = WW_Sql2 & ",t6.J0012 As t6_J0012"
                    WW_Sql2 = WW_Sql2 & ",t6.J0013 As t6_J0013"
                    WW_Sql2 = WW_Sql2 & ",t6.J0014 As t6_J0014"
                    WW_Sql2 = WW_Sql2 & ",t6.J0015 As t6_J0015"
                    WW_Sql2 = WW_Sql2 & ",t6.J0017 As t6_J0017"
                    WW_Sql2 = WW_Sql2 & ",t6.J0018 As t6_J0018"
                    WW_Sql2 = WW_Sql2 & ",t6.J0019 As t6_J0019"
                    ' All six aliases read the same table. Which DIV each stands for is fixed only
                    ' by the last WHERE line.
                    WW_Sql2 = WW_Sql2 & " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6"
                    ' Six self-joins of JISY08F121 on the same NENDO, TCD and HCD as the main row,
                    ' one alias per DIV. These are inner joins, so if any one of the six DIV rows
                    ' is missing for that year and insurer, the query returns no row at all and
                    ' every aryJ element keeps its start value ("0" for the amounts).
                    WW_Sql2 = WW_Sql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD " &
                                        "AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD " &
                                        "AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD " &
                                        "AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD " &
                                        "AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD " &
                                        "AND  " &
                                        "t1.NENDO='" & dateNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & WW_DR.Item("tb1_TCD") & " AND t1.HCD=" & WW_DR.Item("tb1_HCD")
                    ' Alias tN is tied to DIV N+46, so t1 is DIV 47 and t6 is DIV 52. The TCD and
                    ' HCD of the main row go in unquoted as numbers.
                    WW_Sql2 = WW_Sql2 & " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"
                    ' Disposing the previous row's reader first means at most one inner reader is
                    ' open beside WW_DR.
                    If WW_DR2 IsNot Nothing Then WW_DR2.Dispose()
                    WW_DR2 = dbj.ExecuteSql2(WW_Sql2)

                    ' Bound 54 gives 55 elements, and element 54 is never filled. A value's slot
                    ' is (alias number − 1) × 9 + its column position from 0 to 8. For example,
                    ' t3.J0013 goes to 2 × 9 + 3 = 21.
                    Dim aryJ(54) As String
                    ' The list skips the J0001 slots 0, 9, 18, 27, 36 and 45, and the J0017 slots
                    ' 6, 15, 24, 33, 42 and 51, so those start as Nothing rather than "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        aryJ(k) = "0"
                    Next
                    ' Only the first joined row is read. Any further rows for the same NENDO, TCD
                    ' and HCD are ignored.
                    If WW_DR2.HasRows = True Then
                        WW_DR2.Read()
                        ' A NULL column leaves its element at its start value, not an empty string.
                        If IsDBNull(WW_DR2.Item("t1_J0001")) = False Then
                            ' Non-string column values are converted to their string form here and
                            ' parsed back to numbers when written out.
                            aryJ(0) = CType(WW_DR2.Item("t1_J0001"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t1_J0011")) = False Then
                            aryJ(1) = CType(WW_DR2.Item("t1_J0011"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t1_J0012")) = False Then
                            aryJ(2) = CType(WW_DR2.Item("t1_J0012"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t1_J0013")) = False Then
                            aryJ(3) = CType(WW_DR2.Item("t1_J0013"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t1_J0014")) = False Then
                            aryJ(4) = CType(WW_DR2.Item("t1_J0014"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t1_J0015")) = False Then
                            aryJ(5) = CType(WW_DR2.Item("t1_J0015"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t1_J0017")) = False Then
                            aryJ(6) = CType(WW_DR2.Item("t1_J0017"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t1_J0018")) = False Then
                            aryJ(7) = CType(WW_DR2.Item("t1_J0018"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t1_J0019")) = False Then
                            aryJ(8) = CType(WW_DR2.Item("t1_J0019"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0001")) = False Then
                            aryJ(9) = CType(WW_DR2.Item("t2_J0001"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0011")) = False Then
                            aryJ(10) = CType(WW_DR2.Item("t2_J0011"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0012")) = False Then
                            aryJ(11) = CType(WW_DR2.Item("t2_J0012"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0013")) = False Then
                            aryJ(12) = CType(WW_DR2.Item("t2_J0013"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0014")) = False Then
                            aryJ(13) = CType(WW_DR2.Item("t2_J0014"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0015")) = False Then
                            aryJ(14) = CType(WW_DR2.Item("t2_J0015"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0017")) = False Then
                            aryJ(15) = CType(WW_DR2.Item("t2_J0017"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0018")) = False Then
                            aryJ(16) = CType(WW_DR2.Item("t2_J0018"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t2_J0019")) = False Then
                            aryJ(17) = CType(WW_DR2.Item("t2_J0019"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0001")) = False Then
                            aryJ(18) = CType(WW_DR2.Item("t3_J0001"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0011")) = False Then
                            aryJ(19) = CType(WW_DR2.Item("t3_J0011"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0012")) = False Then
                            aryJ(20) = CType(WW_DR2.Item("t3_J0012"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0013")) = False Then
                            aryJ(21) = CType(WW_DR2.Item("t3_J0013"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0014")) = False Then
                            aryJ(22) = CType(WW_DR2.Item("t3_J0014"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0015")) = False Then
                            aryJ(23) = CType(WW_DR2.Item("t3_J0015"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0017")) = False Then
                            aryJ(24) = CType(WW_DR2.Item("t3_J0017"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0018")) = False Then
                            aryJ(25) = CType(WW_DR2.Item("t3_J0018"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t3_J0019")) = False Then
                            aryJ(26) = CType(WW_DR2.Item("t3_J0019"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0001")) = False Then
                            aryJ(27) = CType(WW_DR2.Item("t4_J0001"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0011")) = False Then
                            aryJ(28) = CType(WW_DR2.Item("t4_J0011"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0012")) = False Then
                            aryJ(29) = CType(WW_DR2.Item("t4_J0012"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0013")) = False Then
                            aryJ(30) = CType(WW_DR2.Item("t4_J0013"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0014")) = False Then
                            aryJ(31) = CType(WW_DR2.Item("t4_J0014"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0015")) = False Then
                            aryJ(32) = CType(WW_DR2.Item("t4_J0015"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0017")) = False Then
                            aryJ(33) = CType(WW_DR2.Item("t4_J0017"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0018")) = False Then
                            aryJ(34) = CType(WW_DR2.Item("t4_J0018"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t4_J0019")) = False Then
                            aryJ(35) = CType(WW_DR2.Item("t4_J0019"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0001")) = False Then
                            aryJ(36) = CType(WW_DR2.Item("t5_J0001"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0011")) = False Then
                            aryJ(37) = CType(WW_DR2.Item("t5_J0011"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0012")) = False Then
                            aryJ(38) = CType(WW_DR2.Item("t5_J0012"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0013")) = False Then
                            aryJ(39) = CType(WW_DR2.Item("t5_J0013"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0014")) = False Then
                            aryJ(40) = CType(WW_DR2.Item("t5_J0014"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0015")) = False Then
                            aryJ(41) = CType(WW_DR2.Item("t5_J0015"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0017")) = False Then
                            aryJ(42) = CType(WW_DR2.Item("t5_J0017"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0018")) = False Then
                            aryJ(43) = CType(WW_DR2.Item("t5_J0018"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t5_J0019")) = False Then
                            aryJ(44) = CType(WW_DR2.Item("t5_J0019"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0001")) = False Then
                            aryJ(45) = CType(WW_DR2.Item("t6_J0001"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0011")) = False Then
                            aryJ(46) = CType(WW_DR2.Item("t6_J0011"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0012")) = False Then
                            aryJ(47) = CType(WW_DR2.Item("t6_J0012"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0013")) = False Then
                            aryJ(48) = CType(WW_DR2.Item("t6_J0013"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0014")) = False Then
                            aryJ(49) = CType(WW_DR2.Item("t6_J0014"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0015")) = False Then
                            aryJ(50) = CType(WW_DR2.Item("t6_J0015"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0017")) = False Then
                            aryJ(51) = CType(WW_DR2.Item("t6_J0017"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0018")) = False Then
                            aryJ(52) = CType(WW_DR2.Item("t6_J0018"), String)
                        End If
                        If IsDBNull(WW_DR2.Item("t6_J0019")) = False Then
                            aryJ(53) = CType(WW_DR2.Item("t6_J0019"), String)
                        End If
                    End If
                    ' Regroups the slots by column across the six DIVs: st(6 × c + n) holds column
                    ' position c of alias n. For example, st20 = 6 × 3 + 2 is aryJ(12), which is
                    ' t2.J0013.
                    Dim st1 As String = aryJ(0)
                    Dim st2 As String = aryJ(9)
                    Dim st3 As String = aryJ(18)
                    Dim st4 As String = aryJ(27)
                    Dim st5 As String = aryJ(36)
                    Dim st6 As String = aryJ(45)
                    Dim st7 As String = aryJ(1)
                    Dim st8 As String = aryJ(10)
                    Dim st9 As String = aryJ(19)
                    Dim st10 As String = aryJ(28)
                    Dim st11 As String = aryJ(37)
                    Dim st12 As String = aryJ(46)
                    Dim st13 As String = aryJ(2)
                    Dim st14 As String = aryJ(11)
                    Dim st15 As String = aryJ(20)
                    Dim st16 As String = aryJ(29)
                    Dim st17 As String = aryJ(38)
                    Dim st18 As String = aryJ(47)
                    Dim st19 As String = aryJ(3)
                    Dim st20 As String = aryJ(12)
                    Dim st21 As String = aryJ(21)
                    Dim st22 As String = aryJ(30)
                    Dim st23 As String = aryJ(39)
                    Dim st24 As String = aryJ(48)
                    Dim st25 As String = aryJ(4)
                    Dim st26 As String = aryJ(13)
                    Dim st27 As String = aryJ(22)
                    Dim st28 As String = aryJ(31)
                    Dim st29 As String = aryJ(40)
                    Dim st30 As String = aryJ(49)
                    Dim st31 As String = aryJ(5)
                    Dim st32 As String = aryJ(14)
                    Dim st33 As String = aryJ(23)
                    Dim st34 As String = aryJ(32)
                    Dim st35 As String = aryJ(41)
                    Dim st36 As String = aryJ(50)
                    ' st37 to st42 are the J0017 values of DIV 47 to 52. Each is multiplied by
                    ' 100000 when written.
                    Dim st37 As String = aryJ(6)
                    Dim st38 As String = aryJ(15)
                    Dim st39 As String = aryJ(24)
                    Dim st40 As String = aryJ(33)
                    Dim st41 As String = aryJ(42)
                    Dim st42 As String = aryJ(51)
                    Dim st43 As String = aryJ(7)
                    Dim st44 As String = aryJ(16)
                    Dim st45 As String = aryJ(25)
                    Dim st46 As String = aryJ(34)
                    Dim st47 As String = aryJ(43)
                    Dim st48 As String = aryJ(52)
                    Dim st49 As String = aryJ(8)
                    Dim st50 As String = aryJ(17)
                    Dim st51 As String = aryJ(26)
                    Dim st52 As String = aryJ(35)
                    Dim st53 As String = aryJ(44)
                    Dim st54 As String = aryJ(53)


                    ' Incremented before any field is set, so the first appended row lands at
                    ' OUTCNT + 1. If the caller starts from 0, index 0 of the second dimension
                    ' stays unused.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the field bound must
                    ' stay 200 on every call or the existing rows are lost. Each call copies the
                    ' whole array once.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year is kept. A NENDO of 2023/04/01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(WW_DR.Item("tb1_NENDO")).ToString("yy")
                    ' Val keeps the leading number, and the format pads it with zeros: a TCD of 7
                    ' gives "07", and an HCD of 45 gives "045" below.
                    JISYFDW(1, OUTCNT) = Val(WW_DR.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(WW_DR.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "10"                                               'JCDつねに"10"
                    ' Taken from the system clock for each row, not from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup filters 保険者マスタ on HCD and TCD, and "0" rounds the
                    ' result to a whole number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & WW_DR.Item("tb1_HCD") & " and TCD=" & WW_DR.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with blanks. Fields 47 to 53 hold the J0001 text of the
                    ' seven records (DIV 46, then 47 to 52). Fields 77 to 132 hold eight amounts
                    ' per record in blocks of eight, so record r starts at 77 + 8 × (r − 1).
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)


                    '１件目
                    JISYFDW(47, OUTCNT) = If(modString.LenB(WW_DR.Item("tb1_J0001")) < 10,
                                WW_DR.Item("tb1_J0001") & New String(" "c, 10 - (modString.LenB(WW_DR.Item("tb1_J0001")))), WW_DR.Item("tb1_J0001"))

                    ' Field 47 above is padded with spaces until modString.LenB reaches 10. A
                    ' value already 10 or longer is kept as is, not cut. Each amount becomes a
                    ' sign character ("0" for zero or more, "-" for less) and twelve zero-padded
                    ' digits of the absolute value: −1234 gives "-000000001234", and 567 gives
                    ' "0000000000567". A value of 10^12 or more yields extra digits, because the
                    ' format does not cut them.
                    JISYFDW(77, OUTCNT) = If(WW_DR.Item("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0011"))).ToString("000000000000"),
                                                                           "-" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0011"))).ToString("000000000000"))

                    ' The column value is converted implicitly to a string for Decimal.Parse,
                    ' which reads it in the current culture.
                    JISYFDW(78, OUTCNT) = If(WW_DR.Item("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0012"))).ToString("000000000000"),
                                                                 "-" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0012"))).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If(WW_DR.Item("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0013"))).ToString("000000000000"),
                                                                 "-" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0013"))).ToString("000000000000"))

                    JISYFDW(80, OUTCNT) = If(WW_DR.Item("tb1_J0014") >= 0, "0" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0014"))).ToString("000000000000"),
                                                                 "-" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0014"))).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If(WW_DR.Item("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0015"))).ToString("000000000000"),
                                                                           "-" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0015"))).ToString("000000000000"))

                    ' J0017 is scaled by 100000 before formatting, so 0.25 becomes 25000 and is
                    ' written "0000000025000". Any fraction left after scaling is rounded away by
                    ' the whole-number format.
                    JISYFDW(82, OUTCNT) = If(WW_DR.Item("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0017") * 100000)).ToString("000000000000"),
                                                                           "-" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0017") * 100000)).ToString("000000000000"))

                    JISYFDW(83, OUTCNT) = If(WW_DR.Item("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0018"))).ToString("000000000000"),
                                                                           "-" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0018"))).ToString("000000000000"))

                    ' Field 84 closes the DIV 46 block of eight amounts, which runs from 77 to 84.
                    JISYFDW(84, OUTCNT) = If(WW_DR.Item("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0019"))).ToString("000000000000"),
                                                                           "-" & System.Math.Abs(Decimal.Parse(WW_DR.Item("tb1_J0019"))).ToString("000000000000"))

                    '２件目
                    JISYFDW(48, OUTCNT) = If(modString.LenB(st1) < 10,
                                st1 & New String(" "c, 10 - (modString.LenB(st1))), st1)

                    ' An amount from a missing joined row or a NULL column is still "0" here and
                    ' is written as zero.
                    JISYFDW(85, OUTCNT) = If(CType(st7, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st7)).ToString("000000000000"),
                                                                 "-" & System.Math.Abs(Decimal.Parse(st7)).ToString("000000000000"))

                    ' Record 2 is the DIV 47 row (alias t1). Its J0001 text is st1 in field 48 and
                    ' its amounts fill fields 85 to 92 in column order. This line writes J0012.
                    JISYFDW(86, OUTCNT) = If(CType(st13, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st13)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st13)).ToString("000000000000"))

                    JISYFDW(87, OUTCNT) = If(CType(st19, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st19)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st19)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If(CType(st25, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st25)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st25)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If(CType(st31, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st31)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st31)).ToString("000000000000"))

                    ' The string is converted to Double, multiplied, and turned back into a string
                    ' for Decimal.Parse. For "0.5" the chain gives 50000 and the output
                    ' "0000000050000".
                    JISYFDW(90, OUTCNT) = If(CType(st37, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(CType(st37, Double) * 100000)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(CType(st37, Double) * 100000)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(CType(st43, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st43)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st43)).ToString("000000000000"))
                    ' Field 92 is the last of record 2's block, 85 + 7.
                    JISYFDW(92, OUTCNT) = If(CType(st49, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st49)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st49)).ToString("000000000000"))

                    '３件目
                    JISYFDW(49, OUTCNT) = If(modString.LenB(st2) < 10,
                                st2 & New String(" "c, 10 - (modString.LenB(st2))), st2)

                    ' Record 3 is DIV 48 (alias t2): text st2 in field 49, amounts st8 to st50 in
                    ' steps of six, written to fields 93 to 100.
                    JISYFDW(93, OUTCNT) = If(CType(st8, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st8)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st8)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CType(st14, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st14)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st14)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CType(st20, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st20)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st20)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CType(st26, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st26)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st26)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CType(st32, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st32)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st32)).ToString("000000000000"))
                    ' Same ×100000 scaling for the J0017 value of DIV 48.
                    JISYFDW(98, OUTCNT) = If(CType(st38, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(CType(st38, Double) * 100000)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(CType(st38, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CType(st44, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st44)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st44)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CType(st50, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st50)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st50)).ToString("000000000000"))

                    '４件目
                    JISYFDW(50, OUTCNT) = If(modString.LenB(st3) < 10,
                                st3 & New String(" "c, 10 - (modString.LenB(st3))), st3)

                    ' Record 4 is DIV 49 (alias t3): text in field 50, amounts in fields 101 to
                    ' 108, which is 77 + 8 × 3.
                    JISYFDW(101, OUTCNT) = If(CType(st9, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st9)).ToString("000000000000"),
                                                                  "-" & System.Math.Abs(Decimal.Parse(st9)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CType(st15, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st15)).ToString("000000000000"),
                                                                   "-" & System.Math.Abs(Decimal.Parse(st15)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CType(st21, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st21)).ToString("000000000000"),
                                                                   "-" & System.Math.Abs(Decimal.Parse(st21)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CType(st27, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st27)).ToString("000000000000"),
                                                                   "-" & System.Math.Abs(Decimal.Parse(st27)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CType(st33, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st33)).ToString("000000000000"),
                                                                   "-" & System.Math.Abs(Decimal.Parse(st33)).ToString("000000000000"))
                    ' Same ×100000 scaling for the J0017 value of DIV 49.
                    JISYFDW(106, OUTCNT) = If(CType(st39, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(CType(st39, Double) * 100000)).ToString("000000000000"),
                                                                   "-" & System.Math.Abs(Decimal.Parse(CType(st39, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CType(st45, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st45)).ToString("000000000000"),
                                                                   "-" & System.Math.Abs(Decimal.Parse(st45)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CType(st51, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st51)).ToString("000000000000"),
                                                                   "-" & System.Math.Abs(Decimal.Parse(st51)).ToString("000000000000"))

                    '５件目
                    JISYFDW(51, OUTCNT) = If(modString.LenB(st4) < 10,
                                st4 & New String(" "c, 10 - (modString.LenB(st4))), st4)

                    ' Record 5 is DIV 50 (alias t4): text in field 51, amounts in fields 109 to
                    ' 116.
                    JISYFDW(109, OUTCNT) = If(CType(st10, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st10)).ToString("000000000000"),
                                                                    "-" & System.Math.Abs(Decimal.Parse(st10)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CType(st16, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st16)).ToString("000000000000"),
                                                                    "-" & System.Math.Abs(Decimal.Parse(st16)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CType(st22, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st22)).ToString("000000000000"),
                                                                    "-" & System.Math.Abs(Decimal.Parse(st22)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CType(st28, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st28)).ToString("000000000000"),
                                                                    "-" & System.Math.Abs(Decimal.Parse(st28)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CType(st34, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st34)).ToString("000000000000"),
                                                                    "-" & System.Math.Abs(Decimal.Parse(st34)).ToString("000000000000"))
                    ' Same ×100000 scaling for the J0017 value of DIV 50.
                    JISYFDW(114, OUTCNT) = If(CType(st40, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(CType(st40, Double) * 100000)).ToString("000000000000"),
                                                                    "-" & System.Math.Abs(Decimal.Parse(CType(st40, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CType(st46, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st46)).ToString("000000000000"),
                                                                    "-" & System.Math.Abs(Decimal.Parse(st46)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CType(st52, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st52)).ToString("000000000000"),
                                                                    "-" & System.Math.Abs(Decimal.Parse(st52)).ToString("000000000000"))

                    '６件目
                    JISYFDW(52, OUTCNT) = If(modString.LenB(st5) < 10,
                                st5 & New String(" "c, 10 - (modString.LenB(st5))), st5)

                    ' Record 6 is DIV 51 (alias t5): text in field 52, amounts in fields 117 to
                    ' 124.
                    JISYFDW(117, OUTCNT) = If(CType(st11, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st11)).ToString("000000000000"),
                                             "-" & System.Math.Abs(Decimal.Parse(st11)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CType(st17, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st17)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st17)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CType(st23, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st23)).ToString("000000000000"),
                                                              "-" & System.Math.Abs(Decimal.Parse(st23)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CType(st29, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st29)).ToString("000000000000"),
                                                              "-" & System.Math.Abs(Decimal.Parse(st29)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CType(st35, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st35)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st35)).ToString("000000000000"))
                    ' Same ×100000 scaling for the J0017 value of DIV 51.
                    JISYFDW(122, OUTCNT) = If(CType(st41, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(CType(st41, Double) * 100000)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(CType(st41, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CType(st47, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st47)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st47)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CType(st53, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st53)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st53)).ToString("000000000000"))

                    '７件目
                    JISYFDW(53, OUTCNT) = If(modString.LenB(st6) < 10,
                                st6 & New String(" "c, 10 - (modString.LenB(st6))), st6)

                    ' Record 7 is DIV 52 (alias t6): text in field 53, amounts in fields 125 to
                    ' 132.
                    JISYFDW(125, OUTCNT) = If(CType(st12, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st12)).ToString("000000000000"),
                                             "-" & System.Math.Abs(Decimal.Parse(st12)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CType(st18, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st18)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st18)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CType(st24, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st24)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st24)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CType(st30, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st30)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st30)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CType(st36, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st36)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st36)).ToString("000000000000"))
                    ' Same ×100000 scaling for the J0017 value of DIV 52.
                    JISYFDW(130, OUTCNT) = If(CType(st42, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(CType(st42, Double) * 100000)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(CType(st42, Double) * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CType(st48, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st48)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st48)).ToString("000000000000"))
                    ' Field 132 is the last one set here. Fields 7 to 46, 54 to 76 and 133 to 200
                    ' of the new row are not assigned by this method.
                    JISYFDW(132, OUTCNT) = If(CType(st54, Double) >= 0, "0" & System.Math.Abs(Decimal.Parse(st54)).ToString("000000000000"),
                                                               "-" & System.Math.Abs(Decimal.Parse(st54)).ToString("000000000000"))

                    '******************************************************************************************************************************************************************************

                Loop
            End If

            ' Leaves the Try normally. The Finally block still runs before the function value is
            ' set to True.
            Exit Try

        Catch ex As Exception
            ' Keeps the original exception as the inner exception and adds the method name to the
            ' message, so callers see where the failure came from.
            Throw New Exception("DJOY07011F10 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the main one. Both checks allow for a failure
            ' that happens before either reader was assigned.
            If WW_DR2 IsNot Nothing Then WW_DR2.Dispose()
            If WW_DR IsNot Nothing Then
                WW_DR.Dispose()
            End If
        End Try

        ' Reached only when the loop ran to the end, or when there were no rows.
        DJOY07011F10 = True
    End Function

    ''' <summary>
    ''' Turns a code string into a bare number for SQL text. Leading or trailing blanks and a
    ''' leading sign are accepted, and leading zeros are dropped: " 013" gives "13" and "-5" gives
    ''' "-5". An empty, fractional or non-numeric string, or one beyond the Long range, throws
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function ToNumericLiteral6(value As String) As String
        Dim number As Long
        ' The invariant culture keeps the accepted sign and digit characters the same on every
        ' machine.
        If Not Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, number) Then
            Throw New ArgumentException("数値ではありません: " & value)
        End If
        ' Formats with the invariant culture, so the literal never picks up culture-specific
        ' characters.
        Return number.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region

End Class
