' Builds fixed-width output columns from rows of JISY08F41 and appends them to the shared
' two-dimensional array JISYFDW. Each column holds one summary row plus its six detail rows. An
' outer ODBC reader walks the summary rows: DIV 28, within a NENDO range, a given TCD and
' optionally a given HCD. For each summary row a second query self-joins the same table six times
' to fetch the matching DIV 29 to 34 rows. The 54 values from that query go through a flat buffer
' and are written, with the summary values, as space-padded labels and signed 13-character
' numbers. OUTCNT is advanced once per summary row, so repeated calls keep appending columns
' rather than overwriting them.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Takes the NENDO range as two strings, a TCD value and an HCD value, where an empty HCD means
    ''' every HCD. It returns True after all matching rows are appended to JISYFDW. Any failure
    ''' leaves the function by an exception rather than by returning False.
    ''' </summary>
    Public Function DJOY07041F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV 28 summary rows. It stays open for the whole loop and is
        ' disposed only in the Finally block.
        Dim dbReader As OdbcDataReader = Nothing
        ' Inner reader, replaced for every summary row. It is declared outside the Try so the
        ' Finally block can dispose whichever one was last opened.
        Dim dbReader2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        '集計データ出力 
        strSQL = "Select "
        ' Each column gets a tb1_ alias so the loop can read the summary values by name, for
        ' example dbReader("tb1_J0011"), without clashing with the t1_ to t6_ names of the detail
        ' query.
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        ' The summary rows and all six detail rows come from this one table and are told apart
        ' only by DIV.
        strSQL += " from JISY08F41 As tb1 "
        ' The HCD condition is added only when gﾎｹﾝｼｬﾊﾞﾝｼｮｳ is not empty. An empty string selects
        ' every HCD that passes the other filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The NENDO bounds are quoted, with single quotes doubled, while TCD is placed in the
            ' SQL unquoted as a number. A summary row is kept only if a 保険者マスタ row has the same
            ' HCD and TCD, 報告マスタ has J_FPD = 1 for that pair, and HCD is not one of 901 through
            ' 914.
            strSQL += " where " & _
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                     & "  and   tb1.DIV=28 " & _
                     "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                     " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                     "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the empty-HCD branch, plus an exact HCD match. The HCD is placed in
            ' the SQL unquoted, like TCD.
            strSQL += " where " & _
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                    "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                    & "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                     & "   and   tb1.DIV=28 " & _
                     "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                     " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                     "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Preset to False, but the only other assignment comes after the Try block. Control
        ' reaches it only when no exception escapes, so callers see either True or a thrown
        ' exception.
        DJOY07041F07 = False
        Try
            ' The statement is run through dbj.ExecuteSql2, and the result is cast to
            ' OdbcDataReader. A result of any other type raises an InvalidCastException, which the
            ' Catch below wraps.
            dbReader = CType(dbj.ExecuteSql2(strSQL), OdbcDataReader)
            ' When no summary row matches, nothing is appended, OUTCNT is unchanged, and the
            ' function still returns True.
            If dbReader.HasRows <> False Then
                ' Each summary row produces exactly one new output column in JISYFDW, whether or
                ' not its detail rows are found.
                While dbReader.Read() = True
                    ' The summary NENDO is held as a Date so the detail query can compare NENDO
                    ' against a formatted string rather than the raw field value.
                    Dim J_NENDO As Date = CType(dbReader("tb1_NENDO"), Date)
                    strSQL2 = ""

                    ' Nine fields are selected from each of the six aliases in the same order:
                    ' J0001, J0011 to J0015, J0017, J0018 and J0019. The buffer fill below relies
                    ' on that order.
                    strSQL2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table appears six times, once for each detail DIV. This lets one
                    ' result row carry all six detail rows side by side.
                    strSQL2 &= " FROM JISY08F41 As t1,JISY08F41 As t2,JISY08F41 As t3,JISY08F41 As t4,JISY08F41 As t5,JISY08F41 As t6"
                    ' All six aliases are tied to the NENDO, TCD and HCD of the current summary
                    ' row. NENDO is compared as a yyyy/MM/dd string, while TCD and HCD are put in
                    ' unquoted from the outer reader.
                    strSQL2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & J_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbReader("tb1_TCD") & " AND t1.HCD=" & dbReader("tb1_HCD")

                    ' The sums are worked out by the database, so DIV 29 to 34 are fetched.
                    ' Because the aliases are inner-joined, the query returns no row unless all
                    ' six DIV values exist for that NENDO, TCD and HCD.
                    strSQL2 &= " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"
                    ' The inner reader from the previous summary row is closed before it is
                    ' replaced. Otherwise each loop pass would leave one more reader open until
                    ' the Finally block.
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = CType(dbj.ExecuteSql2(strSQL2), OdbcDataReader)

                    ' The buffer has slots 0 to 54 and uses nine slots per detail alias. Alias tN
                    ' field k goes to index 9*(N-1)+k, with k counted 0 to 8 in the selected field
                    ' order. For example, t3_J0015 is field 5 of alias 3, so it lands at 18+5 =
                    ' 23. Slot 54 is never used.
                    Dim arDbLine(54) As String
                    ' Every numeric slot is preset to "0" except the J0017 slots (6, 15, 24, 33,
                    ' 42, 51). Missing or null values then format as zero rather than reaching
                    ' Decimal.Parse as Nothing. The J0001 slots 0, 9, 18, 27, 36 and 45 are also
                    ' left as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        arDbLine(k) = "0"
                    Next
                    ' When the six-way join finds nothing, the preset values stand. The summary
                    ' row is still written, with its detail fields built from those defaults.
                    If dbReader2.HasRows <> False Then
                        ' Only the first joined row is read. If duplicate detail rows make the
                        ' join return several rows, the rest are ignored.
                        dbReader2.Read()
                        ' Each field is copied only when it is not DBNull, so a null leaves the
                        ' slot's preset "0", or Nothing for J0001 and J0017.
                        If IsDBNull(dbReader2("t1_J0001")) = False Then
                            arDbLine(0) = dbReader2("t1_J0001")
                        End If
                        If IsDBNull(dbReader2("t1_J0011")) = False Then
                            arDbLine(1) = dbReader2("t1_J0011")
                        End If
                        If IsDBNull(dbReader2("t1_J0012")) = False Then
                            arDbLine(2) = dbReader2("t1_J0012")
                        End If
                        If IsDBNull(dbReader2("t1_J0013")) = False Then
                            arDbLine(3) = dbReader2("t1_J0013")
                        End If
                        If IsDBNull(dbReader2("t1_J0014")) = False Then
                            arDbLine(4) = dbReader2("t1_J0014")
                        End If
                        If IsDBNull(dbReader2("t1_J0015")) = False Then
                            arDbLine(5) = dbReader2("t1_J0015")
                        End If
                        If IsDBNull(dbReader2("t1_J0017")) = False Then
                            arDbLine(6) = dbReader2("t1_J0017")
                        End If
                        If IsDBNull(dbReader2("t1_J0018")) = False Then
                            arDbLine(7) = dbReader2("t1_J0018")
                        End If
                        If IsDBNull(dbReader2("t1_J0019")) = False Then
                            arDbLine(8) = dbReader2("t1_J0019")
                        End If

                        ' Alias t2 fills slots 9 to 17 in the same field order as t1 used for
                        ' slots 0 to 8.
                        If IsDBNull(dbReader2("t2_J0001")) = False Then
                            arDbLine(9) = dbReader2("t2_J0001")
                        End If
                        If IsDBNull(dbReader2("t2_J0011")) = False Then
                            arDbLine(10) = dbReader2("t2_J0011")
                        End If
                        If IsDBNull(dbReader2("t2_J0012")) = False Then
                            arDbLine(11) = dbReader2("t2_J0012")
                        End If
                        If IsDBNull(dbReader2("t2_J0013")) = False Then
                            arDbLine(12) = dbReader2("t2_J0013")
                        End If
                        If IsDBNull(dbReader2("t2_J0014")) = False Then
                            arDbLine(13) = dbReader2("t2_J0014")
                        End If
                        If IsDBNull(dbReader2("t2_J0015")) = False Then
                            arDbLine(14) = dbReader2("t2_J0015")
                        End If
                        If IsDBNull(dbReader2("t2_J0017")) = False Then
                            arDbLine(15) = dbReader2("t2_J0017")
                        End If
                        If IsDBNull(dbReader2("t2_J0018")) = False Then
                            arDbLine(16) = dbReader2("t2_J0018")
                        End If
                        If IsDBNull(dbReader2("t2_J0019")) = False Then
                            arDbLine(17) = dbReader2("t2_J0019")
                        End If

                        ' Alias t3 fills slots 18 to 26.
                        If IsDBNull(dbReader2("t3_J0001")) = False Then
                            arDbLine(18) = dbReader2("t3_J0001")
                        End If
                        If IsDBNull(dbReader2("t3_J0011")) = False Then
                            arDbLine(19) = dbReader2("t3_J0011")
                        End If
                        If IsDBNull(dbReader2("t3_J0012")) = False Then
                            arDbLine(20) = dbReader2("t3_J0012")
                        End If
                        If IsDBNull(dbReader2("t3_J0013")) = False Then
                            arDbLine(21) = dbReader2("t3_J0013")
                        End If
                        If IsDBNull(dbReader2("t3_J0014")) = False Then
                            arDbLine(22) = dbReader2("t3_J0014")
                        End If
                        If IsDBNull(dbReader2("t3_J0015")) = False Then
                            arDbLine(23) = dbReader2("t3_J0015")
                        End If
                        If IsDBNull(dbReader2("t3_J0017")) = False Then
                            arDbLine(24) = dbReader2("t3_J0017")
                        End If
                        If IsDBNull(dbReader2("t3_J0018")) = False Then
                            arDbLine(25) = dbReader2("t3_J0018")
                        End If
                        If IsDBNull(dbReader2("t3_J0019")) = False Then
                            arDbLine(26) = dbReader2("t3_J0019")
                        End If

                        ' Alias t4 fills slots 27 to 35.
                        If IsDBNull(dbReader2("t4_J0001")) = False Then
                            arDbLine(27) = dbReader2("t4_J0001")
                        End If
                        If IsDBNull(dbReader2("t4_J0011")) = False Then
                            arDbLine(28) = dbReader2("t4_J0011")
                        End If
                        If IsDBNull(dbReader2("t4_J0012")) = False Then
                            arDbLine(29) = dbReader2("t4_J0012")
                        End If
                        If IsDBNull(dbReader2("t4_J0013")) = False Then
                            arDbLine(30) = dbReader2("t4_J0013")
                        End If
                        If IsDBNull(dbReader2("t4_J0014")) = False Then
                            arDbLine(31) = dbReader2("t4_J0014")
                        End If
                        If IsDBNull(dbReader2("t4_J0015")) = False Then
                            arDbLine(32) = dbReader2("t4_J0015")
                        End If
                        If IsDBNull(dbReader2("t4_J0017")) = False Then
                            arDbLine(33) = dbReader2("t4_J0017")
                        End If
                        If IsDBNull(dbReader2("t4_J0018")) = False Then
                            arDbLine(34) = dbReader2("t4_J0018")
                        End If
                        If IsDBNull(dbReader2("t4_J0019")) = False Then
                            arDbLine(35) = dbReader2("t4_J0019")
                        End If

                        ' Alias t5 fills slots 36 to 44.
                        If IsDBNull(dbReader2("t5_J0001")) = False Then
                            arDbLine(36) = dbReader2("t5_J0001")
                        End If
                        If IsDBNull(dbReader2("t5_J0011")) = False Then
                            arDbLine(37) = dbReader2("t5_J0011")
                        End If
                        If IsDBNull(dbReader2("t5_J0012")) = False Then
                            arDbLine(38) = dbReader2("t5_J0012")
                        End If
                        If IsDBNull(dbReader2("t5_J0013")) = False Then
                            arDbLine(39) = dbReader2("t5_J0013")
                        End If
                        If IsDBNull(dbReader2("t5_J0014")) = False Then
                            arDbLine(40) = dbReader2("t5_J0014")
                        End If
                        If IsDBNull(dbReader2("t5_J0015")) = False Then
                            arDbLine(41) = dbReader2("t5_J0015")
                        End If
                        If IsDBNull(dbReader2("t5_J0017")) = False Then
                            arDbLine(42) = dbReader2("t5_J0017")
                        End If
                        If IsDBNull(dbReader2("t5_J0018")) = False Then
                            arDbLine(43) = dbReader2("t5_J0018")
                        End If
                        If IsDBNull(dbReader2("t5_J0019")) = False Then
                            arDbLine(44) = dbReader2("t5_J0019")
                        End If
                        ' Alias t6 fills slots 45 to 53, the last slots used in the buffer.
                        If IsDBNull(dbReader2("t6_J0001")) = False Then
                            arDbLine(45) = dbReader2("t6_J0001")
                        End If
                        If IsDBNull(dbReader2("t6_J0011")) = False Then
                            arDbLine(46) = dbReader2("t6_J0011")
                        End If
                        If IsDBNull(dbReader2("t6_J0012")) = False Then
                            arDbLine(47) = dbReader2("t6_J0012")
                        End If
                        If IsDBNull(dbReader2("t6_J0013")) = False Then
                            arDbLine(48) = dbReader2("t6_J0013")
                        End If
                        If IsDBNull(dbReader2("t6_J0014")) = False Then
                            arDbLine(49) = dbReader2("t6_J0014")
                        End If
                        If IsDBNull(dbReader2("t6_J0015")) = False Then
                            arDbLine(50) = dbReader2("t6_J0015")
                        End If
                        If IsDBNull(dbReader2("t6_J0017")) = False Then
                            arDbLine(51) = dbReader2("t6_J0017")
                        End If
                        If IsDBNull(dbReader2("t6_J0018")) = False Then
                            arDbLine(52) = dbReader2("t6_J0018")
                        End If
                        If IsDBNull(dbReader2("t6_J0019")) = False Then
                            arDbLine(53) = dbReader2("t6_J0019")
                        End If
                    End If

                    ' The buffer is unpacked by field, taking the same offset from each of the six
                    ' nine-slot groups. For example, all J0001 values sit at 0, 9, 18, 27, 36 and
                    ' 45.
                    Dim T1_J0001 As String = arDbLine(0)
                    Dim T2_J0001 As String = arDbLine(9)
                    Dim T3_J0001 As String = arDbLine(18)
                    Dim T4_J0001 As String = arDbLine(27)
                    Dim T5_J0001 As String = arDbLine(36)
                    Dim T6_J0001 As String = arDbLine(45)

                    ' The J0011 values are at offset 1 of each group.
                    Dim T1_J0011 As String = arDbLine(1)
                    Dim T2_J0011 As String = arDbLine(10)
                    Dim T3_J0011 As String = arDbLine(19)
                    Dim T4_J0011 As String = arDbLine(28)
                    Dim T5_J0011 As String = arDbLine(37)
                    Dim T6_J0011 As String = arDbLine(46)

                    Dim T1_J0012 As String = arDbLine(2)
                    Dim T2_J0012 As String = arDbLine(11)
                    Dim T3_J0012 As String = arDbLine(20)
                    Dim T4_J0012 As String = arDbLine(29)
                    Dim T5_J0012 As String = arDbLine(38)
                    Dim T6_J0012 As String = arDbLine(47)

                    Dim T1_J0013 As String = arDbLine(3)
                    Dim T2_J0013 As String = arDbLine(12)
                    Dim T3_J0013 As String = arDbLine(21)
                    Dim T4_J0013 As String = arDbLine(30)
                    Dim T5_J0013 As String = arDbLine(39)
                    Dim T6_J0013 As String = arDbLine(48)

                    Dim T1_J0014 As String = arDbLine(4)
                    Dim T2_J0014 As String = arDbLine(13)
                    Dim T3_J0014 As String = arDbLine(22)
                    Dim T4_J0014 As String = arDbLine(31)
                    Dim T5_J0014 As String = arDbLine(40)
                    Dim T6_J0014 As String = arDbLine(49)

                    Dim T1_J0015 As String = arDbLine(5)
                    Dim T2_J0015 As String = arDbLine(14)
                    Dim T3_J0015 As String = arDbLine(23)
                    Dim T4_J0015 As String = arDbLine(32)
                    Dim T5_J0015 As String = arDbLine(41)
                    Dim T6_J0015 As String = arDbLine(50)

                    ' The J0017 values are at offset 6, the slots that were not preset to "0".
                    Dim T1_J0017 As String = arDbLine(6)
                    Dim T2_J0017 As String = arDbLine(15)
                    Dim T3_J0017 As String = arDbLine(24)
                    Dim T4_J0017 As String = arDbLine(33)
                    Dim T5_J0017 As String = arDbLine(42)
                    Dim T6_J0017 As String = arDbLine(51)

                    Dim T1_J0018 As String = arDbLine(7)
                    Dim T2_J0018 As String = arDbLine(16)
                    Dim T3_J0018 As String = arDbLine(25)
                    Dim T4_J0018 As String = arDbLine(34)
                    Dim T5_J0018 As String = arDbLine(43)
                    Dim T6_J0018 As String = arDbLine(52)

                    Dim T1_J0019 As String = arDbLine(8)
                    Dim T2_J0019 As String = arDbLine(17)
                    Dim T3_J0019 As String = arDbLine(26)
                    Dim T4_J0019 As String = arDbLine(35)
                    Dim T5_J0019 As String = arDbLine(44)
                    Dim T6_J0019 As String = arDbLine(53)


                    ' OUTCNT is shared class state and is incremented before use, so this summary
                    ' row's column index is the count after the increment.
                    OUTCNT += 1

                    '出力項目数分－画面・CSVと出力順に列を配置する
                    ReDim Preserve JISYFDW(200, OUTCNT)   'jisyFDW()の２次元目を拡張
                    ' The NENDO field is parsed again as a date, and only the last two digits of
                    ' its year are kept in column 0.
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    ' Val turns TCD into a number, and "00" pads it to two digits. For example, 7
                    ' becomes "07"; a value of 100 or more is not cut.
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits the same way. For example, 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")
                    ' Column 3 is the fixed code "07" for every row this method writes.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Column 4 is the run date, today in yyMMdd form, not a value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is fetched from 保険者マスタ through Refer2 with a condition on this row's HCD
                    ' and TCD, then formatted with "0" so it has no leading zeros or decimals.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")
                    ' Column 6 is a filler block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Columns 47 to 53 hold the seven J0001 labels, summary then t1 to t6. Each
                    ' label is right-padded with spaces until LenB reaches 10. For example, a LenB
                    ' of 6 gets 4 spaces, and a value with LenB of 10 or more is left unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10, dbReader("tb1_J0001") & New String(" "c, 10 - LenB(dbReader("tb1_J0001"))), dbReader("tb1_J0001"))
                    ' Every numeric field becomes a sign character, "0" for zero or more and "-"
                    ' for negative, followed by the absolute value in 12 zero-padded digits. For
                    ' example, -1234 gives "-000000001234" and 56 gives "0000000000056". The
                    ' format has no decimal point, so any fraction is rounded off. An absolute
                    ' value longer than 12 digits is not cut.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting so that five decimal places
                    ' survive the integer-only format. For example, 0.12345 becomes 12345 and is
                    ' written as "0000000012345".
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' Columns 77 to 84 hold the summary row's eight numeric fields. Each detail
                    ' alias then takes the next block of eight.
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"))

                    '2行目
                    JISYFDW(48, OUTCNT) = If(LenB(T1_J0001) < 10, T1_J0001 & New String(" "c, 10 - LenB(T1_J0001)), T1_J0001)

                    ' Alias t1's numeric fields go to columns 85 to 92. These values come from the
                    ' buffer, so a missing detail row yields "0000000000000" for each preset
                    ' field.
                    JISYFDW(85, OUTCNT) = If(T1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(T1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(T1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(T1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(T1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0015)).ToString("000000000000"))
                    ' Detail J0017 values get the same 100000 scaling as the summary J0017 in
                    ' column 82.
                    JISYFDW(90, OUTCNT) = If(T1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(T1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(T1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T1_J0019)).ToString("000000000000"))

                    ' Alias t2's label goes to column 49, and its numbers to columns 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(T2_J0001) < 10, T2_J0001 & New String(" "c, 10 - LenB(T2_J0001)), T2_J0001)

                    JISYFDW(93, OUTCNT) = If(T2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(T2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(T2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(T2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(T2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(T2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(T2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(T2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T2_J0019)).ToString("000000000000"))
                    '******************************************************************************************************************************
                    '3行目
                    JISYFDW(50, OUTCNT) = If(LenB(T3_J0001) < 10, T3_J0001 & New String(" "c, 10 - LenB(T3_J0001)), T3_J0001)

                    ' Alias t3's numbers go to columns 101 to 108. Its label is in column 50.
                    JISYFDW(101, OUTCNT) = If(T3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(T3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(T3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(T3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(T3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(T3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(T3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(T3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T3_J0019)).ToString("000000000000"))
                    '******************************************************************************************************************************
                    '4行目
                    JISYFDW(51, OUTCNT) = If(LenB(T4_J0001) < 10, T4_J0001 & New String(" "c, 10 - LenB(T4_J0001)), T4_J0001)

                    ' Alias t4's numbers go to columns 109 to 116. Its label is in column 51.
                    JISYFDW(109, OUTCNT) = If(T4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(T4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(T4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(T4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(T4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(T4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(T4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(T4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T4_J0019)).ToString("000000000000"))
                    '******************************************************************************************************************************
                    '5行目
                    JISYFDW(52, OUTCNT) = If(LenB(T5_J0001) < 10, T5_J0001 & New String(" "c, 10 - LenB(T5_J0001)), T5_J0001)
                    ' Alias t5's numbers go to columns 117 to 124. Its label is in column 52.
                    JISYFDW(117, OUTCNT) = If(T5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(T5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(T5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(T5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(T5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(T5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(T5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(T5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T5_J0019)).ToString("000000000000"))
                    '******************************************************************************************************************************
                    '6行目
                    JISYFDW(53, OUTCNT) = If(LenB(T6_J0001) < 10, T6_J0001 & New String(" "c, 10 - LenB(T6_J0001)), T6_J0001)
                    ' Alias t6's numbers go to columns 125 to 132, the highest column this method
                    ' writes. Columns 7 to 46, 54 to 76 and 133 to 200 are left as they were in
                    ' the array.
                    JISYFDW(125, OUTCNT) = If(T6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(T6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(T6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(T6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(T6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(T6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(T6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(T6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(T6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(T6_J0019)).ToString("000000000000"))
                    '******************************************************************************************************************************

                End While
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is put in
            ' front of the message. Columns already appended before the failure stay in JISYFDW,
            ' and OUTCNT stays advanced.
            Throw New Exception("DJOY07041F07 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one. Both checks allow for a failure
            ' before either reader was assigned.
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

        ' This is reached only after the Finally block runs with no exception pending. It is the
        ' sole path to a True result.
        DJOY07041F07 = True
    End Function

End Class
