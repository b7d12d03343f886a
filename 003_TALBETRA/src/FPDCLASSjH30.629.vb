' Reads yearly figures from JISY08F31C and JISY08F32C and lays them out as fixed-width text fields
' in the class-level array JISYFDW, one row per insurer and year. The single function runs a main
' query for the DIV=1 rows that match the year range, the prefecture and an optional insurer. For
' each of those rows it then runs a six-way self-join for DIV 2-7, a lookup of J0151 and a Refer2
' call on 保険者マスタ. It shares JISYFDW, its last-row index OUTCNT and the query helper dbj with the
' rest of the partial class, and resets the first two on entry, so callers should read them only
' after it returns.
Option Explicit On 

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    '************************************************************************************************
    '　戻値:True=正常終了
    '************************************************************************************************
    Function DJOY07033F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' This function fills JISYFDW with one record per insurer and year in the range. Each
        ' record combines the DIV 1-7 rows of JISY08F31C with J0151 of JISY08F32C.
        Dim OdbcReader_JIHON1 As OdbcDataReader = Nothing
        ' Holds the reader for the per-row queries. It is reused twice on each pass, first for the
        ' DIV 2-7 join and then for J0151. It is disposed before each reassignment and once more
        ' in Finally, so at most one of these readers is open at any moment.
        Dim OdbcReader_JIHON2 As OdbcDataReader = Nothing
        ' Holds the main query. It is built once, before the Try, from the four parameters alone,
        ' and it is run exactly once.
        Dim SQLstmt As String = ""
        ' Holds the two per-row queries in turn. Both are rebuilt on every pass from the current
        ' main row's NENDO, TCD and HCD, so nothing in them depends on earlier rows.
        Dim SQLstmt2 As String = ""
        ' Takes NENDO of the current main row. The implicit conversion to Date throws on a NULL or
        ' non-date value, the Catch wraps that exception, and so one bad NENDO ends the whole run.
        Dim dtYearFr As Date

        '変数初期化
        OUTCNT = -1
        ' One row slot exists even before any record is written, so a run with no rows still
        ' leaves JISYFDW(200, 0). Callers must go by OUTCNT rather than the array bound.
        ReDim JISYFDW(200, 0)

        'メインデータ取得SQL
        SQLstmt = "Select "
        ' tb1_NENDO is read twice per row. It goes into dtYearFr to key the per-row queries, and
        ' through Date.Parse into field 0, which keeps only the last two digits of the year.
        SQLstmt = SQLstmt & " tb1.NENDO As tb1_NENDO"
        ' tb1_TCD feeds both per-row WHERE clauses and the Refer2 condition, and it is pasted into
        ' them without quotes. It is also written as the two-digit field 1.
        SQLstmt = SQLstmt & ", tb1.TCD As tb1_TCD"
        ' tb1_HCD is used the same way as tb1_TCD: unquoted in both per-row queries and in the
        ' Refer2 condition, and written as the three-digit field 2.
        SQLstmt = SQLstmt & ", tb1.HCD As tb1_HCD"
        SQLstmt = SQLstmt & ", tb1.NENDO  As tb1_NENDO "
        SQLstmt = SQLstmt & ", tb1.TCD  As tb1_TCD "
        ' J0001 is the only text column of the main row. It goes to field 47, padded on the right
        ' with spaces while modString.LenB of it is under 10, and kept whole when it is 10 or
        ' more.
        SQLstmt = SQLstmt & ", tb1.J0001 As tb1_J0001"
        ' J0011 through J0019 fill fields 77 to 85 in the same order, so the field number is the
        ' column number plus 66. For example, J0015 lands at 81 and J0019 at 85.
        SQLstmt = SQLstmt & ", tb1.J0011 As tb1_J0011"
        SQLstmt = SQLstmt & ", tb1.J0012 As tb1_J0012"
        SQLstmt = SQLstmt & ", tb1.J0013 As tb1_J0013"
        SQLstmt = SQLstmt & ", tb1.J0014 As tb1_J0014"
        SQLstmt = SQLstmt & ", tb1.J0015 As tb1_J0015"
        SQLstmt = SQLstmt & ", tb1.J0016 As tb1_J0016"
        SQLstmt = SQLstmt & ", tb1.J0017 As tb1_J0017"
        SQLstmt = SQLstmt & ", tb1.J0018 As tb1_J0018"
        SQLstmt = SQLstmt & ", tb1.J0019 As tb1_J0019"
        SQLstmt = SQLstmt & ", tb1.HCD  As tb1_HCD "
        ' Only JISY08F31C appears in the FROM clause. 保険者マスタ and 報告マスタ are used only as filters in
        ' the WHERE clause, so they add no columns to the result.
        SQLstmt = SQLstmt & " from JISY08F31C As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise only that one
        ' is selected. Both branches keep only DIV=1 rows of insurers present in 保険者マスタ for the
        ' same TCD whose 報告マスタ J_FPD is 1, and both leave out HCD 901 to 914. Quotes in the year
        ' bounds are doubled so they stay inside the SQL string literals. Val makes a non-numeric
        ' prefecture or insurer number 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '単位共済組合全データの指定のとき
            SQLstmt = SQLstmt & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                " " & _
                                " and   tb1.DIV=1" & _
                                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                                " tb1.HCD and TCD=tb1.TCD) " & _
                                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                " and   HCD=tb1.HCD)=1" & _
                                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            '共済組合個別データの指定のとき
            SQLstmt = SQLstmt & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                                "  " & _
                                " and   tb1.DIV=1" & _
                                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                                " tb1.HCD and TCD=tb1.TCD) " & _
                                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                " and   HCD=tb1.HCD)=1" & _
                                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Errors are rethrown from the Catch, so the function either throws or reaches the True at
        ' the end.
        DJOY07033F01 = False

        ' Everything that touches the database or JISYFDW runs inside this block. If a step throws
        ' part way, the rows already added stay in JISYFDW and are counted by OUTCNT. The row
        ' being built at that moment may be only partly filled, because OUTCNT grows before that
        ' row's fields are set.
        Try
            ' This main reader stays open for the whole loop while the per-row queries also go
            ' through dbj. Its tb1_TCD, tb1_HCD and amount columns are read again after those
            ' queries have run.
            OdbcReader_JIHON1 = dbj.ExecuteSql2(SQLstmt)

            ' With no rows, nothing is added and OUTCNT stays -1.
            If OdbcReader_JIHON1.HasRows Then
                ' The main query has no ORDER BY, so the rows of JISYFDW follow whatever order the
                ' database returns. Each pass that completes adds exactly one output row.
                Do While OdbcReader_JIHON1.Read() = True

                    '=事業状況=
                    '年度
                    dtYearFr = OdbcReader_JIHON1("tb1_NENDO")

                    ' The string is cleared so the section query is not appended to the previous
                    ' pass's text.
                    SQLstmt2 = ""

                    ' One query fetches J0001 and J0011-J0019 of all six section rows. Each column
                    ' is aliased tN_column so the reads below can name them.
                    SQLstmt2 = SQLstmt2 & "SELECT " & _
                                        "t1.J0001 As t1_J0001" & _
                                        ",t1.J0011 As t1_J0011" & _
                                        ",t1.J0012 As t1_J0012" & _
                                        ",t1.J0013 As t1_J0013" & _
                                        ",t1.J0014 As t1_J0014" & _
                                        ",t1.J0015 As t1_J0015" & _
                                        ",t1.J0016 As t1_J0016" & _
                                        ",t1.J0017 As t1_J0017" & _
                                        ",t1.J0018 As t1_J0018" & _
                                        ",t1.J0019 As t1_J0019" & _
                                        ",t2.J0001 As t2_J0001" & _
                                        ",t2.J0011 As t2_J0011" & _
                                        ",t2.J0012 As t2_J0012" & _
                                        ",t2.J0013 As t2_J0013" & _
                                        ",t2.J0014 As t2_J0014" & _
                                        ",t2.J0015 As t2_J0015" & _
                                        ",t2.J0016 As t2_J0016" & _
                                        ",t2.J0017 As t2_J0017" & _
                                        ",t2.J0018 As t2_J0018" & _
                                        ",t2.J0019 As t2_J0019" & _
                                        ",t3.J0001 As t3_J0001" & _
                                        ",t3.J0011 As t3_J0011" & _
                                        ",t3.J0012 As t3_J0012" & _
                                        ",t3.J0013 As t3_J0013" & _
                                        ",t3.J0014 As t3_J0014" & _
                                        ",t3.J0015 As t3_J0015" & _
                                        ",t3.J0016 As t3_J0016" & _
                                        ",t3.J0017 As t3_J0017" & _
                                        ",t3.J0018 As t3_J0018" & _
                                        ",t3.J0019 As t3_J0019" & _
                                        ",t4.J0001 As t4_J0001" & _
                                        ",t4.J0011 As t4_J0011" & _
                                        ",t4.J0012 As t4_J0012" & _
                                        ",t4.J0013 As t4_J0013" & _
                                        ",t4.J0014 As t4_J0014" & _
                                        ",t4.J0015 As t4_J0015" & _
                                        ",t4.J0016 As t4_J0016" & _
                                        ",t4.J0017 As t4_J0017" & _
                                        ",t4.J0018 As t4_J0018" & _
                                        ",t4.J0019 As t4_J0019" & _
                                        ",t5.J0001 As t5_J0001" & _
                                        ",t5.J0011 As t5_J0011" & _
                                        ",t5.J0012 As t5_J0012" & _
                                        ",t5.J0013 As t5_J0013" & _
                                        ",t5.J0014 As t5_J0014" & _
                                        ",t5.J0015 As t5_J0015" & _
                                        ",t5.J0016 As t5_J0016" & _
                                        ",t5.J0017 As t5_J0017" & _
                                        ",t5.J0018 As t5_J0018" & _
                                        ",t5.J0019 As t5_J0019" & _
                                        ",t6.J0001 As t6_J0001" & _
                                        ",t6.J0011 As t6_J0011" & _
                                        ",t6.J0012 As t6_J0012" & _
                                        ",t6.J0013 As t6_J0013" & _
                                        ",t6.J0014 As t6_J0014" & _
                                        ",t6.J0015 As t6_J0015" & _
                                        ",t6.J0016 As t6_J0016" & _
                                        ",t6.J0017 As t6_J0017" & _
                                        ",t6.J0018 As t6_J0018" & _
                                        ",t6.J0019 As t6_J0019"


                    ' These are six aliases of the same table, one per section row.
                    SQLstmt2 = SQLstmt2 & " FROM " & _
                                            "JISY08F31C As t1," & _
                                            "JISY08F31C As t2," & _
                                            "JISY08F31C As t3," & _
                                            "JISY08F31C As t4," & _
                                            "JISY08F31C As t5," & _
                                            "JISY08F31C As t6"

                    ' This is an inner self-join: every alias must match t1's year, prefecture and
                    ' insurer. If any one of the DIV 2-7 rows is missing, no row comes back at
                    ' all, not a partial one. In a .NET custom format, "/" is the current
                    ' culture's date separator, so the date literal sent here follows the server
                    ' culture.
                    SQLstmt2 = SQLstmt2 & " WHERE " & _
                                            "t1.NENDO = t2.NENDO AND " & _
                                            "t1.TCD   = t2.TCD AND " & _
                                            "t1.HCD   = t2.HCD AND " & _
                                            "t1.NENDO = t3.NENDO AND " & _
                                            "t1.TCD   = t3.TCD AND " & _
                                            "t1.HCD   = t3.HCD AND " & _
                                            "t1.NENDO = t4.NENDO AND " & _
                                            "t1.TCD   = t4.TCD AND " & _
                                            "t1.HCD   = t4.HCD AND " & _
                                            "t1.NENDO = t5.NENDO AND " & _
                                            "t1.TCD   = t5.TCD AND " & _
                                            "t1.HCD   = t5.HCD AND " & _
                                            "t1.NENDO = t6.NENDO AND " & _
                                            "t1.TCD   = t6.TCD AND " & _
                                            "t1.HCD   = t6.HCD AND " & _
                                            " t1.NENDO='" & dtYearFr.ToString("yyyy/MM/dd") & "' AND " & _
                                            "t1.TCD=" & OdbcReader_JIHON1("tb1_TCD") & " AND " & _
                                            "t1.HCD=" & OdbcReader_JIHON1("tb1_HCD")

                    ' The database evaluates these sums, so t1..t6 take DIV 2 through 7 (01+1 = 2
                    ' ... 06+1 = 7). Together with the DIV=1 row from the outer query, this makes
                    ' the seven sections of one insurer-year.
                    SQLstmt2 = SQLstmt2 & " AND " & _
                                            "t1.DIV=01+1 AND " & _
                                            "t2.DIV=02+1 AND " & _
                                            "t3.DIV=03+1 AND " & _
                                            "t4.DIV=04+1 AND " & _
                                            "t5.DIV=05+1 AND " & _
                                            "t6.DIV=06+1"

                    ' On the first pass this is still Nothing. On later passes it holds the
                    ' previous row's J0151 reader, which is closed here before the name takes the
                    ' new reader.
                    If OdbcReader_JIHON2 IsNot Nothing Then OdbcReader_JIHON2.Dispose()
                    ' Runs the DIV 2-7 join for the current main row. Its values must all be
                    ' copied into Arr_t11 before the same variable is reassigned for the J0151
                    ' query.
                    OdbcReader_JIHON2 = dbj.ExecuteSql2(SQLstmt2)

                    ' Dim with bounds runs on every pass of the loop, so each insurer-year starts
                    ' with a fresh array of Nothing entries and no value carries over from the
                    ' previous row. Layout: entry = section * 10 + column, with section 0..5 for
                    ' t1..t6 and column 0 for J0001, 1..9 for J0011..J0019. For example, t4_J0013
                    ' lands at 3 * 10 + 3 = 33.
                    Dim Arr_t11(60) As String
                    ' Presets the amount slots to "0". The list skips every index ending in 0 or
                    ' 7, so the J0001 slots (0, 10, ..., 50) and the J0017 slots (7, 17, ..., 57)
                    ' start as Nothing, and index 60 is never used at all.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' The preset is a string, like every entry in the array, and the later
                        ' CDbl and Decimal.Parse calls read it as zero.
                        Arr_t11(k) = "0"
                    Next

                    ' Only the first row is read. When the join returned nothing, or a column is
                    ' NULL, the matching Arr_t11 amount entries stay "0", and the plain amount
                    ' fields below write zero.
                    If OdbcReader_JIHON2.HasRows AndAlso OdbcReader_JIHON2.Read() Then

                        '1
                        If IsDBNull(OdbcReader_JIHON2("t1_J0001")) = False Then
                            ' Index 0 of each block of ten holds that section's J0001. It is later
                            ' written as text to fields 48 to 53, not as an amount. The reader
                            ' value is converted to String when it is stored.
                            Arr_t11(0) = OdbcReader_JIHON2("t1_J0001")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0011")) = False Then
                            ' Worked path: t1.J0011 of the DIV 2 row goes to index 1, becomes
                            ' T_12_02 and is written to field 86.
                            Arr_t11(1) = OdbcReader_JIHON2("t1_J0011")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0012")) = False Then
                            Arr_t11(2) = OdbcReader_JIHON2("t1_J0012")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0013")) = False Then
                            Arr_t11(3) = OdbcReader_JIHON2("t1_J0013")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0014")) = False Then
                            Arr_t11(4) = OdbcReader_JIHON2("t1_J0014")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0015")) = False Then
                            Arr_t11(5) = OdbcReader_JIHON2("t1_J0015")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0016")) = False Then
                            Arr_t11(6) = OdbcReader_JIHON2("t1_J0016")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0017")) = False Then
                            ' Slot 7 is one of the slots the preset loop skips, so it gets a value
                            ' only here, when t1.J0017 is not NULL. Slots 17, 27, 37, 47 and 57
                            ' below work the same way.
                            Arr_t11(7) = OdbcReader_JIHON2("t1_J0017")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0018")) = False Then
                            Arr_t11(8) = OdbcReader_JIHON2("t1_J0018")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t1_J0019")) = False Then
                            Arr_t11(9) = OdbcReader_JIHON2("t1_J0019")
                        End If

                        '2
                        If IsDBNull(OdbcReader_JIHON2("t2_J0001")) = False Then
                            ' t2 is the DIV 3 row. Its ten values take indexes 10 to 19 and later
                            ' fill text field 49 and amount fields 95 to 103.
                            Arr_t11(10) = OdbcReader_JIHON2("t2_J0001")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0011")) = False Then
                            Arr_t11(11) = OdbcReader_JIHON2("t2_J0011")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0012")) = False Then
                            Arr_t11(12) = OdbcReader_JIHON2("t2_J0012")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0013")) = False Then
                            Arr_t11(13) = OdbcReader_JIHON2("t2_J0013")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0014")) = False Then
                            Arr_t11(14) = OdbcReader_JIHON2("t2_J0014")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0015")) = False Then
                            Arr_t11(15) = OdbcReader_JIHON2("t2_J0015")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0016")) = False Then
                            Arr_t11(16) = OdbcReader_JIHON2("t2_J0016")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0017")) = False Then
                            Arr_t11(17) = OdbcReader_JIHON2("t2_J0017")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0018")) = False Then
                            Arr_t11(18) = OdbcReader_JIHON2("t2_J0018")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t2_J0019")) = False Then
                            Arr_t11(19) = OdbcReader_JIHON2("t2_J0019")
                        End If

                        '3
                        If IsDBNull(OdbcReader_JIHON2("t3_J0001")) = False Then
                            ' t3 is the DIV 4 row. Indexes 20 to 29 feed text field 50 and amount
                            ' fields 104 to 112.
                            Arr_t11(20) = OdbcReader_JIHON2("t3_J0001")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0011")) = False Then
                            Arr_t11(21) = OdbcReader_JIHON2("t3_J0011")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0012")) = False Then
                            Arr_t11(22) = OdbcReader_JIHON2("t3_J0012")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0013")) = False Then
                            Arr_t11(23) = OdbcReader_JIHON2("t3_J0013")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0014")) = False Then
                            Arr_t11(24) = OdbcReader_JIHON2("t3_J0014")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0015")) = False Then
                            Arr_t11(25) = OdbcReader_JIHON2("t3_J0015")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0016")) = False Then
                            Arr_t11(26) = OdbcReader_JIHON2("t3_J0016")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0017")) = False Then
                            Arr_t11(27) = OdbcReader_JIHON2("t3_J0017")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0018")) = False Then
                            Arr_t11(28) = OdbcReader_JIHON2("t3_J0018")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t3_J0019")) = False Then
                            Arr_t11(29) = OdbcReader_JIHON2("t3_J0019")
                        End If

                        '4
                        If IsDBNull(OdbcReader_JIHON2("t4_J0001")) = False Then
                            ' t4 is the DIV 5 row, at indexes 30 to 39. For example, t4_J0011 goes
                            ' to index 31, becomes T_15_02 and is written to field 113.
                            Arr_t11(30) = OdbcReader_JIHON2("t4_J0001")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0011")) = False Then
                            Arr_t11(31) = OdbcReader_JIHON2("t4_J0011")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0012")) = False Then
                            Arr_t11(32) = OdbcReader_JIHON2("t4_J0012")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0013")) = False Then
                            Arr_t11(33) = OdbcReader_JIHON2("t4_J0013")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0014")) = False Then
                            Arr_t11(34) = OdbcReader_JIHON2("t4_J0014")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0015")) = False Then
                            Arr_t11(35) = OdbcReader_JIHON2("t4_J0015")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0016")) = False Then
                            Arr_t11(36) = OdbcReader_JIHON2("t4_J0016")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0017")) = False Then
                            Arr_t11(37) = OdbcReader_JIHON2("t4_J0017")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0018")) = False Then
                            Arr_t11(38) = OdbcReader_JIHON2("t4_J0018")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t4_J0019")) = False Then
                            Arr_t11(39) = OdbcReader_JIHON2("t4_J0019")
                        End If

                        '5
                        If IsDBNull(OdbcReader_JIHON2("t5_J0001")) = False Then
                            ' t5 is the DIV 6 row, at indexes 40 to 49. These values are written
                            ' to text field 52 and amount fields 122 to 130.
                            Arr_t11(40) = OdbcReader_JIHON2("t5_J0001")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0011")) = False Then
                            Arr_t11(41) = OdbcReader_JIHON2("t5_J0011")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0012")) = False Then
                            Arr_t11(42) = OdbcReader_JIHON2("t5_J0012")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0013")) = False Then
                            Arr_t11(43) = OdbcReader_JIHON2("t5_J0013")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0014")) = False Then
                            Arr_t11(44) = OdbcReader_JIHON2("t5_J0014")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0015")) = False Then
                            Arr_t11(45) = OdbcReader_JIHON2("t5_J0015")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0016")) = False Then
                            Arr_t11(46) = OdbcReader_JIHON2("t5_J0016")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0017")) = False Then
                            Arr_t11(47) = OdbcReader_JIHON2("t5_J0017")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0018")) = False Then
                            Arr_t11(48) = OdbcReader_JIHON2("t5_J0018")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t5_J0019")) = False Then
                            Arr_t11(49) = OdbcReader_JIHON2("t5_J0019")
                        End If

                        '6
                        If IsDBNull(OdbcReader_JIHON2("t6_J0001")) = False Then
                            ' t6 is the DIV 7 row and the last block, at indexes 50 to 59. It
                            ' feeds text field 53 and amount fields 131 to 139.
                            Arr_t11(50) = OdbcReader_JIHON2("t6_J0001")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0011")) = False Then
                            Arr_t11(51) = OdbcReader_JIHON2("t6_J0011")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0012")) = False Then
                            Arr_t11(52) = OdbcReader_JIHON2("t6_J0012")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0013")) = False Then
                            Arr_t11(53) = OdbcReader_JIHON2("t6_J0013")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0014")) = False Then
                            Arr_t11(54) = OdbcReader_JIHON2("t6_J0014")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0015")) = False Then
                            Arr_t11(55) = OdbcReader_JIHON2("t6_J0015")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0016")) = False Then
                            Arr_t11(56) = OdbcReader_JIHON2("t6_J0016")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0017")) = False Then
                            Arr_t11(57) = OdbcReader_JIHON2("t6_J0017")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0018")) = False Then
                            Arr_t11(58) = OdbcReader_JIHON2("t6_J0018")
                        End If
                        If IsDBNull(OdbcReader_JIHON2("t6_J0019")) = False Then
                            ' Index 59, t6.J0019, is the last slot filled here. It becomes T_17_10
                            ' and then field 139.
                            Arr_t11(59) = OdbcReader_JIHON2("t6_J0019")
                        End If

                    End If

                    '2段目
                    SQLstmt2 = ""
                    ' This second query fetches one value, J0151 from JISY08F32C. It becomes
                    ' T_11_01 and is written to field 140.
                    SQLstmt2 = SQLstmt2 & "SELECT " & _
                                        "t1.J0151 As t1_J0151"

                    ' JISY08F32C is read on its own, with no join. J0151 is the only value the
                    ' record takes from this table.
                    SQLstmt2 = SQLstmt2 & " FROM " & _
                                            "JISY08F32C As t1"

                    ' This uses the same year, prefecture and insurer key as the section query,
                    ' including the culture-dependent "/" in the date literal. There is no DIV
                    ' filter here.
                    SQLstmt2 = SQLstmt2 & " WHERE " & _
                                            " t1.NENDO='" & dtYearFr.ToString("yyyy/MM/dd") & "' AND " & _
                                            "t1.TCD=" & OdbcReader_JIHON1("tb1_TCD") & " AND " & _
                                            "t1.HCD=" & OdbcReader_JIHON1("tb1_HCD")

                    ' By this point every value of the section reader has already been copied into
                    ' Arr_t11, so closing that reader here loses nothing.
                    If OdbcReader_JIHON2 IsNot Nothing Then OdbcReader_JIHON2.Dispose()
                    ' This reader stays open for the rest of the pass. It is closed by the next
                    ' pass's Dispose, or by the Finally after the last pass.
                    OdbcReader_JIHON2 = dbj.ExecuteSql2(SQLstmt2)

                    ' A bound of 1 gives entries 0 and 1. Only entry 0 is ever filled or read.
                    Dim Arr_t21(1) As String
                    ' Arr_t21 is re-created on each pass, so a missing row or a NULL J0151 leaves
                    ' Nothing rather than the previous insurer's value. Only the first row is
                    ' used.
                    If OdbcReader_JIHON2.HasRows AndAlso OdbcReader_JIHON2.Read() Then
                        '1
                        If IsDBNull(OdbcReader_JIHON2("t1_J0151")) = False Then
                            ' The value is stored as a string and turned back into a number by
                            ' CDbl, both for the sign test and for the 10^8 scaling at field 140.
                            Arr_t21(0) = OdbcReader_JIHON2("t1_J0151")
                        End If
                    End If

                    ' Naming is T_1s_cc. s=1 is the JISY08F32C value and s=2..7 are sections DIV
                    ' 2..7 (aliases t1..t6). cc=01 is J0001 and cc=02..10 are J0011..J0019. For
                    ' example, T_15_04 = Arr_t11(33) = t4.J0013, the DIV 5 row.
                    Dim T_11_01 As String = Arr_t21(0)
                    ' J0001 of each section is text. T_12_01 to T_17_01 go to fields 48 to 53 in
                    ' DIV order, each padded with spaces while modString.LenB of it is under 10,
                    ' and kept whole when it is 10 or more.
                    Dim T_12_01 As String = Arr_t11(0)
                    Dim T_13_01 As String = Arr_t11(10)
                    Dim T_14_01 As String = Arr_t11(20)
                    Dim T_15_01 As String = Arr_t11(30)
                    Dim T_16_01 As String = Arr_t11(40)
                    Dim T_17_01 As String = Arr_t11(50)
                    ' The _02 to _10 names hold the nine amounts of a section. _02 is J0011 and
                    ' opens each run of nine fields, at 86, 95, 104, 113, 122 and 131.
                    Dim T_12_02 As String = Arr_t11(1)
                    Dim T_13_02 As String = Arr_t11(11)
                    Dim T_14_02 As String = Arr_t11(21)
                    Dim T_15_02 As String = Arr_t11(31)
                    Dim T_16_02 As String = Arr_t11(41)
                    Dim T_17_02 As String = Arr_t11(51)
                    Dim T_12_03 As String = Arr_t11(2)
                    Dim T_13_03 As String = Arr_t11(12)
                    Dim T_14_03 As String = Arr_t11(22)
                    Dim T_15_03 As String = Arr_t11(32)
                    Dim T_16_03 As String = Arr_t11(42)
                    Dim T_17_03 As String = Arr_t11(52)
                    Dim T_12_04 As String = Arr_t11(3)
                    Dim T_13_04 As String = Arr_t11(13)
                    Dim T_14_04 As String = Arr_t11(23)
                    Dim T_15_04 As String = Arr_t11(33)
                    Dim T_16_04 As String = Arr_t11(43)
                    Dim T_17_04 As String = Arr_t11(53)
                    Dim T_12_05 As String = Arr_t11(4)
                    Dim T_13_05 As String = Arr_t11(14)
                    Dim T_14_05 As String = Arr_t11(24)
                    Dim T_15_05 As String = Arr_t11(34)
                    Dim T_16_05 As String = Arr_t11(44)
                    Dim T_17_05 As String = Arr_t11(54)
                    Dim T_12_06 As String = Arr_t11(5)
                    Dim T_13_06 As String = Arr_t11(15)
                    Dim T_14_06 As String = Arr_t11(25)
                    Dim T_15_06 As String = Arr_t11(35)
                    Dim T_16_06 As String = Arr_t11(45)
                    Dim T_17_06 As String = Arr_t11(55)
                    Dim T_12_07 As String = Arr_t11(6)
                    Dim T_13_07 As String = Arr_t11(16)
                    Dim T_14_07 As String = Arr_t11(26)
                    Dim T_15_07 As String = Arr_t11(36)
                    Dim T_16_07 As String = Arr_t11(46)
                    Dim T_17_07 As String = Arr_t11(56)
                    ' T_12_08 to T_17_08 hold J0017, taken from slots 7, 17, 27, 37, 47 and 57.
                    ' The preset loop leaves these slots at Nothing unless a value was read for
                    ' them.
                    Dim T_12_08 As String = Arr_t11(7)
                    Dim T_13_08 As String = Arr_t11(17)
                    Dim T_14_08 As String = Arr_t11(27)
                    Dim T_15_08 As String = Arr_t11(37)
                    Dim T_16_08 As String = Arr_t11(47)
                    Dim T_17_08 As String = Arr_t11(57)
                    Dim T_12_09 As String = Arr_t11(8)
                    Dim T_13_09 As String = Arr_t11(18)
                    Dim T_14_09 As String = Arr_t11(28)
                    Dim T_15_09 As String = Arr_t11(38)
                    Dim T_16_09 As String = Arr_t11(48)
                    Dim T_17_09 As String = Arr_t11(58)
                    Dim T_12_10 As String = Arr_t11(9)
                    Dim T_13_10 As String = Arr_t11(19)
                    Dim T_14_10 As String = Arr_t11(29)
                    Dim T_15_10 As String = Arr_t11(39)
                    Dim T_16_10 As String = Arr_t11(49)
                    ' T_17_10 is Arr_t11(59), which is t6.J0019 and the last section amount; it is
                    ' written to field 139.
                    Dim T_17_10 As String = Arr_t11(59)

                    ' OUTCNT is the index of the last filled row and is -1 when there are none.
                    ' ReDim Preserve can only grow the last dimension, which is why rows are the
                    ' second index and fields (0..200) the first.
                    OUTCNT = OUTCNT + 1
                    ' The row is added before any of its fields is set. For example, after two
                    ' rows OUTCNT is 1; the third row makes it 2 and the array JISYFDW(200, 2),
                    ' which holds three rows. Fields 0 to 6 that follow form the row header:
                    ' two-digit year, prefecture, insurer, a constant, the run date, DIV and
                    ' filler.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ''0
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcReader_JIHON1("tb1_NENDO")).ToString("yy")
                    ' The prefecture is written as 2 digits, so TCD 7 gives "07". Val stops at the
                    ' first non-numeric character.
                    JISYFDW(1, OUTCNT) = Val(OdbcReader_JIHON1("tb1_TCD")).ToString("00")
                    ' The insurer is written as 3 digits, so HCD 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(OdbcReader_JIHON1("tb1_HCD")).ToString("000")
                    ' Every row this function writes carries the constant "01" here.
                    JISYFDW(3, OUTCNT) = "01"
                    ' This is the run date in yyMMdd, not the data year, so the same data gives
                    ' different records on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This looks up DIV by HCD and TCD, as the main query's EXISTS matches both
                    ' HCD and TCD. Val turns a non-numeric result into 0. The "0" format gives one
                    ' digit for 0-9 and more digits for larger values.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcReader_JIHON1("tb1_HCD") & " and TCD=" & OdbcReader_JIHON1("tb1_TCD"))).ToString("0")
                    ' This field is 84 spaces of filler. Slots 7-46, 54-76 and 141-200 are not
                    ' written by this function and stay Nothing in each new row.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ''140
                    If CDbl(T_11_01) >= 0 Then
                        ' Every amount field is 13 characters: a sign ("0" for zero or positive,
                        ' "-" for negative) then the absolute value as 12 zero-padded digits. This
                        ' one is scaled by 10^8 first, so 0.0123 becomes 1230000 and gives
                        ' "0000001230000", and -2.5 gives "-000250000000". The scaled Double is
                        ' turned back into a string for Decimal.Parse. Any fraction left is
                        ' rounded by the format, and a value over 12 digits widens the field
                        ' instead of being cut.
                        JISYFDW(140, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(CDbl(T_11_01) * 100000000)).ToString("000000000000")
                    Else
                        ' In the negative branch, as in the positive one, Abs is taken, so only
                        ' the first character differs between them. For example, -0.0123 scales to
                        ' -1230000 and is written as "-000001230000", still 13 characters long.
                        JISYFDW(140, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(CDbl(T_11_01) * 100000000)).ToString("000000000000")
                    End If

                    ''47
                    JISYFDW(47, OUTCNT) = If(modString.LenB(OdbcReader_JIHON1("tb1_J0001")) < 10,
                                                     OdbcReader_JIHON1("tb1_J0001") & Space(10 - modString.LenB(OdbcReader_JIHON1("tb1_J0001"))),
                                                     OdbcReader_JIHON1("tb1_J0001"))
                    ''77
                    If OdbcReader_JIHON1("tb1_J0011") >= 0 Then
                        ' Main-row amounts are compared with 0 directly from the reader and parsed
                        ' without scaling. For example, 1234 gives "0000000001234", and 1234.6 is
                        ' rounded by the format to "0000000001235".
                        JISYFDW(77, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0011"))).ToString("000000000000")
                    Else
                        ' -1234 gives "-000000001234". The sign is written by hand because only
                        ' the absolute value goes through the format.
                        JISYFDW(77, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0011"))).ToString("000000000000")
                    End If

                    ''78
                    If OdbcReader_JIHON1("tb1_J0012") >= 0 Then
                        ' J0012 goes to field 78, following the column-plus-66 rule of fields 77
                        ' to 85. For example, 0 gives "0000000000000".
                        JISYFDW(78, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0012"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0012"))).ToString("000000000000")
                    End If

                    ''79
                    If OdbcReader_JIHON1("tb1_J0013") >= 0 Then
                        ' J0013 goes to field 79 (13 + 66). For example, 98765 gives "0000098765"
                        ' padded to "0000000098765".
                        JISYFDW(79, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0013"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0013"))).ToString("000000000000")
                    End If

                    ''80
                    If OdbcReader_JIHON1("tb1_J0014") >= 0 Then
                        ' J0014 goes to field 80. A value of exactly 999999999999 still fits and
                        ' gives "0999999999999".
                        JISYFDW(80, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0014"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0014"))).ToString("000000000000")
                    End If

                    ''81
                    If OdbcReader_JIHON1("tb1_J0015") >= 0 Then
                        ' J0015 goes to field 81. For example, -0.4 rounds to zero digits but
                        ' keeps its sign, giving "-000000000000".
                        JISYFDW(81, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0015"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0015"))).ToString("000000000000")
                    End If

                    ''82
                    If OdbcReader_JIHON1("tb1_J0016") >= 0 Then
                        ' J0016 goes to field 82. This is the last of the unscaled run before
                        ' J0017 at field 83.
                        JISYFDW(82, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0016"))).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0016"))).ToString("000000000000")
                    End If

                    ''83
                    If OdbcReader_JIHON1("tb1_J0017") >= 0 Then
                        ' J0017 is the only main-row amount that is scaled, by 10^5. For example,
                        ' 1.23456 becomes 123456 and gives "0000000123456". The multiply happens
                        ' on the reader value before parsing.
                        JISYFDW(83, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0017") * 100000)).ToString("000000000000")
                    Else
                        ' Negative scaled example: -1.5 times 100000 is -150000, which is written
                        ' as "-000000150000".
                        JISYFDW(83, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0017") * 100000)).ToString("000000000000")
                    End If

                    ''84
                    If OdbcReader_JIHON1("tb1_J0018") >= 0 Then
                        ' J0018 goes back to the unscaled rule, like every main-row amount except
                        ' J0017.
                        JISYFDW(84, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0018"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0018"))).ToString("000000000000")
                    End If

                    ''85
                    If OdbcReader_JIHON1("tb1_J0019") >= 0 Then
                        ' J0019 goes to field 85 and closes the main-row amounts. The section
                        ' values from Arr_t11 follow.
                        JISYFDW(85, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0019"))).ToString("000000000000")
                    Else
                        JISYFDW(85, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(OdbcReader_JIHON1("tb1_J0019"))).ToString("000000000000")
                    End If

                    ''48
                    JISYFDW(48, OUTCNT) = If(modString.LenB(T_12_01) < 10,
                                                      T_12_01 & Space(10 - modString.LenB(T_12_01)),
                                                      T_12_01)

                    ''86
                    If CDbl(T_12_02) >= 0 Then
                        ' DIV 2 amounts (t1, J0011-J0019) go to fields 86-94. CDbl drives the sign
                        ' test, and zero takes the "0" sign.
                        JISYFDW(86, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_12_02)).ToString("000000000000")
                    Else
                        ' Section amounts follow one rule: field = 86 + 9 * (DIV - 2) + (column -
                        ' 11), for columns J0011 to J0019. For DIV 5 J0013 that is 86 + 27 + 2 =
                        ' 115.
                        JISYFDW(86, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_12_02)).ToString("000000000000")
                    End If

                    ''87
                    If CDbl(T_12_03) >= 0 Then
                        ' Field 87 is DIV 2 J0012 (86 + 0 + 1), read from Arr_t11(2).
                        JISYFDW(87, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_12_03)).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_12_03)).ToString("000000000000")
                    End If

                    ''88
                    If CDbl(T_12_04) >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_12_04)).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_12_04)).ToString("000000000000")
                    End If

                    ''89
                    If CDbl(T_12_05) >= 0 Then
                        ' Field 89 is DIV 2 J0014 (86 + 3). For example, 500 gives
                        ' "0000000000500".
                        JISYFDW(89, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_12_05)).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_12_05)).ToString("000000000000")
                    End If

                    ''90
                    If CDbl(T_12_06) >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_12_06)).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_12_06)).ToString("000000000000")
                    End If

                    ''91
                    If CDbl(T_12_07) >= 0 Then
                        ' Field 91 is DIV 2 J0016 (86 + 5), the last unscaled field before the
                        ' scaled J0017 at 92.
                        JISYFDW(91, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_12_07)).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_12_07)).ToString("000000000000")
                    End If

                    ''92
                    If CDbl(T_12_08) >= 0 Then
                        ' The J0017 value of every section gets the same 10^5 scaling: fields 92,
                        ' 101, 110, 119, 128 and 137. For example, 0.5 becomes 50000 and gives
                        ' "0000000050000". The other section amounts are parsed unscaled, with
                        ' fractions rounded by the format.
                        JISYFDW(92, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(CDbl(T_12_08) * 100000)).ToString("000000000000")
                    Else
                        ' Negative scaled example: -0.5 becomes -50000 and is written as
                        ' "-000000050000". A magnitude under 0.000005 rounds to all zeros, and a
                        ' negative value of that size still keeps the "-".
                        JISYFDW(92, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(CDbl(T_12_08) * 100000)).ToString("000000000000")
                    End If

                    ''93
                    If CDbl(T_12_09) >= 0 Then
                        ' Field 93 is DIV 2 J0018 (86 + 7), back to the unscaled rule.
                        JISYFDW(93, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_12_09)).ToString("000000000000")
                    Else
                        JISYFDW(93, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_12_09)).ToString("000000000000")
                    End If

                    ''94
                    If CDbl(T_12_10) >= 0 Then
                        ' Field 94 is DIV 2 J0019 and closes the DIV 2 run of nine fields.
                        JISYFDW(94, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_12_10)).ToString("000000000000")
                    Else
                        JISYFDW(94, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_12_10)).ToString("000000000000")
                    End If

                    ''49
                    JISYFDW(49, OUTCNT) = If(modString.LenB(T_13_01) < 10,
                                                 T_13_01 & Space(10 - modString.LenB(T_13_01)),
                                                 T_13_01)

                    ''95
                    If CDbl(T_13_02) >= 0 Then
                        ' DIV 3 amounts (t2, J0011-J0019) go to fields 95-103.
                        JISYFDW(95, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_13_02)).ToString("000000000000")
                    Else
                        ' DIV 3 fields start at 95 = 86 + 9 * (3 - 2). For example, -7 here is
                        ' written as "-000000000007".
                        JISYFDW(95, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_13_02)).ToString("000000000000")
                    End If

                    ''96
                    If CDbl(T_13_03) >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_13_03)).ToString("000000000000")
                    Else
                        JISYFDW(96, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_13_03)).ToString("000000000000")
                    End If

                    ''97
                    If CDbl(T_13_04) >= 0 Then
                        ' Field 97 is DIV 3 J0013 (95 + 2), from T_13_04 = Arr_t11(13).
                        JISYFDW(97, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_13_04)).ToString("000000000000")
                    Else
                        JISYFDW(97, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_13_04)).ToString("000000000000")
                    End If

                    ''98
                    If CDbl(T_13_05) >= 0 Then
                        JISYFDW(98, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_13_05)).ToString("000000000000")
                    Else
                        JISYFDW(98, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_13_05)).ToString("000000000000")

                    End If

                    ''99
                    If CDbl(T_13_06) >= 0 Then
                        ' Field 99 is DIV 3 J0015 (95 + 4).
                        JISYFDW(99, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_13_06)).ToString("000000000000")
                    Else
                        JISYFDW(99, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_13_06)).ToString("000000000000")
                    End If

                    ''100
                    If CDbl(T_13_07) >= 0 Then
                        ' Field 100 is DIV 3 J0016 (95 + 5). This is the first field number with
                        ' three digits, but the format is the same.
                        JISYFDW(100, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_13_07)).ToString("000000000000")
                    Else
                        JISYFDW(100, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_13_07)).ToString("000000000000")
                    End If

                    ''101
                    If CDbl(T_13_08) >= 0 Then
                        ' Field 101 is DIV 3 J0017 (86 + 9 + 6 = 101), scaled by 10^5 like the
                        ' other J0017 fields.
                        JISYFDW(101, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(CDbl(T_13_08) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(101, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(CDbl(T_13_08) * 100000)).ToString("000000000000")
                    End If

                    ''102
                    If CDbl(T_13_09) >= 0 Then
                        ' Field 102 is DIV 3 J0018 (95 + 7), unscaled.
                        JISYFDW(102, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_13_09)).ToString("000000000000")
                    Else
                        JISYFDW(102, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_13_09)).ToString("000000000000")
                    End If

                    ''103
                    If CDbl(T_13_10) >= 0 Then
                        ' Field 103 is DIV 3 J0019 and closes the DIV 3 run.
                        JISYFDW(103, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_13_10)).ToString("000000000000")
                    Else
                        JISYFDW(103, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_13_10)).ToString("000000000000")
                    End If

                    ''50
                    JISYFDW(50, OUTCNT) = If(modString.LenB(T_14_01) < 10,
                                                     T_14_01 & Space(10 - modString.LenB(T_14_01)),
                                                     T_14_01)


                    ''104
                    If CDbl(T_14_02) >= 0 Then
                        ' DIV 4 amounts (t3, J0011-J0019) go to fields 104-112.
                        JISYFDW(104, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_14_02)).ToString("000000000000")
                    Else
                        ' Field 104 opens DIV 4 (86 + 9 * 2). The sign is chosen with CDbl, while
                        ' the digits come from Decimal.Parse of the same string.
                        JISYFDW(104, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_14_02)).ToString("000000000000")
                    End If

                    ''105
                    If CDbl(T_14_03) >= 0 Then
                        JISYFDW(105, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_14_03)).ToString("000000000000")
                    Else
                        JISYFDW(105, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_14_03)).ToString("000000000000")
                    End If

                    ''106
                    If CDbl(T_14_04) >= 0 Then
                        ' Field 106 is DIV 4 J0013 (104 + 2), from T_14_04 = Arr_t11(23).
                        JISYFDW(106, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_14_04)).ToString("000000000000")
                    Else
                        JISYFDW(106, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_14_04)).ToString("000000000000")
                    End If

                    ''107
                    If CDbl(T_14_05) >= 0 Then
                        JISYFDW(107, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_14_05)).ToString("000000000000")
                    Else
                        JISYFDW(107, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_14_05)).ToString("000000000000")
                    End If

                    ''108
                    If CDbl(T_14_06) >= 0 Then
                        ' Field 108 is DIV 4 J0015 (104 + 4).
                        JISYFDW(108, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_14_06)).ToString("000000000000")
                    Else
                        JISYFDW(108, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_14_06)).ToString("000000000000")
                    End If

                    ''109
                    If CDbl(T_14_07) >= 0 Then
                        JISYFDW(109, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_14_07)).ToString("000000000000")
                    Else
                        JISYFDW(109, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_14_07)).ToString("000000000000")
                    End If

                    ''110
                    If CDbl(T_14_08) >= 0 Then
                        ' Field 110 is DIV 4 J0017 (86 + 18 + 6 = 110). For example, 0.12345
                        ' becomes 12345, which is written as "0000000012345".
                        JISYFDW(110, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(CDbl(T_14_08) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(110, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(CDbl(T_14_08) * 100000)).ToString("000000000000")
                    End If

                    ''111
                    If CDbl(T_14_09) >= 0 Then
                        ' Field 111 is DIV 4 J0018 (104 + 7), unscaled.
                        JISYFDW(111, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_14_09)).ToString("000000000000")
                    Else
                        JISYFDW(111, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_14_09)).ToString("000000000000")
                    End If

                    ''112
                    If CDbl(T_14_10) >= 0 Then
                        ' Field 112 is DIV 4 J0019 and closes the DIV 4 run.
                        JISYFDW(112, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_14_10)).ToString("000000000000")
                    Else
                        JISYFDW(112, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_14_10)).ToString("000000000000")
                    End If


                    ''51
                    JISYFDW(51, OUTCNT) = If(modString.LenB(T_15_01) < 10,
                                                       T_15_01 & Space(10 - modString.LenB(T_15_01)),
                                                       T_15_01)


                    ''113
                    If CDbl(T_15_02) >= 0 Then
                        ' DIV 5 amounts (t4, J0011-J0019) go to fields 113-121.
                        JISYFDW(113, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_15_02)).ToString("000000000000")
                    Else
                        ' Field 113 opens DIV 5 (86 + 9 * 3).
                        JISYFDW(113, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_15_02)).ToString("000000000000")
                    End If

                    ''114
                    If CDbl(T_15_03) >= 0 Then
                        JISYFDW(114, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_15_03)).ToString("000000000000")
                    Else
                        JISYFDW(114, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_15_03)).ToString("000000000000")
                    End If

                    ''115
                    If CDbl(T_15_04) >= 0 Then
                        ' Field 115 is DIV 5 J0013. For example, 42.5 is rounded by the format to
                        ' "0000000000043".
                        JISYFDW(115, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_15_04)).ToString("000000000000")
                    Else
                        JISYFDW(115, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_15_04)).ToString("000000000000")
                    End If

                    ''116
                    If CDbl(T_15_05) >= 0 Then
                        JISYFDW(116, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_15_05)).ToString("000000000000")
                    Else
                        JISYFDW(116, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_15_05)).ToString("000000000000")
                    End If

                    ''117
                    If CDbl(T_15_06) >= 0 Then
                        ' Field 117 is DIV 5 J0015 (113 + 4).
                        JISYFDW(117, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_15_06)).ToString("000000000000")
                    Else
                        JISYFDW(117, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_15_06)).ToString("000000000000")
                    End If

                    ''118
                    If CDbl(T_15_07) >= 0 Then
                        JISYFDW(118, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_15_07)).ToString("000000000000")
                    Else
                        JISYFDW(118, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_15_07)).ToString("000000000000")
                    End If


                    ''119
                    If CDbl(T_15_08) >= 0 Then
                        ' Field 119 is DIV 5 J0017 (86 + 27 + 6 = 119), scaled by 10^5.
                        JISYFDW(119, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(CDbl(T_15_08) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(119, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(CDbl(T_15_08) * 100000)).ToString("000000000000")
                    End If

                    ''120
                    If CDbl(T_15_09) >= 0 Then
                        ' Field 120 is DIV 5 J0018 (113 + 7), unscaled.
                        JISYFDW(120, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_15_09)).ToString("000000000000")
                    Else
                        JISYFDW(120, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_15_09)).ToString("000000000000")
                    End If

                    ''121
                    If CDbl(T_15_10) >= 0 Then
                        ' Field 121 is DIV 5 J0019 and closes the DIV 5 run.
                        JISYFDW(121, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_15_10)).ToString("000000000000")
                    Else
                        JISYFDW(121, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_15_10)).ToString("000000000000")
                    End If


                    ''52
                    JISYFDW(52, OUTCNT) = If(modString.LenB(T_16_01) < 10,
                                                     T_16_01 & Space(10 - modString.LenB(T_16_01)),
                                                     T_16_01)


                    ''122
                    If CDbl(T_16_02) >= 0 Then
                        ' DIV 6 amounts (t5, J0011-J0019) go to fields 122-130.
                        JISYFDW(122, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_16_02)).ToString("000000000000")
                    Else
                        ' Field 122 opens DIV 6 (86 + 9 * 4), from T_16_02 = Arr_t11(41).
                        JISYFDW(122, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_16_02)).ToString("000000000000")
                    End If

                    ''123
                    If CDbl(T_16_03) >= 0 Then
                        JISYFDW(123, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_16_03)).ToString("000000000000")
                    Else
                        JISYFDW(123, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_16_03)).ToString("000000000000")
                    End If


                    ''124
                    If CDbl(T_16_04) >= 0 Then
                        ' Field 124 is DIV 6 J0013 (122 + 2).
                        JISYFDW(124, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_16_04)).ToString("000000000000")
                    Else
                        JISYFDW(124, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_16_04)).ToString("000000000000")
                    End If


                    ''125
                    If CDbl(T_16_05) >= 0 Then
                        JISYFDW(125, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_16_05)).ToString("000000000000")
                    Else
                        JISYFDW(125, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_16_05)).ToString("000000000000")
                    End If


                    ''126
                    If CDbl(T_16_06) >= 0 Then
                        ' Field 126 is DIV 6 J0015 (122 + 4).
                        JISYFDW(126, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_16_06)).ToString("000000000000")
                    Else
                        JISYFDW(126, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_16_06)).ToString("000000000000")
                    End If


                    ''127
                    If CDbl(T_16_07) >= 0 Then
                        JISYFDW(127, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_16_07)).ToString("000000000000")
                    Else
                        JISYFDW(127, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_16_07)).ToString("000000000000")
                    End If


                    ''128
                    If CDbl(T_16_08) >= 0 Then
                        ' Field 128 is DIV 6 J0017 (86 + 36 + 6 = 128), scaled by 10^5.
                        JISYFDW(128, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(CDbl(T_16_08) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(128, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(CDbl(T_16_08) * 100000)).ToString("000000000000")
                    End If

                    ''129
                    If CDbl(T_16_09) >= 0 Then
                        ' Field 129 is DIV 6 J0018 (122 + 7), unscaled.
                        JISYFDW(129, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_16_09)).ToString("000000000000")
                    Else
                        JISYFDW(129, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_16_09)).ToString("000000000000")
                    End If

                    ''130
                    If CDbl(T_16_10) >= 0 Then
                        ' Field 130 is DIV 6 J0019 and closes the DIV 6 run.
                        JISYFDW(130, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_16_10)).ToString("000000000000")
                    Else
                        JISYFDW(130, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_16_10)).ToString("000000000000")
                    End If


                    ''53
                    JISYFDW(53, OUTCNT) = If(modString.LenB(T_17_01) < 10,
                                                       T_17_01 & Space(10 - modString.LenB(T_17_01)),
                                                       T_17_01)


                    ''131
                    If CDbl(T_17_02) >= 0 Then
                        ' DIV 7 amounts (t6, J0011-J0019) go to fields 131-139.
                        JISYFDW(131, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_17_02)).ToString("000000000000")
                    Else
                        ' Field 131 opens DIV 7, the last section (86 + 9 * 5), from T_17_02 =
                        ' Arr_t11(51).
                        JISYFDW(131, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_17_02)).ToString("000000000000")
                    End If


                    ''132
                    If CDbl(T_17_03) >= 0 Then
                        ' Field 132 is DIV 7 J0012 (131 + 1).
                        JISYFDW(132, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_17_03)).ToString("000000000000")
                    Else
                        JISYFDW(132, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_17_03)).ToString("000000000000")
                    End If


                    ''133
                    If CDbl(T_17_04) >= 0 Then
                        JISYFDW(133, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_17_04)).ToString("000000000000")
                    Else
                        JISYFDW(133, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_17_04)).ToString("000000000000")
                    End If


                    ''134
                    If CDbl(T_17_05) >= 0 Then
                        ' Field 134 is DIV 7 J0014 (131 + 3).
                        JISYFDW(134, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_17_05)).ToString("000000000000")
                    Else
                        JISYFDW(134, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_17_05)).ToString("000000000000")
                    End If


                    ''135
                    If CDbl(T_17_06) >= 0 Then
                        JISYFDW(135, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_17_06)).ToString("000000000000")
                    Else
                        JISYFDW(135, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_17_06)).ToString("000000000000")
                    End If


                    ''136
                    If CDbl(T_17_07) >= 0 Then
                        ' Field 136 is DIV 7 J0016 (131 + 5).
                        JISYFDW(136, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_17_07)).ToString("000000000000")
                    Else
                        JISYFDW(136, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_17_07)).ToString("000000000000")
                    End If


                    ''137
                    If CDbl(T_17_08) >= 0 Then
                        ' Field 137 is DIV 7 J0017 (86 + 45 + 6) and the last field scaled by 10^5
                        ' in the record.
                        JISYFDW(137, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(CDbl(T_17_08) * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(137, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(CDbl(T_17_08) * 100000)).ToString("000000000000")
                    End If

                    ''138
                    If CDbl(T_17_09) >= 0 Then
                        ' Field 138 is DIV 7 J0018 (131 + 7), unscaled.
                        JISYFDW(138, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_17_09)).ToString("000000000000")
                    Else
                        JISYFDW(138, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_17_09)).ToString("000000000000")
                    End If

                    ''139
                    If CDbl(T_17_10) >= 0 Then
                        JISYFDW(139, OUTCNT) = "0" & System.Math.Abs(Decimal.Parse(T_17_10)).ToString("000000000000")
                    Else
                        ' Field 139 is the last one written in the loop. The loop then reads the
                        ' next main row, and both per-row queries are rebuilt from that row's key.
                        JISYFDW(139, OUTCNT) = "-" & System.Math.Abs(Decimal.Parse(T_17_10)).ToString("000000000000")
                    End If
                Loop
            End If

        Catch ex As Exception
            ' The function name is put in front of the message, and the original exception is kept
            ' as InnerException.
            Throw New Exception("DJOY07033F01 " & ex.Message, ex)
        Finally
            ' JIHON2 is closed first. It holds the last pass's J0151 reader, or the section reader
            ' if the failure came between the two per-row queries.
            If OdbcReader_JIHON2 IsNot Nothing Then OdbcReader_JIHON2.Dispose()
            ' JIHON1 is closed here whether or not an exception occurred.
            If OdbcReader_JIHON1 IsNot Nothing Then OdbcReader_JIHON1.Dispose()
        End Try

        ' A run with no matching rows also returns True, with OUTCNT still at -1.
        DJOY07033F01 = True

    End Function
End Class
