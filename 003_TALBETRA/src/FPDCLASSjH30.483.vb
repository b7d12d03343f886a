' Builds fixed-layout records from the table JISY08F11B and appends them to the array JISYFDW. One
' record is written for each summary row (DIV 16) that passes the year, prefecture, insurer and
' master-table filters. DJOY07016F04 runs the summary query once, and for every summary row it
' reads, it runs a second query that self-joins the six detail rows (DIV 17 to 22) with the same
' year, prefecture and insurer. The detail values are staged in a string array, and then the code
' and nine amounts of the summary row and of each detail row are written into numbered fields of
' the new record. OUTCNT and JISYFDW live outside the method, so each call continues from whatever
' OUTCNT holds on entry. ToNumericCodeText checks every code that is spliced unquoted into either
' query, and any failure is rethrown with the method name in front.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one record to JISYFDW for each summary row found for the prefecture, the optional
    ''' insurer and the fiscal years in range. Each record holds the summary row's values and those
    ''' of its six detail rows.
    ''' </summary>
    Public Function DJOY07016F04(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '長期・介護レセプト
        Dim DJOY07016F04Err As Boolean : Dim MainLOOP As Boolean : Dim SQL As String = ""

        ' The summary query is built by plain string concatenation. The loop reads its columns by
        ' their tb1_ aliases, so renaming an alias here means renaming every read of it below.
        ' tb1_J0001 and tb1_J0011 to tb1_J0019 feed fields 47 and 77 to 85 of each record.
        Dim RECSTR_1 As String = ""
        RECSTR_1 = "Select "

        RECSTR_1 = RECSTR_1 & " tb1.NENDO As tb1_NENDO"
        RECSTR_1 = RECSTR_1 & ", tb1.TCD As tb1_TCD"
        RECSTR_1 = RECSTR_1 & ", tb1.HCD As tb1_HCD"

        RECSTR_1 = RECSTR_1 & ", tb1.J0001 As tb1_J0001"
        RECSTR_1 = RECSTR_1 & ", tb1.J0011 As tb1_J0011"
        RECSTR_1 = RECSTR_1 & ", tb1.J0012 As tb1_J0012"
        RECSTR_1 = RECSTR_1 & ", tb1.J0013 As tb1_J0013"
        RECSTR_1 = RECSTR_1 & ", tb1.J0014 As tb1_J0014"
        RECSTR_1 = RECSTR_1 & ", tb1.J0015 As tb1_J0015"
        RECSTR_1 = RECSTR_1 & ", tb1.J0016 As tb1_J0016"
        RECSTR_1 = RECSTR_1 & ", tb1.J0017 As tb1_J0017"
        RECSTR_1 = RECSTR_1 & ", tb1.J0018 As tb1_J0018"
        RECSTR_1 = RECSTR_1 & ", tb1.J0019 As tb1_J0019"
        RECSTR_1 = RECSTR_1 & ", tb1.NENDO  As tb1_NENDO "
        RECSTR_1 = RECSTR_1 & ", tb1.TCD  As tb1_TCD "
        RECSTR_1 = RECSTR_1 & ", tb1.HCD  As tb1_HCD "
        ' The summary row and its detail rows live in this same table and are told apart only by
        ' DIV. The detail query inside the loop reads this table again.
        RECSTR_1 = RECSTR_1 & " from JISY08F11B As tb1 "

        ' An empty insurer number selects every insurer of the prefecture. Otherwise only that
        ' insurer is selected. The two branches differ only in the HCD condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A Nothing insurer number also lands in this branch, because VB string comparison
            ' treats Nothing as equal to an empty string.
            RECSTR_1 = RECSTR_1 & " where "
            ' Both year bounds are inclusive. Any apostrophes are doubled because the bounds sit
            ' inside quoted literals.
            RECSTR_1 = RECSTR_1 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' The prefecture code is spliced unquoted. A code that is not all digits throws before
            ' any query runs.
            RECSTR_1 = RECSTR_1 & "  and " & "  tb1.TCD=" & ToNumericCodeText(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
            ' Only summary rows (DIV 16) drive the loop. Their detail rows are fetched separately
            ' below.
            RECSTR_1 = RECSTR_1 & "  and " & "  tb1.DIV=16"

            ' Insurers missing from the insurer master for the same prefecture are skipped.
            RECSTR_1 = RECSTR_1 & " and " & " " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"

            ' Only insurers whose report master flag J_FPD equals 1 are exported. The subquery has
            ' to yield at most one row for each TCD and HCD pair.
            RECSTR_1 = RECSTR_1 & " " & " and " & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1"

            '900番台は除く
            RECSTR_1 = RECSTR_1 & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else

            ' An insurer number made only of spaces is not equal to "", so it comes here instead
            ' of selecting all insurers. ToNumericCodeText then trims it to nothing and throws
            ' before any query runs.
            RECSTR_1 = RECSTR_1 & " where "
            ' Apart from the HCD condition, this branch repeats the other branch word for word. A
            ' change to the year, prefecture, DIV or master-table conditions has to be made in
            ' both places, or the two modes will select different rows.
            RECSTR_1 = RECSTR_1 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            RECSTR_1 = RECSTR_1 & "  and " & "  tb1.TCD=" & ToNumericCodeText(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
            ' HCD is spliced unquoted here, so an insurer number with any non-digit throws before
            ' the query runs.
            RECSTR_1 = RECSTR_1 & "  and " & "  tb1.HCD=" & ToNumericCodeText(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "

            ' As in the other branch, the following conditions keep only insurers present in both
            ' masters and leave out HCD values 901 to 914. Those fourteen are the only values
            ' listed, so an HCD of 900 or 915 passes.
            RECSTR_1 = RECSTR_1 & "  and " & "  tb1.DIV=16"

            RECSTR_1 = RECSTR_1 & " and " & " " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)"

            RECSTR_1 = RECSTR_1 & " " & " and " & " " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1"

            '900番台は除く
            RECSTR_1 = RECSTR_1 & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        DJOY07016F04Err = False

        ' Both readers are declared before Try so that Finally can reach them. They stay Nothing
        ' until a query returns, which is why each disposal is guarded.
        Dim DataReader_1 As OdbcDataReader = Nothing
        Dim DataReader_2 As OdbcDataReader = Nothing

        Try

            ' The summary query has no order by, so records are appended in whatever order the
            ' database returns the summary rows.
            DataReader_1 = dbj.ExecuteSql2(RECSTR_1)

            ' An empty result adds no records and still returns True.
            If DataReader_1.HasRows = True Then
                ' Each pass handles one summary row from start to finish: the detail query, the
                ' slot filling and then one appended record. With OUTCNT at 0 on entry, the first
                ' record lands in column 1, and column 0 of JISYFDW is not written here.
                While DataReader_1.Read() = True

                    '最初の年度を抽出

                    Dim DW_NENDO As Date = DataReader_1("tb1_NENDO")

                    ' The detail query is rebuilt from empty on every pass, because its year,
                    ' prefecture and insurer come from the current summary row. Field 0 of the
                    ' record parses NENDO again with Date.Parse rather than reusing DW_NENDO, so
                    ' NENDO has to read as a date both ways.
                    SQL = ""
                    ' The select list gives each column an alias of the form tN_Jxxxx, and these
                    ' are exactly the names read from DataReader_2 below. Renaming a column here
                    ' means renaming its read as well.
                    SQL = SQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Naming the table six times in FROM forms a cross product, and the WHERE
                    ' clause narrows it to one combination of detail rows per key.
                    SQL = SQL & " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6"

                    ' This is an inner self-join, so a result comes back only when all six detail
                    ' rows exist for the same year, prefecture and insurer. If any one of them is
                    ' missing, the whole set comes back empty.
                    SQL = SQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD"
                    SQL = SQL & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD"
                    SQL = SQL & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD"
                    SQL = SQL & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD"
                    SQL = SQL & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD"

                    ' NENDO is matched as text in yyyy/MM/dd form, built from the year read off
                    ' the summary row. TCD and HCD are checked again by ToNumericCodeText, so a
                    ' stored code containing a non-digit throws and ends the whole export.
                    SQL = SQL & " AND  t1.NENDO='" & DW_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & ToNumericCodeText(Convert.ToString(DataReader_1.Item("tb1_TCD"))) & " AND t1.HCD=" & ToNumericCodeText(Convert.ToString(DataReader_1.Item("tb1_HCD"))) & ""
                    ' In SQL 01+16 evaluates to 17, so t1 through t6 are the detail rows with DIV
                    ' 17 to 22. The summary row has DIV 16, and each detail row n has DIV 16+n.
                    ' Changing the offset moves every detail row at once.
                    SQL = SQL & " AND t1.DIV=01+16 AND t2.DIV=02+16 AND t3.DIV=03+16 AND t4.DIV=04+16 AND t5.DIV=05+16 AND t6.DIV=06+16"

                    ' Disposing the previous pass's reader before the next query keeps at most one
                    ' detail reader open at a time.
                    If DataReader_2 IsNot Nothing Then DataReader_2.Dispose()
                    ' This query runs while the summary reader is still open and positioned on its
                    ' current row.
                    DataReader_2 = dbj.ExecuteSql2(SQL)

                    ' This gives 61 slots, 0 to 60, and slot 60 is never filled. Detail row k
                    ' fills ten slots starting at 10*(k-1): J0001 at +0 and J0011 to J0019 at +1
                    ' to +9. For example, t3_J0015 lands in slot 20+5=25.
                    Dim U_01(60) As String
                    ' The list presets J0011 to J0016, J0018 and J0019 of each detail row. The
                    ' J0001 slots (multiples of ten), the J0017 slots (7, 17 and so on up to 57)
                    ' and slot 60 are not in it.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' The slots hold text because every value, amounts included, is later
                        ' handled as a string: it is compared with 0, parsed by Decimal.Parse and
                        ' padded.
                        U_01(k0) = "0"
                    Next

                    ' When the join returns no row, or a column is DBNull, the matching amount
                    ' slots stay "0" and are written as zero.
                    If DataReader_2.HasRows = True Then

                        ' Only the first joined row is used. If any detail DIV appears more than
                        ' once for a key, the join multiplies rows and the extra ones are ignored.
                        DataReader_2.Read()

                        ' Storing a column in a String slot uses VB's implicit conversion in the
                        ' current culture, and Decimal.Parse later reads it back in that same
                        ' culture. With a point as the decimal separator, a decimal 1234.50
                        ' becomes "1234.50" and parses back to 1234.50.
                        If IsDBNull(DataReader_2.Item("t1_J0001")) = False Then U_01(0) = DataReader_2.Item("t1_J0001")
                        If IsDBNull(DataReader_2.Item("t1_J0011")) = False Then U_01(1) = DataReader_2.Item("t1_J0011")
                        If IsDBNull(DataReader_2.Item("t1_J0012")) = False Then U_01(2) = DataReader_2.Item("t1_J0012")
                        If IsDBNull(DataReader_2.Item("t1_J0013")) = False Then U_01(3) = DataReader_2.Item("t1_J0013")
                        If IsDBNull(DataReader_2.Item("t1_J0014")) = False Then U_01(4) = DataReader_2.Item("t1_J0014")
                        If IsDBNull(DataReader_2.Item("t1_J0015")) = False Then U_01(5) = DataReader_2.Item("t1_J0015")
                        If IsDBNull(DataReader_2.Item("t1_J0016")) = False Then U_01(6) = DataReader_2.Item("t1_J0016")
                        If IsDBNull(DataReader_2.Item("t1_J0017")) = False Then U_01(7) = DataReader_2.Item("t1_J0017")
                        If IsDBNull(DataReader_2.Item("t1_J0018")) = False Then U_01(8) = DataReader_2.Item("t1_J0018")
                        If IsDBNull(DataReader_2.Item("t1_J0019")) = False Then U_01(9) = DataReader_2.Item("t1_J0019")

                        If IsDBNull(DataReader_2.Item("t2_J0001")) = False Then U_01(10) = DataReader_2.Item("t2_J0001")
                        If IsDBNull(DataReader_2.Item("t2_J0011")) = False Then U_01(11) = DataReader_2.Item("t2_J0011")
                        If IsDBNull(DataReader_2.Item("t2_J0012")) = False Then U_01(12) = DataReader_2.Item("t2_J0012")
                        If IsDBNull(DataReader_2.Item("t2_J0013")) = False Then U_01(13) = DataReader_2.Item("t2_J0013")
                        If IsDBNull(DataReader_2.Item("t2_J0014")) = False Then U_01(14) = DataReader_2.Item("t2_J0014")
                        If IsDBNull(DataReader_2.Item("t2_J0015")) = False Then U_01(15) = DataReader_2.Item("t2_J0015")
                        If IsDBNull(DataReader_2.Item("t2_J0016")) = False Then U_01(16) = DataReader_2.Item("t2_J0016")
                        If IsDBNull(DataReader_2.Item("t2_J0017")) = False Then U_01(17) = DataReader_2.Item("t2_J0017")
                        If IsDBNull(DataReader_2.Item("t2_J0018")) = False Then U_01(18) = DataReader_2.Item("t2_J0018")
                        If IsDBNull(DataReader_2.Item("t2_J0019")) = False Then U_01(19) = DataReader_2.Item("t2_J0019")

                        If IsDBNull(DataReader_2.Item("t3_J0001")) = False Then U_01(20) = DataReader_2.Item("t3_J0001")
                        If IsDBNull(DataReader_2.Item("t3_J0011")) = False Then U_01(21) = DataReader_2.Item("t3_J0011")
                        If IsDBNull(DataReader_2.Item("t3_J0012")) = False Then U_01(22) = DataReader_2.Item("t3_J0012")
                        If IsDBNull(DataReader_2.Item("t3_J0013")) = False Then U_01(23) = DataReader_2.Item("t3_J0013")
                        If IsDBNull(DataReader_2.Item("t3_J0014")) = False Then U_01(24) = DataReader_2.Item("t3_J0014")
                        If IsDBNull(DataReader_2.Item("t3_J0015")) = False Then U_01(25) = DataReader_2.Item("t3_J0015")
                        If IsDBNull(DataReader_2.Item("t3_J0016")) = False Then U_01(26) = DataReader_2.Item("t3_J0016")
                        If IsDBNull(DataReader_2.Item("t3_J0017")) = False Then U_01(27) = DataReader_2.Item("t3_J0017")
                        If IsDBNull(DataReader_2.Item("t3_J0018")) = False Then U_01(28) = DataReader_2.Item("t3_J0018")
                        If IsDBNull(DataReader_2.Item("t3_J0019")) = False Then U_01(29) = DataReader_2.Item("t3_J0019")

                        If IsDBNull(DataReader_2.Item("t4_J0001")) = False Then U_01(30) = DataReader_2.Item("t4_J0001")
                        If IsDBNull(DataReader_2.Item("t4_J0011")) = False Then U_01(31) = DataReader_2.Item("t4_J0011")
                        If IsDBNull(DataReader_2.Item("t4_J0012")) = False Then U_01(32) = DataReader_2.Item("t4_J0012")
                        If IsDBNull(DataReader_2.Item("t4_J0013")) = False Then U_01(33) = DataReader_2.Item("t4_J0013")
                        If IsDBNull(DataReader_2.Item("t4_J0014")) = False Then U_01(34) = DataReader_2.Item("t4_J0014")
                        If IsDBNull(DataReader_2.Item("t4_J0015")) = False Then U_01(35) = DataReader_2.Item("t4_J0015")
                        If IsDBNull(DataReader_2.Item("t4_J0016")) = False Then U_01(36) = DataReader_2.Item("t4_J0016")
                        If IsDBNull(DataReader_2.Item("t4_J0017")) = False Then U_01(37) = DataReader_2.Item("t4_J0017")
                        If IsDBNull(DataReader_2.Item("t4_J0018")) = False Then U_01(38) = DataReader_2.Item("t4_J0018")
                        If IsDBNull(DataReader_2.Item("t4_J0019")) = False Then U_01(39) = DataReader_2.Item("t4_J0019")


                        If IsDBNull(DataReader_2.Item("t5_J0001")) = False Then U_01(40) = DataReader_2.Item("t5_J0001")
                        If IsDBNull(DataReader_2.Item("t5_J0011")) = False Then U_01(41) = DataReader_2.Item("t5_J0011")
                        If IsDBNull(DataReader_2.Item("t5_J0012")) = False Then U_01(42) = DataReader_2.Item("t5_J0012")
                        If IsDBNull(DataReader_2.Item("t5_J0013")) = False Then U_01(43) = DataReader_2.Item("t5_J0013")
                        If IsDBNull(DataReader_2.Item("t5_J0014")) = False Then U_01(44) = DataReader_2.Item("t5_J0014")
                        If IsDBNull(DataReader_2.Item("t5_J0015")) = False Then U_01(45) = DataReader_2.Item("t5_J0015")
                        If IsDBNull(DataReader_2.Item("t5_J0016")) = False Then U_01(46) = DataReader_2.Item("t5_J0016")
                        If IsDBNull(DataReader_2.Item("t5_J0017")) = False Then U_01(47) = DataReader_2.Item("t5_J0017")
                        If IsDBNull(DataReader_2.Item("t5_J0018")) = False Then U_01(48) = DataReader_2.Item("t5_J0018")
                        If IsDBNull(DataReader_2.Item("t5_J0019")) = False Then U_01(49) = DataReader_2.Item("t5_J0019")

                        If IsDBNull(DataReader_2.Item("t6_J0001")) = False Then U_01(50) = DataReader_2.Item("t6_J0001")
                        If IsDBNull(DataReader_2.Item("t6_J0011")) = False Then U_01(51) = DataReader_2.Item("t6_J0011")
                        If IsDBNull(DataReader_2.Item("t6_J0012")) = False Then U_01(52) = DataReader_2.Item("t6_J0012")
                        If IsDBNull(DataReader_2.Item("t6_J0013")) = False Then U_01(53) = DataReader_2.Item("t6_J0013")
                        If IsDBNull(DataReader_2.Item("t6_J0014")) = False Then U_01(54) = DataReader_2.Item("t6_J0014")
                        If IsDBNull(DataReader_2.Item("t6_J0015")) = False Then U_01(55) = DataReader_2.Item("t6_J0015")
                        If IsDBNull(DataReader_2.Item("t6_J0016")) = False Then U_01(56) = DataReader_2.Item("t6_J0016")
                        If IsDBNull(DataReader_2.Item("t6_J0017")) = False Then U_01(57) = DataReader_2.Item("t6_J0017")
                        If IsDBNull(DataReader_2.Item("t6_J0018")) = False Then U_01(58) = DataReader_2.Item("t6_J0018")
                        If IsDBNull(DataReader_2.Item("t6_J0019")) = False Then U_01(59) = DataReader_2.Item("t6_J0019")

                    End If

                    ' The suffix _n marks detail row n (DIV 16+n), and the J number names the
                    ' column taken from that row.
                    Dim w_J0001_1 As String = U_01(0)
                    ' The formatting code below reads only these w_ copies and never U_01
                    ' directly.
                    Dim w_J0001_2 As String = U_01(10)
                    Dim w_J0001_3 As String = U_01(20)
                    Dim w_J0001_4 As String = U_01(30)
                    Dim w_J0001_5 As String = U_01(40)
                    Dim w_J0001_6 As String = U_01(50)

                    ' Each group reads one J column from all six detail rows, at slot offsets j,
                    ' j+10 and so on up to j+50. For J0011 the offset j is 1, which gives slots 1,
                    ' 11, 21, 31, 41 and 51.
                    Dim w_J0011_1 As String = U_01(1)
                    Dim w_J0011_2 As String = U_01(11)
                    Dim w_J0011_3 As String = U_01(21)
                    Dim w_J0011_4 As String = U_01(31)
                    Dim w_J0011_5 As String = U_01(41)
                    Dim w_J0011_6 As String = U_01(51)

                    Dim w_J0012_1 As String = U_01(2)
                    Dim w_J0012_2 As String = U_01(12)
                    Dim w_J0012_3 As String = U_01(22)
                    Dim w_J0012_4 As String = U_01(32)
                    Dim w_J0012_5 As String = U_01(42)
                    Dim w_J0012_6 As String = U_01(52)

                    Dim w_J0013_1 As String = U_01(3)
                    Dim w_J0013_2 As String = U_01(13)
                    Dim w_J0013_3 As String = U_01(23)
                    Dim w_J0013_4 As String = U_01(33)
                    Dim w_J0013_5 As String = U_01(43)
                    Dim w_J0013_6 As String = U_01(53)

                    Dim w_J0014_1 As String = U_01(4)
                    Dim w_J0014_2 As String = U_01(14)
                    Dim w_J0014_3 As String = U_01(24)
                    Dim w_J0014_4 As String = U_01(34)
                    Dim w_J0014_5 As String = U_01(44)
                    Dim w_J0014_6 As String = U_01(54)


                    Dim w_J0015_1 As String = U_01(5)
                    Dim w_J0015_2 As String = U_01(15)
                    Dim w_J0015_3 As String = U_01(25)
                    Dim w_J0015_4 As String = U_01(35)
                    Dim w_J0015_5 As String = U_01(45)
                    Dim w_J0015_6 As String = U_01(55)

                    Dim w_J0016_1 As String = U_01(6)
                    Dim w_J0016_2 As String = U_01(16)
                    Dim w_J0016_3 As String = U_01(26)
                    Dim w_J0016_4 As String = U_01(36)
                    Dim w_J0016_5 As String = U_01(46)
                    Dim w_J0016_6 As String = U_01(56)

                    ' The J0017 values gathered here are the only detail values later multiplied
                    ' by 100000 before formatting.
                    Dim w_J0017_1 As String = U_01(7)
                    Dim w_J0017_2 As String = U_01(17)
                    Dim w_J0017_3 As String = U_01(27)
                    Dim w_J0017_4 As String = U_01(37)
                    Dim w_J0017_5 As String = U_01(47)
                    Dim w_J0017_6 As String = U_01(57)

                    Dim w_J0018_1 As String = U_01(8)
                    Dim w_J0018_2 As String = U_01(18)
                    Dim w_J0018_3 As String = U_01(28)
                    Dim w_J0018_4 As String = U_01(38)
                    Dim w_J0018_5 As String = U_01(48)
                    Dim w_J0018_6 As String = U_01(58)

                    Dim w_J0019_1 As String = U_01(9)
                    Dim w_J0019_2 As String = U_01(19)
                    Dim w_J0019_3 As String = U_01(29)
                    Dim w_J0019_4 As String = U_01(39)
                    Dim w_J0019_5 As String = U_01(49)
                    Dim w_J0019_6 As String = U_01(59)


                    ' OUTCNT is shared with other code and is never reset here. Every summary row
                    ' appends one record after those already in JISYFDW.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so the record counter
                    ' must stay the second index. The first dimension stays fixed at 201 fields, 0
                    ' to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Only the two-digit year is kept. For example, a NENDO of 2018/04/01 gives
                    ' "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(DataReader_1("tb1_NENDO")).ToString("yy")
                    ' Val drops leading zeros and the "00" format restores them. For example, "1"
                    ' gives "01". A non-numeric code becomes "00".
                    JISYFDW(1, OUTCNT) = Val(DataReader_1("tb1_TCD")).ToString("00")
                    ' A three-digit zero-filled insurer number. For example, "7" gives "007".
                    JISYFDW(2, OUTCNT) = Val(DataReader_1("tb1_HCD")).ToString("000")
                    ' A constant record kind code, identical on every record this method writes.
                    JISYFDW(3, OUTCNT) = "04"
                    ' The current date is stamped in yyMMdd form, so running the export on
                    ' different days gives different records for the same data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The DIV value comes from the insurer master and is formatted with "0". That
                    ' is one digit for 0 to 9, and a value of 10 or more would widen the record. A
                    ' missing or non-numeric value becomes 0 through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ToNumericCodeText(Convert.ToString(DataReader_1("tb1_HCD"))) & " and TCD=" & ToNumericCodeText(Convert.ToString(DataReader_1("tb1_TCD"))))).ToString("0")

                    ' Field 6 is a fixed 84-space filler.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' The code is padded with spaces to 10 units as measured by LenB. A value that
                    ' is already 10 or longer is passed through untruncated, which widens the
                    ' field.
                    If LenB(DataReader_1("tb1_J0001")) < 10 Then
                        ' The column value is used as read, with no trim, and is joined to the
                        ' padding by &.
                        JISYFDW(47, OUTCNT) = DataReader_1("tb1_J0001") & Space(10 - LenB(DataReader_1("tb1_J0001")))
                    Else
                        JISYFDW(47, OUTCNT) = DataReader_1("tb1_J0001")
                    End If

                    ' Each amount is one sign character plus 12 zero-filled digits, 13 characters
                    ' in all. A value of 5678 gives "0000000005678" and -1234 gives
                    ' "-000000001234". Zero takes the "0" sign. Any fraction is rounded to whole
                    ' units, and a value with more than 12 integer digits widens the field.
                    If DataReader_1("tb1_J0011") >= 0 Then
                        ' The sign test and the digits come from two separate conversions of the
                        ' same column. The comparison with 0 is late-bound on the reader's object,
                        ' and Decimal.Parse reads the value's string form. A value of -0.4 fails
                        ' the test and then rounds to zero, which gives "-000000000000".
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0011"))).ToString("000000000000")
                    Else
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0011"))).ToString("000000000000")
                    End If

                    ' The summary amounts map to field 66 plus the last two digits of the J
                    ' number. For example, J0012 goes to 66+12=78, and J0019 goes to 85.
                    If DataReader_1("tb1_J0012") >= 0 Then
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0012"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0012"))).ToString("000000000000")
                    End If

                    If DataReader_1("tb1_J0013") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0013"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0013"))).ToString("000000000000")
                    End If

                    If DataReader_1("tb1_J0014") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0014"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0014"))).ToString("000000000000")
                    End If

                    If DataReader_1("tb1_J0015") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0015"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0015"))).ToString("000000000000")
                    End If

                    If DataReader_1("tb1_J0016") >= 0 Then
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0016"))).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0016"))).ToString("000000000000")
                    End If

                    If DataReader_1("tb1_J0017") >= 0 Then
                        ' J0017 is scaled by 100000 before formatting, which keeps five decimal
                        ' places as whole digits. For example, 0.12345 becomes 12345 and then
                        ' "0000000012345". Any digits past the fifth place are rounded.
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0017") * 100000)).ToString("000000000000")
                    Else
                        ' Negative values scale the same way. For example, -0.00002 becomes -2
                        ' after scaling and is written as "-000000000002".
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0017") * 100000)).ToString("000000000000")
                    End If

                    ' J0018 and J0019 go back to the unscaled whole-unit format.
                    If DataReader_1("tb1_J0018") >= 0 Then
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0018"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0018"))).ToString("000000000000")
                    End If

                    If DataReader_1("tb1_J0019") >= 0 Then
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0019"))).ToString("000000000000")
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(DataReader_1("tb1_J0019"))).ToString("000000000000")
                    End If

                    ' Detail row k puts its J0001 into field 47+k and its J0011 to J0019 into
                    ' fields 86+9*(k-1) through 94+9*(k-1). The summary row uses field 47 and
                    ' fields 77 to 85, so fields 77 to 139 form seven contiguous blocks of nine.
                    If LenB(w_J0001_1) < 10 Then
                        ' Both operands are Strings, so + joins them just as & would. The text
                        ' comes from the first joined row's DIV 17 column.
                        JISYFDW(48, OUTCNT) = w_J0001_1 + Space(10 - LenB(w_J0001_1))
                    Else
                        JISYFDW(48, OUTCNT) = w_J0001_1
                    End If

                    ' w_J0011_1 is text, so the comparison with 0 first converts it to Double. A
                    ' slot still holding "0", because no joined row came back, passes the test and
                    ' writes "0000000000000".
                    If w_J0011_1 >= 0 Then
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0011_1)).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0011_1)).ToString("000000000000")
                    End If

                    If w_J0012_1 >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0012_1)).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0012_1)).ToString("000000000000")
                    End If

                    If w_J0013_1 >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0013_1)).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0013_1)).ToString("000000000000")
                    End If

                    If w_J0014_1 >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0014_1)).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0014_1)).ToString("000000000000")
                    End If

                    If w_J0015_1 >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0015_1)).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0015_1)).ToString("000000000000")
                    End If

                    If w_J0016_1 >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0016_1)).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0016_1)).ToString("000000000000")
                    End If

                    ' The slot is text, so the multiplication converts it to Double, and
                    ' Decimal.Parse then reads that Double's string form. For example, "0.12345"
                    ' ends up as 12345 after the final rounding to whole units.
                    If w_J0017_1 >= 0 Then
                        JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0017_1 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0017_1 * 100000)).ToString("000000000000")
                    End If

                    If w_J0018_1 >= 0 Then
                        JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0018_1)).ToString("000000000000")
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0018_1)).ToString("000000000000")
                    End If

                    If w_J0019_1 >= 0 Then
                        JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0019_1)).ToString("000000000000")
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0019_1)).ToString("000000000000")
                    End If

                    ' Detail row 2 (DIV 18) puts its J0001 into field 49 and its J0011 to J0019
                    ' into fields 95 to 103, that is 86+9 through 94+9.
                    If LenB(w_J0001_2) < 10 Then
                        JISYFDW(49, OUTCNT) = w_J0001_2 + Space(10 - LenB(w_J0001_2))
                    Else
                        JISYFDW(49, OUTCNT) = w_J0001_2
                    End If

                    If w_J0011_2 >= 0 Then
                        JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0011_2)).ToString("000000000000")
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0011_2)).ToString("000000000000")
                    End If

                    If w_J0012_2 >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0012_2)).ToString("000000000000")
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0012_2)).ToString("000000000000")
                    End If

                    If w_J0013_2 >= 0 Then
                        JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0013_2)).ToString("000000000000")
                    Else
                        JISYFDW(97, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0013_2)).ToString("000000000000")
                    End If

                    If w_J0014_2 >= 0 Then
                        JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0014_2)).ToString("000000000000")
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0014_2)).ToString("000000000000")
                    End If

                    If w_J0015_2 >= 0 Then
                        JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0015_2)).ToString("000000000000")
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0015_2)).ToString("000000000000")
                    End If

                    If w_J0016_2 >= 0 Then
                        JISYFDW(100, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0016_2)).ToString("000000000000")
                    Else
                        JISYFDW(100, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0016_2)).ToString("000000000000")
                    End If

                    ' The scaled J0017 field recurs every nine fields: 83 for the summary row,
                    ' then 92, 101, 110, 119, 128 and 137 for detail rows 1 to 6. A new scaled
                    ' column would have to follow the same stride.
                    If w_J0017_2 >= 0 Then
                        JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0017_2 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(101, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0017_2 * 100000)).ToString("000000000000")
                    End If

                    If w_J0018_2 >= 0 Then
                        JISYFDW(102, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0018_2)).ToString("000000000000")
                    Else
                        JISYFDW(102, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0018_2)).ToString("000000000000")
                    End If

                    If w_J0019_2 >= 0 Then
                        JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0019_2)).ToString("000000000000")
                    Else
                        JISYFDW(103, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0019_2)).ToString("000000000000")
                    End If

                    ' Detail row 3 (DIV 19) uses field 50 and fields 104 to 112, which is 86+18
                    ' through 94+18.
                    If LenB(w_J0001_3) < 10 Then
                        JISYFDW(50, OUTCNT) = w_J0001_3 + Space(10 - LenB(w_J0001_3))
                    Else
                        JISYFDW(50, OUTCNT) = w_J0001_3
                    End If

                    If w_J0011_3 >= 0 Then
                        JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0011_3)).ToString("000000000000")
                    Else
                        JISYFDW(104, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0011_3)).ToString("000000000000")
                    End If

                    If w_J0012_3 >= 0 Then
                        JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0012_3)).ToString("000000000000")
                    Else
                        JISYFDW(105, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0012_3)).ToString("000000000000")
                    End If

                    If w_J0013_3 >= 0 Then
                        JISYFDW(106, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0013_3)).ToString("000000000000")
                    Else
                        JISYFDW(106, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0013_3)).ToString("000000000000")
                    End If

                    If w_J0014_3 >= 0 Then
                        JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0014_3)).ToString("000000000000")
                    Else
                        JISYFDW(107, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0014_3)).ToString("000000000000")
                    End If

                    If w_J0015_3 >= 0 Then
                        JISYFDW(108, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0015_3)).ToString("000000000000")
                    Else
                        JISYFDW(108, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0015_3)).ToString("000000000000")
                    End If

                    If w_J0016_3 >= 0 Then
                        JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0016_3)).ToString("000000000000")
                    Else
                        JISYFDW(109, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0016_3)).ToString("000000000000")
                    End If

                    If w_J0017_3 >= 0 Then
                        JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0017_3 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(110, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0017_3 * 100000)).ToString("000000000000")
                    End If

                    If w_J0018_3 >= 0 Then
                        JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0018_3)).ToString("000000000000")
                    Else
                        JISYFDW(111, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0018_3)).ToString("000000000000")
                    End If

                    If w_J0019_3 >= 0 Then
                        JISYFDW(112, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0019_3)).ToString("000000000000")
                    Else
                        JISYFDW(112, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0019_3)).ToString("000000000000")
                    End If

                    ' Detail row 4 (DIV 20) uses field 51 and fields 113 to 121.
                    If LenB(w_J0001_4) < 10 Then
                        JISYFDW(51, OUTCNT) = w_J0001_4 + Space(10 - LenB(w_J0001_4))
                    Else
                        JISYFDW(51, OUTCNT) = w_J0001_4
                    End If

                    If w_J0011_4 >= 0 Then
                        JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0011_4)).ToString("000000000000")
                    Else
                        JISYFDW(113, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0011_4)).ToString("000000000000")
                    End If

                    If w_J0012_4 >= 0 Then
                        JISYFDW(114, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0012_4)).ToString("000000000000")
                    Else
                        JISYFDW(114, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0012_4)).ToString("000000000000")
                    End If

                    If w_J0013_4 >= 0 Then
                        JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0013_4)).ToString("000000000000")
                    Else
                        JISYFDW(115, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0013_4)).ToString("000000000000")
                    End If

                    If w_J0014_4 >= 0 Then
                        JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0014_4)).ToString("000000000000")
                    Else
                        JISYFDW(116, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0014_4)).ToString("000000000000")
                    End If

                    If w_J0015_4 >= 0 Then
                        JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0015_4)).ToString("000000000000")
                    Else
                        JISYFDW(117, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0015_4)).ToString("000000000000")
                    End If

                    If w_J0016_4 >= 0 Then
                        JISYFDW(118, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0016_4)).ToString("000000000000")
                    Else
                        JISYFDW(118, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0016_4)).ToString("000000000000")
                    End If

                    If w_J0017_4 >= 0 Then
                        JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0017_4 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(119, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0017_4 * 100000)).ToString("000000000000")
                    End If

                    If w_J0018_4 >= 0 Then
                        JISYFDW(120, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0018_4)).ToString("000000000000")
                    Else
                        JISYFDW(120, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0018_4)).ToString("000000000000")
                    End If

                    If w_J0019_4 >= 0 Then
                        JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0019_4)).ToString("000000000000")
                    Else
                        JISYFDW(121, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0019_4)).ToString("000000000000")
                    End If

                    ' Detail row 5 (DIV 21) uses field 52 and fields 122 to 130.
                    If LenB(w_J0001_5) < 10 Then
                        JISYFDW(52, OUTCNT) = w_J0001_5 + Space(10 - LenB(w_J0001_5))
                    Else
                        JISYFDW(52, OUTCNT) = w_J0001_5
                    End If

                    If w_J0011_5 >= 0 Then
                        JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0011_5)).ToString("000000000000")
                    Else
                        JISYFDW(122, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0011_5)).ToString("000000000000")
                    End If

                    If w_J0012_5 >= 0 Then
                        JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0012_5)).ToString("000000000000")
                    Else
                        JISYFDW(123, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0012_5)).ToString("000000000000")
                    End If

                    If w_J0013_5 >= 0 Then
                        JISYFDW(124, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0013_5)).ToString("000000000000")
                    Else
                        JISYFDW(124, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0013_5)).ToString("000000000000")
                    End If

                    If w_J0014_5 >= 0 Then
                        JISYFDW(125, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0014_5)).ToString("000000000000")
                    Else
                        JISYFDW(125, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0014_5)).ToString("000000000000")
                    End If

                    If w_J0015_5 >= 0 Then
                        JISYFDW(126, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0015_5)).ToString("000000000000")
                    Else
                        JISYFDW(126, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0015_5)).ToString("000000000000")
                    End If

                    If w_J0016_5 >= 0 Then
                        JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0016_5)).ToString("000000000000")
                    Else
                        JISYFDW(127, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0016_5)).ToString("000000000000")
                    End If

                    If w_J0017_5 >= 0 Then
                        JISYFDW(128, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0017_5 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(128, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0017_5 * 100000)).ToString("000000000000")
                    End If

                    If w_J0018_5 >= 0 Then
                        JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0018_5)).ToString("000000000000")
                    Else
                        JISYFDW(129, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0018_5)).ToString("000000000000")
                    End If

                    If w_J0019_5 >= 0 Then
                        JISYFDW(130, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0019_5)).ToString("000000000000")
                    Else
                        JISYFDW(130, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0019_5)).ToString("000000000000")
                    End If

                    ' Detail row 6 (DIV 22) uses field 53 and fields 131 to 139. Field 139 is the
                    ' highest field this method writes.
                    If LenB(w_J0001_6) < 10 Then
                        JISYFDW(53, OUTCNT) = w_J0001_6 + Space(10 - LenB(w_J0001_6))
                    Else
                        JISYFDW(53, OUTCNT) = w_J0001_6
                    End If

                    If w_J0011_6 >= 0 Then
                        JISYFDW(131, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0011_6)).ToString("000000000000")
                    Else
                        JISYFDW(131, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0011_6)).ToString("000000000000")
                    End If

                    If w_J0012_6 >= 0 Then
                        JISYFDW(132, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0012_6)).ToString("000000000000")
                    Else
                        JISYFDW(132, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0012_6)).ToString("000000000000")
                    End If

                    If w_J0013_6 >= 0 Then
                        JISYFDW(133, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0013_6)).ToString("000000000000")
                    Else
                        JISYFDW(133, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0013_6)).ToString("000000000000")
                    End If

                    If w_J0014_6 >= 0 Then
                        JISYFDW(134, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0014_6)).ToString("000000000000")
                    Else
                        JISYFDW(134, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0014_6)).ToString("000000000000")
                    End If

                    If w_J0015_6 >= 0 Then
                        JISYFDW(135, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0015_6)).ToString("000000000000")
                    Else
                        JISYFDW(135, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0015_6)).ToString("000000000000")
                    End If

                    If w_J0016_6 >= 0 Then
                        JISYFDW(136, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0016_6)).ToString("000000000000")
                    Else
                        JISYFDW(136, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0016_6)).ToString("000000000000")
                    End If


                    If w_J0017_6 >= 0 Then
                        JISYFDW(137, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0017_6 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(137, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0017_6 * 100000)).ToString("000000000000")
                    End If


                    If w_J0018_6 >= 0 Then
                        JISYFDW(138, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0018_6)).ToString("000000000000")
                    Else
                        JISYFDW(138, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0018_6)).ToString("000000000000")
                    End If

                    ' After this block, the record holds fields 0 to 6, 47 to 53 and 77 to 139.
                    ' Fields 7 to 46, 54 to 76 and 140 to 200 of the new column are not assigned
                    ' by this method and keep the default value ReDim Preserve gave them.
                    If w_J0019_6 >= 0 Then
                        JISYFDW(139, OUTCNT) = "0" & Math.Abs(Decimal.Parse(w_J0019_6)).ToString("000000000000")
                    Else
                        JISYFDW(139, OUTCNT) = "-" & Math.Abs(Decimal.Parse(w_J0019_6)).ToString("000000000000")
                    End If


                    '次の年度へ

                End While

            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY07016F04 " + ex.Message, ex)
        Finally
            ' Only the reader from the last pass is still open at this point. Readers from earlier
            ' passes were disposed at the top of the following pass.
            If DataReader_2 IsNot Nothing Then DataReader_2.Dispose()
            '終了
            '---------------------------------------------------------
            ' データベースクローズ 
            '---------------------------------------------------------
            If (Not DataReader_1 Is Nothing) Then
                ' This runs on both success and failure, so the summary reader is disposed either
                ' way.
                DataReader_1.Dispose()
            End If

        End Try

EndSub:

        ' This is reached only when nothing was thrown. Failures surface as exceptions and never
        ' as a False result.
        DJOY07016F04 = True

    End Function

    ''' <summary>
    ''' Returns the trimmed text so it can be placed into SQL unquoted as a numeric literal. For
    ''' example, " 013 " becomes "013". It throws ArgumentException on null, empty or blank input,
    ''' or when any character is not 0 to 9, which rejects signs, decimal points and full-width
    ''' digits.
    ''' </summary>
    Private Shared Function ToNumericCodeText(value As String) As String
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("コードが指定されていません。")
        End If
        ' Each character is checked in turn, and the first one that fails throws. For example,
        ' "12a" throws on the "a" after "1" and "2" pass.
        For Each c As Char In s
            ' The test compares character codes against '0' and '9' directly, so the result does
            ' not depend on the current culture.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("コードが数字ではありません。")
            End If
        Next
        ' The trimmed text is returned with its leading zeros kept. For example, "007" comes back
        ' as "007", not "7".
        Return s
    End Function

End Class
