' Builds fixed-width output rows from table JISY08F121Z for a range of NENDO values, one TCD and
' either one HCD or all of them. A first query picks the DIV 53 rows whose HCD exists in 保険者マスタ
' for the same TCD, whose 報告マスタ J_FPD is 1, and whose HCD is none of 901 to 914. For each such
' row, a second query self-joins six more rows of the same table with the same NENDO, TCD and HCD
' and DIV 54 to 59. Both results are gathered into a 54-slot string array and then written as
' padded text fields into the class-level JISYFDW array at a new column numbered OUTCNT. OUTCNT
' and JISYFDW live outside the method, so each call appends after whatever rows earlier calls
' left. The method either returns True or throws an exception that wraps the error with its own
' name.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30

    '     '**********************************************************************************
    '     '   処理名  : 国保データ　被保険者台帳（２号）
    '     '   関数名  : Public Function DJOY07011FZ11(ByVal g開始年度 as string,Byval g終了年度 as string,ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
    '     '**********************************************************************************
    Public Function DJOY07011FZ11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' r holds the outer DIV 53 rows and r1 the six-way join for the current outer row. Both
        ' are declared before the Try so the Finally block can dispose whichever of them was
        ' opened.
        Dim r As OdbcDataReader = Nothing
        Dim r1 As OdbcDataReader = Nothing

        ' sql is built once, before the loop. sql1 is rebuilt from empty for every outer row,
        ' because its WHERE clause embeds that row's NENDO, TCD and HCD.
        Dim sql As String = ""
        Dim sql1 As String = ""

        ' The loop reads these columns back only through their tb1_ aliases. tb1_NENDO, tb1_TCD
        ' and tb1_HCD are all read by name, and J0001 through J0019 feed output fields 47 and 77
        ' to 84.
        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.J0001 As tb1_J0001"
        sql = sql & ", tb1.J0011 As tb1_J0011"
        sql = sql & ", tb1.J0012 As tb1_J0012"
        sql = sql & ", tb1.J0013 As tb1_J0013"
        sql = sql & ", tb1.J0014 As tb1_J0014"
        sql = sql & ", tb1.J0015 As tb1_J0015"
        sql = sql & ", tb1.J0017 As tb1_J0017"
        sql = sql & ", tb1.J0018 As tb1_J0018"
        sql = sql & ", tb1.J0019 As tb1_J0019"
        sql = sql & ", tb1.NENDO  As tb1_NENDO "
        sql = sql & ", tb1.TCD  As tb1_TCD "
        sql = sql & ", tb1.HCD  As tb1_HCD "
        sql = sql & " from JISY08F121Z As tb1 "

        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means no HCD condition, so every qualifying HCD under the given
        ' TCD is returned. The two branches differ only in the tb1.HCD equality line. Any other
        ' filter change has to be made in both branches, or the single-HCD and all-HCD runs will
        ' select different rows. The year bounds have each single quote doubled so they stay
        ' inside their quoted literals. The TCD and HCD arguments go through ToSqlIntegerLiteral
        ' and are written unquoted.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            sql = sql & " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
            "   and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
            "  and   tb1.DIV=53 " &
            "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" &
            "   and   HCD=tb1.HCD)=1" &
             " and  (tb1.HCD<>'901'" &
             " and tb1.HCD<>'902'" &
             " and tb1.HCD<>'903'" &
             " and tb1.HCD<>'904'" &
             " and tb1.HCD<>'905'" &
             " and tb1.HCD<>'906'" &
             " and tb1.HCD<>'907'" &
             " and tb1.HCD<>'908'" &
             " and tb1.HCD<>'909'" &
             " and tb1.HCD<>'910'" &
             " and tb1.HCD<>'911'" &
             " and tb1.HCD<>'912'" &
             " and tb1.HCD<>'913'" &
             " and tb1.HCD<>'914')"

        Else
            ' This is the same filter as the other branch plus an equality on tb1.HCD. The NENDO
            ' range is inclusive at both ends through BETWEEN, and the comparison happens against
            ' the quoted text of g開始年度 and g終了年度.
            sql = sql & " where " &
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
            "   and   tb1.TCD=" & ToSqlIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
            "   and   tb1.HCD=" & ToSqlIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
            "   and   tb1.DIV=53 " &
            "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
            " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" &
            "   and   HCD=tb1.HCD)=1" &
             " and  (tb1.HCD<>'901'" &
             " and tb1.HCD<>'902'" &
             " and tb1.HCD<>'903'" &
             " and tb1.HCD<>'904'" &
             " and tb1.HCD<>'905'" &
             " and tb1.HCD<>'906'" &
             " and tb1.HCD<>'907'" &
             " and tb1.HCD<>'908'" &
             " and tb1.HCD<>'909'" &
             " and tb1.HCD<>'910'" &
             " and tb1.HCD<>'911'" &
             " and tb1.HCD<>'912'" &
             " and tb1.HCD<>'913'" &
             " and tb1.HCD<>'914') "


        End If

        ' The result is set to False first and set to True only after the Try block finishes. Any
        ' exception is rethrown from the Catch, so the final assignment is reached only when every
        ' row was written.
        DJOY07011FZ11 = False

        Try

            ' The reader returned here stays open for the whole loop, while r1 is opened and
            ' replaced once per outer row.
            r = dbj.ExecuteSql2(sql)

            If r.HasRows Then
                ' Each outer row yields exactly one new JISYFDW column, even when its six-way join
                ' returns nothing. In that case the sub-section fields are filled from the preset
                ' slot values.
                While r.Read()

                    ' NENDO is converted to Date here only to format it as yyyy/MM/dd for the
                    ' second query's NENDO literal. The column therefore has to hold something
                    ' convertible to Date, or the loop throws and the whole call fails.
                    Dim t1_nendo As Date = r("tb1_NENDO")

                    ' The select list has 54 columns: nine per table alias (J0001, J0011 to J0015,
                    ' J0017, J0018, J0019) times six aliases t1 to t6. The column order here
                    ' matches the slot order used later: alias tn column c goes to slot 9 × (n −
                    ' 1) + c, counting c from 0.
                    sql1 = ""
                    sql1 = sql1 & "SELECT t1.J0001 As t1_J0001,"
                    sql1 = sql1 & "t1.J0011 As t1_J0011,"
                    sql1 = sql1 & "t1.J0012 As t1_J0012,"
                    sql1 = sql1 & "t1.J0013 As t1_J0013,"
                    sql1 = sql1 & "t1.J0014 As t1_J0014,"
                    sql1 = sql1 & "t1.J0015 As t1_J0015,"
                    sql1 = sql1 & "t1.J0017 As t1_J0017,"
                    sql1 = sql1 & "t1.J0018 As t1_J0018,"
                    sql1 = sql1 & "t1.J0019 As t1_J0019,"

                    sql1 = sql1 & "t2.J0001 As t2_J0001,"
                    sql1 = sql1 & "t2.J0011 As t2_J0011,"
                    sql1 = sql1 & "t2.J0012 As t2_J0012,"
                    sql1 = sql1 & "t2.J0013 As t2_J0013,"
                    sql1 = sql1 & "t2.J0014 As t2_J0014,"
                    sql1 = sql1 & "t2.J0015 As t2_J0015,"
                    sql1 = sql1 & "t2.J0017 As t2_J0017,"
                    sql1 = sql1 & "t2.J0018 As t2_J0018,"
                    sql1 = sql1 & "t2.J0019 As t2_J0019,"

                    sql1 = sql1 & "t3.J0001 As t3_J0001,"
                    sql1 = sql1 & "t3.J0011 As t3_J0011,"
                    sql1 = sql1 & "t3.J0012 As t3_J0012,"
                    sql1 = sql1 & "t3.J0013 As t3_J0013,"
                    sql1 = sql1 & "t3.J0014 As t3_J0014,"
                    sql1 = sql1 & "t3.J0015 As t3_J0015,"
                    sql1 = sql1 & "t3.J0017 As t3_J0017,"
                    sql1 = sql1 & "t3.J0018 As t3_J0018,"
                    sql1 = sql1 & "t3.J0019 As t3_J0019,"

                    sql1 = sql1 & "t4.J0001 As t4_J0001,"
                    sql1 = sql1 & "t4.J0011 As t4_J0011,"
                    sql1 = sql1 & "t4.J0012 As t4_J0012,"
                    sql1 = sql1 & "t4.J0013 As t4_J0013,"
                    sql1 = sql1 & "t4.J0014 As t4_J0014,"
                    sql1 = sql1 & "t4.J0015 As t4_J0015,"
                    sql1 = sql1 & "t4.J0017 As t4_J0017,"
                    sql1 = sql1 & "t4.J0018 As t4_J0018,"
                    sql1 = sql1 & "t4.J0019 As t4_J0019,"

                    sql1 = sql1 & "t5.J0001 As t5_J0001,"
                    sql1 = sql1 & "t5.J0011 As t5_J0011,"
                    sql1 = sql1 & "t5.J0012 As t5_J0012,"
                    sql1 = sql1 & "t5.J0013 As t5_J0013,"
                    sql1 = sql1 & "t5.J0014 As t5_J0014,"
                    sql1 = sql1 & "t5.J0015 As t5_J0015,"
                    sql1 = sql1 & "t5.J0017 As t5_J0017,"
                    sql1 = sql1 & "t5.J0018 As t5_J0018,"
                    sql1 = sql1 & "t5.J0019 As t5_J0019,"

                    sql1 = sql1 & "t6.J0001 As t6_J0001,"
                    sql1 = sql1 & "t6.J0011 As t6_J0011,"
                    sql1 = sql1 & "t6.J0012 As t6_J0012,"
                    sql1 = sql1 & "t6.J0013 As t6_J0013,"
                    sql1 = sql1 & "t6.J0014 As t6_J0014,"
                    sql1 = sql1 & "t6.J0015 As t6_J0015,"
                    sql1 = sql1 & "t6.J0017 As t6_J0017,"
                    sql1 = sql1 & "t6.J0018 As t6_J0018,"
                    sql1 = sql1 & "t6.J0019 As t6_J0019"

                    ' All six aliases are the same table. Each one is pinned to a different DIV
                    ' further down, so one result row carries six different rows of JISY08F121Z
                    ' side by side.
                    sql1 = sql1 & " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6"

                    sql1 = sql1 & " WHERE"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD. Because t1 is then fixed to
                    ' the outer row's key, all six rows come from that one NENDO, TCD and HCD.
                    sql1 = sql1 & " t1.NENDO = t2.NENDO"
                    sql1 = sql1 & " AND t1.TCD   = t2.TCD"
                    sql1 = sql1 & " AND t1.HCD   = t2.HCD"

                    sql1 = sql1 & " AND t1.NENDO = t3.NENDO"
                    sql1 = sql1 & " AND t1.TCD   = t3.TCD"
                    sql1 = sql1 & " AND t1.HCD   = t3.HCD"

                    sql1 = sql1 & " AND t1.NENDO = t4.NENDO"
                    sql1 = sql1 & " AND t1.TCD   = t4.TCD"
                    sql1 = sql1 & " AND t1.HCD   = t4.HCD"

                    sql1 = sql1 & " AND t1.NENDO = t5.NENDO"
                    sql1 = sql1 & " AND t1.TCD   = t5.TCD"
                    sql1 = sql1 & " AND t1.HCD   = t5.HCD"

                    sql1 = sql1 & " AND t1.NENDO = t6.NENDO"
                    sql1 = sql1 & " AND t1.TCD   = t6.TCD"
                    sql1 = sql1 & " AND t1.HCD   = t6.HCD"

                    ' The NENDO literal uses the yyyy/MM/dd text of the Date read above, so the
                    ' match depends on the database comparing that text against its NENDO column.
                    ' TCD and HCD are pasted in unquoted, exactly as the outer reader returned
                    ' them.
                    sql1 = sql1 & " AND  t1.NENDO='" & t1_nendo.ToString("yyyy/MM/dd") & "'"
                    sql1 = sql1 & " AND t1.TCD=" & r("tb1_TCD")
                    sql1 = sql1 & " AND t1.HCD=" & r("tb1_HCD")

                    ' The DIV arithmetic gives t1 = 54, t2 = 55, t3 = 56, t4 = 57, t5 = 58 and t6
                    ' = 59. For example, 03 + 53 is 56. The outer query's own row is DIV 53, so
                    ' the seven rows DIV 53 to 59 make up one output record.
                    sql1 = sql1 & " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"

                    ' The previous outer row's inner reader is disposed before the variable is
                    ' reused. At most one inner reader is open beside r, and the Finally block
                    ' closes the last one.
                    If r1 IsNot Nothing Then r1.Dispose()
                    r1 = dbj.ExecuteSql2(sql1)
                    ' There are fifty-four named locals, one per slot. The tN_ prefix is the
                    ' sub-section number and the suffix is the column, and they are filled from
                    ' t() after the read so the formatting code below can use names instead of
                    ' slot numbers.
                    Dim t1_j0001 As String
                    Dim t2_j0001 As String
                    Dim t3_j0001 As String
                    Dim t4_j0001 As String
                    Dim t5_j0001 As String
                    Dim t6_j0001 As String

                    Dim t1_j0011 As String
                    Dim t2_j0011 As String
                    Dim t3_j0011 As String
                    Dim t4_j0011 As String
                    Dim t5_j0011 As String
                    Dim t6_j0011 As String

                    Dim t1_j0012 As String
                    Dim t2_j0012 As String
                    Dim t3_j0012 As String
                    Dim t4_j0012 As String
                    Dim t5_j0012 As String
                    Dim t6_j0012 As String

                    Dim t1_j0013 As String
                    Dim t2_j0013 As String
                    Dim t3_j0013 As String
                    Dim t4_j0013 As String
                    Dim t5_j0013 As String
                    Dim t6_j0013 As String

                    Dim t1_j0014 As String
                    Dim t2_j0014 As String
                    Dim t3_j0014 As String
                    Dim t4_j0014 As String
                    Dim t5_j0014 As String
                    Dim t6_j0014 As String

                    Dim t1_j0015 As String
                    Dim t2_j0015 As String
                    Dim t3_j0015 As String
                    Dim t4_j0015 As String
                    Dim t5_j0015 As String
                    Dim t6_j0015 As String

                    Dim t1_j0017 As String
                    Dim t2_j0017 As String
                    Dim t3_j0017 As String
                    Dim t4_j0017 As String
                    Dim t5_j0017 As String
                    Dim t6_j0017 As String

                    Dim t1_j0018 As String
                    Dim t2_j0018 As String
                    Dim t3_j0018 As String
                    Dim t4_j0018 As String
                    Dim t5_j0018 As String
                    Dim t6_j0018 As String

                    Dim t1_j0019 As String
                    Dim t2_j0019 As String
                    Dim t3_j0019 As String
                    Dim t4_j0019 As String
                    Dim t5_j0019 As String
                    Dim t6_j0019 As String

                    ' t(54) has slots 0 to 54. Only slots 0 to 53 are filled or read, nine per
                    ' sub-section: slot 9 × (n − 1) + 0 holds J0001 and offsets 1 to 8 hold J0011,
                    ' J0012, J0013, J0014, J0015, J0017, J0018 and J0019.
                    Dim t(54) As String
                    ' The listed indices are offsets 1 to 5, 7 and 8 of each sub-section, meaning
                    ' the J0011 to J0015, J0018 and J0019 amounts, which start as "0". Offset 0
                    ' (J0001, for example slot 9) and offset 6 (J0017, for example slot 15) are
                    ' not in the list and start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        t(k) = "0"
                    Next

                    ' The six-way join is an inner join, so if any one sub-section row for this
                    ' year, prefecture and insurer is absent, no row comes back and every slot
                    ' keeps its start value ("0" for the amounts). A NULL column leaves only its own
                    ' slot at its start value.
                    If r1.HasRows Then
                        ' Only the first joined row is read. If the key matched several rows for
                        ' some DIV, the rest are ignored, and which one comes first is left to the
                        ' database.
                        r1.Read()

                        ' Sub-section 1 (DIV 54) fills slots 0 to 8. A column that is DBNull is
                        ' skipped, so its slot keeps its preset value.
                        If Not IsDBNull(r1("t1_J0001")) Then
                            t(0) = r1("t1_J0001")
                        End If
                        If Not IsDBNull(r1("t1_J0011")) Then
                            t(1) = r1("t1_J0011")
                        End If
                        If Not IsDBNull(r1("t1_J0012")) Then
                            t(2) = r1("t1_J0012")
                        End If
                        If Not IsDBNull(r1("t1_J0013")) Then
                            t(3) = r1("t1_J0013")
                        End If
                        If Not IsDBNull(r1("t1_J0014")) Then
                            t(4) = r1("t1_J0014")
                        End If
                        If Not IsDBNull(r1("t1_J0015")) Then
                            t(5) = r1("t1_J0015")
                        End If
                        If Not IsDBNull(r1("t1_J0017")) Then
                            t(6) = r1("t1_J0017")
                        End If
                        If Not IsDBNull(r1("t1_J0018")) Then
                            t(7) = r1("t1_J0018")
                        End If
                        If Not IsDBNull(r1("t1_J0019")) Then
                            t(8) = r1("t1_J0019")
                        End If

                        ' Sub-section 2 (DIV 55) fills slots 9 to 17, keeping the same column
                        ' order with an offset of 9.
                        If Not IsDBNull(r1("t2_J0001")) Then
                            t(9) = r1("t2_J0001")
                        End If
                        If Not IsDBNull(r1("t2_J0011")) Then
                            t(10) = r1("t2_J0011")
                        End If
                        If Not IsDBNull(r1("t2_J0012")) Then
                            t(11) = r1("t2_J0012")
                        End If
                        If Not IsDBNull(r1("t2_J0013")) Then
                            t(12) = r1("t2_J0013")
                        End If
                        If Not IsDBNull(r1("t2_J0014")) Then
                            t(13) = r1("t2_J0014")
                        End If
                        If Not IsDBNull(r1("t2_J0015")) Then
                            t(14) = r1("t2_J0015")
                        End If
                        If Not IsDBNull(r1("t2_J0017")) Then
                            t(15) = r1("t2_J0017")
                        End If
                        If Not IsDBNull(r1("t2_J0018")) Then
                            t(16) = r1("t2_J0018")
                        End If
                        If Not IsDBNull(r1("t2_J0019")) Then
                            t(17) = r1("t2_J0019")
                        End If

                        ' Sub-section 3 (DIV 56) fills slots 18 to 26.
                        If Not IsDBNull(r1("t3_J0001")) Then
                            t(18) = r1("t3_J0001")
                        End If
                        If Not IsDBNull(r1("t3_J0011")) Then
                            t(19) = r1("t3_J0011")
                        End If
                        If Not IsDBNull(r1("t3_J0012")) Then
                            t(20) = r1("t3_J0012")
                        End If
                        If Not IsDBNull(r1("t3_J0013")) Then
                            t(21) = r1("t3_J0013")
                        End If
                        If Not IsDBNull(r1("t3_J0014")) Then
                            t(22) = r1("t3_J0014")
                        End If
                        If Not IsDBNull(r1("t3_J0015")) Then
                            t(23) = r1("t3_J0015")
                        End If
                        If Not IsDBNull(r1("t3_J0017")) Then
                            t(24) = r1("t3_J0017")
                        End If
                        If Not IsDBNull(r1("t3_J0018")) Then
                            t(25) = r1("t3_J0018")
                        End If
                        If Not IsDBNull(r1("t3_J0019")) Then
                            t(26) = r1("t3_J0019")
                        End If

                        ' Sub-section 4 (DIV 57) fills slots 27 to 35.
                        If Not IsDBNull(r1("t4_J0001")) Then
                            t(27) = r1("t4_J0001")
                        End If
                        If Not IsDBNull(r1("t4_J0011")) Then
                            t(28) = r1("t4_J0011")
                        End If
                        If Not IsDBNull(r1("t4_J0012")) Then
                            t(29) = r1("t4_J0012")
                        End If
                        If Not IsDBNull(r1("t4_J0013")) Then
                            t(30) = r1("t4_J0013")
                        End If
                        If Not IsDBNull(r1("t4_J0014")) Then
                            t(31) = r1("t4_J0014")
                        End If
                        If Not IsDBNull(r1("t4_J0015")) Then
                            t(32) = r1("t4_J0015")
                        End If
                        If Not IsDBNull(r1("t4_J0017")) Then
                            t(33) = r1("t4_J0017")
                        End If
                        If Not IsDBNull(r1("t4_J0018")) Then
                            t(34) = r1("t4_J0018")
                        End If
                        If Not IsDBNull(r1("t4_J0019")) Then
                            t(35) = r1("t4_J0019")
                        End If

                        ' Sub-section 5 (DIV 58) fills slots 36 to 44.
                        If Not IsDBNull(r1("t5_J0001")) Then
                            t(36) = r1("t5_J0001")
                        End If
                        If Not IsDBNull(r1("t5_J0011")) Then
                            t(37) = r1("t5_J0011")
                        End If
                        If Not IsDBNull(r1("t5_J0012")) Then
                            t(38) = r1("t5_J0012")
                        End If
                        If Not IsDBNull(r1("t5_J0013")) Then
                            t(39) = r1("t5_J0013")
                        End If
                        If Not IsDBNull(r1("t5_J0014")) Then
                            t(40) = r1("t5_J0014")
                        End If
                        If Not IsDBNull(r1("t5_J0015")) Then
                            t(41) = r1("t5_J0015")
                        End If
                        If Not IsDBNull(r1("t5_J0017")) Then
                            t(42) = r1("t5_J0017")
                        End If
                        If Not IsDBNull(r1("t5_J0018")) Then
                            t(43) = r1("t5_J0018")
                        End If
                        If Not IsDBNull(r1("t5_J0019")) Then
                            t(44) = r1("t5_J0019")
                        End If

                        ' Sub-section 6 (DIV 59) fills slots 45 to 53.
                        If Not IsDBNull(r1("t6_J0001")) Then
                            t(45) = r1("t6_J0001")
                        End If
                        If Not IsDBNull(r1("t6_J0011")) Then
                            t(46) = r1("t6_J0011")
                        End If
                        If Not IsDBNull(r1("t6_J0012")) Then
                            t(47) = r1("t6_J0012")
                        End If
                        If Not IsDBNull(r1("t6_J0013")) Then
                            t(48) = r1("t6_J0013")
                        End If
                        If Not IsDBNull(r1("t6_J0014")) Then
                            t(49) = r1("t6_J0014")
                        End If
                        If Not IsDBNull(r1("t6_J0015")) Then
                            t(50) = r1("t6_J0015")
                        End If
                        If Not IsDBNull(r1("t6_J0017")) Then
                            t(51) = r1("t6_J0017")
                        End If
                        If Not IsDBNull(r1("t6_J0018")) Then
                            t(52) = r1("t6_J0018")
                        End If
                        If Not IsDBNull(r1("t6_J0019")) Then
                            t(53) = r1("t6_J0019")
                        End If

                    End If


                    ' The named locals are copied from the slots by the same 9 × (n − 1) + offset
                    ' rule. For example, t4_j0013 is slot 27 + 3 = 30.
                    t1_j0001 = t(0)
                    t2_j0001 = t(9)
                    t3_j0001 = t(18)
                    t4_j0001 = t(27)
                    t5_j0001 = t(36)
                    t6_j0001 = t(45)

                    t1_j0011 = t(1)
                    t2_j0011 = t(10)
                    t3_j0011 = t(19)
                    t4_j0011 = t(28)
                    t5_j0011 = t(37)
                    t6_j0011 = t(46)

                    t1_j0012 = t(2)
                    t2_j0012 = t(11)
                    t3_j0012 = t(20)
                    t4_j0012 = t(29)
                    t5_j0012 = t(38)
                    t6_j0012 = t(47)

                    t1_j0013 = t(3)
                    t2_j0013 = t(12)
                    t3_j0013 = t(21)
                    t4_j0013 = t(30)
                    t5_j0013 = t(39)
                    t6_j0013 = t(48)

                    t1_j0014 = t(4)
                    t2_j0014 = t(13)
                    t3_j0014 = t(22)
                    t4_j0014 = t(31)
                    t5_j0014 = t(40)
                    t6_j0014 = t(49)

                    t1_j0015 = t(5)
                    t2_j0015 = t(14)
                    t3_j0015 = t(23)
                    t4_j0015 = t(32)
                    t5_j0015 = t(41)
                    t6_j0015 = t(50)

                    t1_j0017 = t(6)
                    t2_j0017 = t(15)
                    t3_j0017 = t(24)
                    t4_j0017 = t(33)
                    t5_j0017 = t(42)
                    t6_j0017 = t(51)

                    t1_j0018 = t(7)
                    t2_j0018 = t(16)
                    t3_j0018 = t(25)
                    t4_j0018 = t(34)
                    t5_j0018 = t(43)
                    t6_j0018 = t(52)

                    t1_j0019 = t(8)
                    t2_j0019 = t(17)
                    t3_j0019 = t(26)
                    t4_j0019 = t(35)
                    t5_j0019 = t(44)
                    t6_j0019 = t(53)

                    ' OUTCNT is advanced before any write, so this method writes columns starting
                    ' at OUTCNT + 1 and never column 0. ReDim Preserve may only change the last
                    ' dimension. JISYFDW therefore must already have 200 as its first upper bound
                    ' (201 fields, 0 to 200) when it holds data, or this line throws. Fields this
                    ' method does not set keep the default value for the array's element type.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is reduced to a two-digit year. For example, a NENDO in 2021 gives
                    ' "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(r("tb1_NENDO")).ToString("yy")
                    ' Val turns the TCD into a number that is zero-padded to two digits, so 7
                    ' gives "07". The HCD on the next line is padded to three digits, so 5 gives
                    ' "005". Longer values are not cut, so 123 stays "123".
                    JISYFDW(1, OUTCNT) = Val(r("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(r("tb1_HCD")).ToString("000")
                    ' Field 3 is always the fixed text "11" for every record this method writes.
                    JISYFDW(3, OUTCNT) = "11"
                    ' Field 4 is the run date as yyMMdd, taken from the machine clock. Two runs on
                    ' different days give different output for the same data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The DIV of the matching 保険者マスタ row is fetched through Refer2 with a filter
                    ' built from the outer row's HCD and TCD. It is then passed through Val and
                    ' formatted with "0", so 3 gives "3" and 12 gives "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & r("tb1_HCD") & " and TCD=" & r("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' The DIV 53 row's J0001 is padded on the right with spaces until LenB reports
                    ' 10. A value whose LenB is already 10 or more is kept whole and not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(r("tb1_J0001")) < 10, r("tb1_J0001") & New String(" ", 10 - LenB(r("tb1_J0001"))), r("tb1_J0001"))

                    ' Each amount becomes 13 characters: a sign character, "0" when the value is
                    ' zero or positive and "-" when negative, followed by the absolute value in 12
                    ' zero-padded digits. For example, 1234 gives "0000000001234" and −56 gives
                    ' "-000000000056". The outer row's amounts are used as read, with no DBNull
                    ' test.
                    JISYFDW(77, OUTCNT) = If(r("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(r("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(r("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(r("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(r("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J0015"))).ToString("000000000000"))

                    ' J0017 is multiplied by 100000 before the same 13-character formatting, which
                    ' moves five decimal places into the integer digits. For example, 0.12345
                    ' becomes 12345 and is written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(r("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(r("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(r("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(r("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(r("tb1_J0019"))).ToString("000000000000"))

                    ' From here the slots are converted with no Nothing check. A missing
                    ' sub-section row or column leaves its amount at "0", written as zero.
                    ' Sub-section n (1 to 6) writes its J0001 to field 47 + n and its eight
                    ' numbers to fields 85 + 8 × (n − 1) onward. Section 3, for example, uses
                    ' field 50 and fields 101 to 108.
                    JISYFDW(48, OUTCNT) = If(LenB(t1_j0001) < 10, t1_j0001 & New String(" ", 10 - LenB(t1_j0001)), t1_j0001)
                    ' The sub-section amounts are strings, so CDbl is used for the sign test and
                    ' Decimal.Parse for the digits. A slot left at "0" gives "0000000000000".
                    JISYFDW(85, OUTCNT) = If(CDbl(t1_j0011) >= 0, "0" & Math.Abs(Decimal.Parse(t1_j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_j0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(t1_j0012) >= 0, "0" & Math.Abs(Decimal.Parse(t1_j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_j0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(t1_j0013) >= 0, "0" & Math.Abs(Decimal.Parse(t1_j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_j0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(t1_j0014) >= 0, "0" & Math.Abs(Decimal.Parse(t1_j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_j0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(t1_j0015) >= 0, "0" & Math.Abs(Decimal.Parse(t1_j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_j0015)).ToString("000000000000"))
                    ' The J0017 field gets the same ×100000 scaling as field 82. Here CDbl turns
                    ' the string into a number before multiplying, and Decimal.Parse then reads
                    ' the product's text back.
                    JISYFDW(90, OUTCNT) = If(CDbl(t1_j0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t1_j0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t1_j0017) * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(t1_j0018) >= 0, "0" & Math.Abs(Decimal.Parse(t1_j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_j0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(t1_j0019) >= 0, "0" & Math.Abs(Decimal.Parse(t1_j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_j0019)).ToString("000000000000"))

                    ' Sub-section 2 (DIV 55) writes its J0001 to field 49 and its eight amounts to
                    ' fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(t2_j0001) < 10, t2_j0001 & New String(" ", 10 - LenB(t2_j0001)), t2_j0001)
                    JISYFDW(93, OUTCNT) = If(CDbl(t2_j0011) >= 0, "0" & Math.Abs(Decimal.Parse(t2_j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_j0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(t2_j0012) >= 0, "0" & Math.Abs(Decimal.Parse(t2_j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_j0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(t2_j0013) >= 0, "0" & Math.Abs(Decimal.Parse(t2_j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_j0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(t2_j0014) >= 0, "0" & Math.Abs(Decimal.Parse(t2_j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_j0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(t2_j0015) >= 0, "0" & Math.Abs(Decimal.Parse(t2_j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_j0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(t2_j0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t2_j0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t2_j0017) * 100000)).ToString("000000000000"))

                    JISYFDW(99, OUTCNT) = If(CDbl(t2_j0018) >= 0, "0" & Math.Abs(Decimal.Parse(t2_j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_j0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(t2_j0019) >= 0, "0" & Math.Abs(Decimal.Parse(t2_j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_j0019)).ToString("000000000000"))

                    ' Sub-section 3 (DIV 56) writes its J0001 to field 50 and its amounts to
                    ' fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(t3_j0001) < 10, t3_j0001 & New String(" ", 10 - LenB(t3_j0001)), t3_j0001)

                    JISYFDW(101, OUTCNT) = If(CDbl(t3_j0011) >= 0, "0" & Math.Abs(Decimal.Parse(t3_j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_j0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(t3_j0012) >= 0, "0" & Math.Abs(Decimal.Parse(t3_j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_j0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(t3_j0013) >= 0, "0" & Math.Abs(Decimal.Parse(t3_j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_j0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(t3_j0014) >= 0, "0" & Math.Abs(Decimal.Parse(t3_j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_j0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(t3_j0015) >= 0, "0" & Math.Abs(Decimal.Parse(t3_j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_j0015)).ToString("000000000000"))
                    ' The third J0017 field, 106, is scaled by 100000 like fields 82, 90 and 98.
                    JISYFDW(106, OUTCNT) = If(CDbl(t3_j0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t3_j0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t3_j0017) * 100000)).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) = If(CDbl(t3_j0018) >= 0, "0" & Math.Abs(Decimal.Parse(t3_j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_j0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(t3_j0019) >= 0, "0" & Math.Abs(Decimal.Parse(t3_j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_j0019)).ToString("000000000000"))

                    ' Sub-section 4 (DIV 57) writes its J0001 to field 51 and its amounts to
                    ' fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(t4_j0001) < 10, t4_j0001 & New String(" ", 10 - LenB(t4_j0001)), t4_j0001)
                    JISYFDW(109, OUTCNT) = If(CDbl(t4_j0011) >= 0, "0" & Math.Abs(Decimal.Parse(t4_j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_j0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(t4_j0012) >= 0, "0" & Math.Abs(Decimal.Parse(t4_j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_j0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(t4_j0013) >= 0, "0" & Math.Abs(Decimal.Parse(t4_j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_j0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(t4_j0014) >= 0, "0" & Math.Abs(Decimal.Parse(t4_j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_j0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(t4_j0015) >= 0, "0" & Math.Abs(Decimal.Parse(t4_j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_j0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(t4_j0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t4_j0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t4_j0017) * 100000)).ToString("000000000000"))

                    JISYFDW(115, OUTCNT) = If(CDbl(t4_j0018) >= 0, "0" & Math.Abs(Decimal.Parse(t4_j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_j0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(t4_j0019) >= 0, "0" & Math.Abs(Decimal.Parse(t4_j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_j0019)).ToString("000000000000"))

                    ' Sub-section 5 (DIV 58) writes its J0001 to field 52 and its amounts to
                    ' fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(t5_j0001) < 10, t5_j0001 & New String(" ", 10 - LenB(t5_j0001)), t5_j0001)
                    JISYFDW(117, OUTCNT) = If(CDbl(t5_j0011) >= 0, "0" & Math.Abs(Decimal.Parse(t5_j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_j0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(t5_j0012) >= 0, "0" & Math.Abs(Decimal.Parse(t5_j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_j0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(t5_j0013) >= 0, "0" & Math.Abs(Decimal.Parse(t5_j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_j0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(t5_j0014) >= 0, "0" & Math.Abs(Decimal.Parse(t5_j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_j0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(t5_j0015) >= 0, "0" & Math.Abs(Decimal.Parse(t5_j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_j0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(t5_j0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t5_j0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t5_j0017) * 100000)).ToString("000000000000"))

                    JISYFDW(123, OUTCNT) = If(CDbl(t5_j0018) >= 0, "0" & Math.Abs(Decimal.Parse(t5_j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_j0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(t5_j0019) >= 0, "0" & Math.Abs(Decimal.Parse(t5_j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_j0019)).ToString("000000000000"))

                    ' Sub-section 6 (DIV 59) writes its J0001 to field 53 and its amounts to
                    ' fields 125 to 132. Field 132 is the highest field this method sets, which
                    ' stays within the first dimension's bound of 200.
                    JISYFDW(53, OUTCNT) = If(LenB(t6_j0001) < 10, t6_j0001 & New String(" ", 10 - LenB(t6_j0001)), t6_j0001)
                    JISYFDW(125, OUTCNT) = If(CDbl(t6_j0011) >= 0, "0" & Math.Abs(Decimal.Parse(t6_j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_j0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(t6_j0012) >= 0, "0" & Math.Abs(Decimal.Parse(t6_j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_j0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(t6_j0013) >= 0, "0" & Math.Abs(Decimal.Parse(t6_j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_j0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(t6_j0014) >= 0, "0" & Math.Abs(Decimal.Parse(t6_j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_j0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(t6_j0015) >= 0, "0" & Math.Abs(Decimal.Parse(t6_j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_j0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(t6_j0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(t6_j0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(t6_j0017) * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(t6_j0018) >= 0, "0" & Math.Abs(Decimal.Parse(t6_j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_j0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(t6_j0019) >= 0, "0" & Math.Abs(Decimal.Parse(t6_j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_j0019)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' Any failure, whether in SQL, a conversion or the array resize, is rethrown with the
            ' method name added to the message and the original exception kept as InnerException.
            ' Columns already written to JISYFDW and the advanced OUTCNT are not rolled back.
            Throw New Exception("DJOY07011FZ11 " & ex.Message, ex)

        Finally
            ' Runs on both the success and the failure path. The inner reader is closed first,
            ' then the outer one, and each is skipped if it was never opened.
            If r1 IsNot Nothing Then r1.Dispose()
            If r IsNot Nothing Then
                r.Dispose()
            End If
        End Try
        '-------------------------------------------------------------------------------
        ' 処理終了
        '-------------------------------------------------------------------------------
        DJOY07011FZ11 = True

    End Function

End Class
