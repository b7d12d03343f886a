' Reads DIV 23 rows of JISY08F121 for a NENDO range and one TCD, and optionally one HCD. For each
' row it runs a second query that self-joins the same table to fetch the six rows with DIV 24 to
' 29 that share its NENDO, TCD and HCD. Each main row plus its companions is then formatted into
' one new column of the shared two-dimensional array JISYFDW, at index OUTCNT, which is
' incremented once per row and so carries over from whatever the caller left. Count fields are
' space-padded to ten and amounts become a sign character plus 12 digits. Any error is rethrown
' with the method name in front, after both readers are disposed.
Partial Public Class FPDCLASSjH30
    Function DJOY07011F05(ByVal g開始年度 As String, _
                          ByVal g終了年度 As String, _
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                          ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result is only set to True at the end, after the loop finishes; any failure in
        ' between leaves through the rethrow in the Catch rather than by returning.
        DJOY07011F05 = False

        ' dbdtr walks the main query and dbdtr1 holds the per-row companion query; both are
        ' declared outside the Try so the Finally block can dispose whichever of them was opened.
        Dim dbdtr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim dbdtr1 As System.Data.Odbc.OdbcDataReader = Nothing

        ' sql holds the main query, built once; sqlstr is rebuilt from scratch for every main row.
        Dim sql As String = ""
        Dim sqlstr As String = ""
        ' Holds the current main row's NENDO as a Date so it can be written back into the
        ' companion query in a yyyy/MM/dd form.
        Dim w新年度 As Date

        ' Doubling each single quote lets the year bounds sit inside the quoted BETWEEN literals
        ' below; a bound with no quotes in it passes through unchanged.
        Dim w開始年度 As String = Replace(g開始年度, "'", "''")
        Dim w終了年度 As String = Replace(g終了年度, "'", "''")
        ' Parsing to Long and back gives plain digits with no leading zeros, so "07" becomes "7",
        ' which is then placed unquoted in the WHERE clause. Text that is not an integer throws
        ' here, before the Try, so that exception is not prefixed with the method name.
        Dim wﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String = Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)

        '        **************************************
        '        * メインカーソル(ﾋﾞｭｰ)作成
        '        **************************************
        sql = "Select "
        ' Every selected column gets a tb1_ prefix, and the loop below reads them back by those
        ' aliases, so a renamed alias must be renamed there too.
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.J0001 As tb1_J0001"
        sql = sql & ", tb1.J0011 As tb1_J0011"
        sql = sql & ", tb1.J0012 As tb1_J0012"
        sql = sql & ", tb1.J0013 As tb1_J0013"
        sql = sql & ", tb1.J0014 As tb1_J0014"
        sql = sql & ", tb1.J0015 As tb1_J0015"
        sql = sql & ", tb1.J0016 As tb1_J0016"
        sql = sql & ", tb1.J0017 As tb1_J0017"
        sql = sql & ", tb1.J0018 As tb1_J0018"
        sql = sql & ", tb1.J0019 As tb1_J0019"
        sql = sql & ", tb1.NENDO  As tb1_NENDO "
        sql = sql & ", tb1.TCD  As tb1_TCD "
        sql = sql & ", tb1.HCD  As tb1_HCD "
        ' The main query only takes rows with DIV 23; the companion query below reads the same
        ' table again for other DIV values.
        sql = sql & " from JISY08F121 As tb1 "
        ' An empty HCD argument means every HCD for the TCD. Both branches share the same filters:
        ' NENDO inside the bounds inclusive, DIV 23, a matching row in 保険者マスタ, J_FPD equal to 1 in
        ' 報告マスタ for that TCD and HCD, and HCD not one of '901' to '914'. A missing 報告マスタ row makes
        ' that comparison unknown, so the row is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' TCD is compared unquoted as a number, while the excluded HCD values are compared as
            ' quoted text.
            sql = sql & " where " & " tb1.NENDO between '" & w開始年度 & "' and '" & w終了年度 & "' " & "  and " & "  tb1.TCD=" & wﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  and " & "  tb1.DIV=23" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Only reached when an HCD is given; it is normalized the same way as the TCD, so
            ' "012" becomes "12". Non-integer text also throws here outside the Try.
            Dim wﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String = Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' Adds tb1.HCD equal to the normalized code, unquoted, on top of the same filters as
            ' the other branch.
            sql = sql & " where " & " tb1.NENDO between '" & w開始年度 & "' and '" & w終了年度 & "' " & "  and " & "  tb1.TCD=" & wﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " " & "  and " & "  tb1.HCD=" & wﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " " & "  and " & "  tb1.DIV=23" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & "  and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Everything from here runs under the Catch and Finally, so errors are prefixed with the
        ' method name and both readers are disposed on every exit.
        Try
            '        **************************************
            '        * ﾒｲﾝｶｰｿﾙ(JISY08F121)読込み
            '        **************************************

            dbdtr = dbj.ExecuteSql2(sql)

            ' With no matching rows nothing is added to JISYFDW, OUTCNT keeps its value, and the
            ' function still returns True.
            If dbdtr.HasRows Then

                ' Each main row produces exactly one companion query and one new record column.
                Do While dbdtr.Read()

                    ' The implicit conversion to Date needs NENDO to come back as a date, or as
                    ' text the current culture can read as one.
                    w新年度 = dbdtr.Item("tb1_NENDO")

                    '        **************************************
                    ' *  半角減の統合値(外来･内計)読込み
                    '        **************************************
                    sqlstr = ""
                    ' Self-joins six copies of the table, t1 to t6, and takes J0001 and J0011 to
                    ' J0019 from each under a tN_ prefix, giving 60 columns in one result row.
                    sqlstr = sqlstr & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    sqlstr = sqlstr & " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6"
                    ' All six copies are tied to t1's NENDO, TCD and HCD, and t1 is pinned to the
                    ' current main row. In .NET custom formats the slash is the culture's date
                    ' separator, so the NENDO literal follows the current culture. TCD and HCD go
                    ' in unquoted, exactly as the main reader returns them.
                    sqlstr = sqlstr & " WHERE t1.NENDO = t2.NENDO AND" _
                               & " t1.TCD   = t2.TCD AND" _
                               & " t1.HCD   = t2.HCD AND" _
                               & " t1.NENDO = t3.NENDO AND" _
                               & " t1.TCD   = t3.TCD AND" _
                               & " t1.HCD   = t3.HCD AND" _
                               & " t1.NENDO = t4.NENDO AND" _
                               & " t1.TCD   = t4.TCD AND" _
                               & " t1.HCD   = t4.HCD AND" _
                               & " t1.NENDO = t5.NENDO AND" _
                               & " t1.TCD   = t5.TCD AND" _
                               & " t1.HCD   = t5.HCD AND" _
                               & " t1.NENDO = t6.NENDO AND" _
                               & " t1.TCD   = t6.TCD AND" _
                               & " t1.HCD   = t6.HCD AND" _
                               & "  t1.NENDO=" & "'" & w新年度.ToString("yyyy/MM/dd") & "' AND" _
                               & " t1.TCD=" & dbdtr.Item("tb1_TCD") & " AND" _
                               & " t1.HCD=" & dbdtr.Item("tb1_HCD")
                    ' Each copy is fixed to one DIV value that the database computes: t1 gets
                    ' 01+23 = 24 and t6 gets 06+23 = 29. Because these are inner joins, a missing
                    ' row for any one of the six DIV values removes the whole result row.
                    sqlstr = sqlstr & " AND t1.DIV=01+23" _
                               & " AND t2.DIV=02+23" _
                               & " AND t3.DIV=03+23" _
                               & " AND t4.DIV=04+23" _
                               & " AND t5.DIV=05+23" _
                               & " AND t6.DIV=06+23"

                    ' The reader from the previous main row is disposed before the next query
                    ' opens, so at most one companion reader is alive at a time. The last one is
                    ' disposed in the Finally.
                    If Not dbdtr1 Is Nothing Then
                        dbdtr1.Dispose()
                    End If
                    ' A new query runs for every main row, so n main rows mean n extra calls to
                    ' dbj.ExecuteSql2.
                    dbdtr1 = dbj.ExecuteSql2(sqlstr)

                    ' J(60) declares 61 slots, 0 to 60. Slot 10*(n-1)+m holds alias tn, where m is
                    ' 0 for J0001 and 1 to 9 for J0011 to J0019. For example, t3_J0014 lands in
                    ' J(24). Slot 60 is not read.
                    Dim J(60) As String
                    ' Presets "0" for every slot whose index does not end in 0 or 7, so those
                    ' slots fall back to "0" when the query has no row or returns null. Slots
                    ' ending in 0 (J0001) and 7 (J0017) are not preset and stay Nothing unless the
                    ' query fills them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        J(k) = "0"
                    Next

                    ' Only the first result row is read; with no row every slot keeps the value
                    ' set above.
                    If dbdtr1.HasRows Then
                        ' HasRows has already confirmed a row, so the return value of Read is not
                        ' checked.
                        dbdtr1.Read()

                        '              2017点検追加
                        If IsDBNull(dbdtr1.Item("t1_J0001")) = False Then
                            J(0) = CStr(dbdtr1.Item("t1_J0001"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0011")) = False Then
                            ' J0011 to J0019 of t1 fill slots 1 to 9 in column order.
                            J(1) = CStr(dbdtr1.Item("t1_J0011"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0012")) = False Then
                            J(2) = CStr(dbdtr1.Item("t1_J0012"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0013")) = False Then
                            J(3) = CStr(dbdtr1.Item("t1_J0013"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0014")) = False Then
                            J(4) = CStr(dbdtr1.Item("t1_J0014"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0015")) = False Then
                            J(5) = CStr(dbdtr1.Item("t1_J0015"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0016")) = False Then
                            J(6) = CStr(dbdtr1.Item("t1_J0016"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0017")) = False Then
                            ' J(7) is one of the slots without a preset, so a null t1_J0017 leaves
                            ' it Nothing.
                            J(7) = CStr(dbdtr1.Item("t1_J0017"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0018")) = False Then
                            J(8) = CStr(dbdtr1.Item("t1_J0018"))
                        End If
                        If IsDBNull(dbdtr1.Item("t1_J0019")) = False Then
                            J(9) = CStr(dbdtr1.Item("t1_J0019"))
                        End If
                        ' The t2 columns fill slots 10 to 19; each later alias moves up by another
                        ' 10.
                        If IsDBNull(dbdtr1.Item("t2_J0001")) = False Then
                            J(10) = CStr(dbdtr1.Item("t2_J0001"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0011")) = False Then
                            J(11) = CStr(dbdtr1.Item("t2_J0011"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0012")) = False Then
                            J(12) = CStr(dbdtr1.Item("t2_J0012"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0013")) = False Then
                            J(13) = CStr(dbdtr1.Item("t2_J0013"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0014")) = False Then
                            J(14) = CStr(dbdtr1.Item("t2_J0014"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0015")) = False Then
                            J(15) = CStr(dbdtr1.Item("t2_J0015"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0016")) = False Then
                            J(16) = CStr(dbdtr1.Item("t2_J0016"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0017")) = False Then
                            J(17) = CStr(dbdtr1.Item("t2_J0017"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0018")) = False Then
                            J(18) = CStr(dbdtr1.Item("t2_J0018"))
                        End If
                        If IsDBNull(dbdtr1.Item("t2_J0019")) = False Then
                            J(19) = CStr(dbdtr1.Item("t2_J0019"))
                        End If
                        ' The t3 columns fill slots 20 to 29.
                        If IsDBNull(dbdtr1.Item("t3_J0001")) = False Then
                            J(20) = CStr(dbdtr1.Item("t3_J0001"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0011")) = False Then
                            J(21) = CStr(dbdtr1.Item("t3_J0011"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0012")) = False Then
                            J(22) = CStr(dbdtr1.Item("t3_J0012"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0013")) = False Then
                            J(23) = CStr(dbdtr1.Item("t3_J0013"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0014")) = False Then
                            J(24) = CStr(dbdtr1.Item("t3_J0014"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0015")) = False Then
                            J(25) = CStr(dbdtr1.Item("t3_J0015"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0016")) = False Then
                            J(26) = CStr(dbdtr1.Item("t3_J0016"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0017")) = False Then
                            J(27) = CStr(dbdtr1.Item("t3_J0017"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0018")) = False Then
                            J(28) = CStr(dbdtr1.Item("t3_J0018"))
                        End If
                        If IsDBNull(dbdtr1.Item("t3_J0019")) = False Then
                            J(29) = CStr(dbdtr1.Item("t3_J0019"))
                        End If
                        ' The t4 columns fill slots 30 to 39.
                        If IsDBNull(dbdtr1.Item("t4_J0001")) = False Then
                            J(30) = CStr(dbdtr1.Item("t4_J0001"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0011")) = False Then
                            J(31) = CStr(dbdtr1.Item("t4_J0011"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0012")) = False Then
                            J(32) = CStr(dbdtr1.Item("t4_J0012"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0013")) = False Then
                            J(33) = CStr(dbdtr1.Item("t4_J0013"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0014")) = False Then
                            J(34) = CStr(dbdtr1.Item("t4_J0014"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0015")) = False Then
                            J(35) = CStr(dbdtr1.Item("t4_J0015"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0016")) = False Then
                            J(36) = CStr(dbdtr1.Item("t4_J0016"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0017")) = False Then
                            J(37) = CStr(dbdtr1.Item("t4_J0017"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0018")) = False Then
                            J(38) = CStr(dbdtr1.Item("t4_J0018"))
                        End If
                        If IsDBNull(dbdtr1.Item("t4_J0019")) = False Then
                            J(39) = CStr(dbdtr1.Item("t4_J0019"))
                        End If
                        ' The t5 columns fill slots 40 to 49.
                        If IsDBNull(dbdtr1.Item("t5_J0001")) = False Then
                            J(40) = CStr(dbdtr1.Item("t5_J0001"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0011")) = False Then
                            J(41) = CStr(dbdtr1.Item("t5_J0011"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0012")) = False Then
                            J(42) = CStr(dbdtr1.Item("t5_J0012"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0013")) = False Then
                            J(43) = CStr(dbdtr1.Item("t5_J0013"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0014")) = False Then
                            J(44) = CStr(dbdtr1.Item("t5_J0014"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0015")) = False Then
                            J(45) = CStr(dbdtr1.Item("t5_J0015"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0016")) = False Then
                            J(46) = CStr(dbdtr1.Item("t5_J0016"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0017")) = False Then
                            J(47) = CStr(dbdtr1.Item("t5_J0017"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0018")) = False Then
                            J(48) = CStr(dbdtr1.Item("t5_J0018"))
                        End If
                        If IsDBNull(dbdtr1.Item("t5_J0019")) = False Then
                            J(49) = CStr(dbdtr1.Item("t5_J0019"))
                        End If
                        ' The t6 columns fill slots 50 to 59, the last slots read from the
                        ' companion row.
                        If IsDBNull(dbdtr1.Item("t6_J0001")) = False Then
                            J(50) = CStr(dbdtr1.Item("t6_J0001"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0011")) = False Then
                            J(51) = CStr(dbdtr1.Item("t6_J0011"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0012")) = False Then
                            J(52) = CStr(dbdtr1.Item("t6_J0012"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0013")) = False Then
                            J(53) = CStr(dbdtr1.Item("t6_J0013"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0014")) = False Then
                            J(54) = CStr(dbdtr1.Item("t6_J0014"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0015")) = False Then
                            J(55) = CStr(dbdtr1.Item("t6_J0015"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0016")) = False Then
                            J(56) = CStr(dbdtr1.Item("t6_J0016"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0017")) = False Then
                            J(57) = CStr(dbdtr1.Item("t6_J0017"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0018")) = False Then
                            J(58) = CStr(dbdtr1.Item("t6_J0018"))
                        End If
                        If IsDBNull(dbdtr1.Item("t6_J0019")) = False Then
                            J(59) = CStr(dbdtr1.Item("t6_J0019"))
                        End If

                    End If

                    ' The named locals only regroup the slots by column: the bare name is t1 and
                    ' the suffix _n is tn, so J0013_4 is J(33), which is t4_J0013.
                    Dim J0001 As String = J(0)
                    Dim J0001_2 As String = J(10)
                    Dim J0001_3 As String = J(20)
                    Dim J0001_4 As String = J(30)
                    Dim J0001_5 As String = J(40)
                    Dim J0001_6 As String = J(50)

                    Dim J0011 As String = J(1)
                    Dim J0011_2 As String = J(11)
                    Dim J0011_3 As String = J(21)
                    Dim J0011_4 As String = J(31)
                    Dim J0011_5 As String = J(41)
                    Dim J0011_6 As String = J(51)

                    Dim J0012 As String = J(2)
                    Dim J0012_2 As String = J(12)
                    Dim J0012_3 As String = J(22)
                    Dim J0012_4 As String = J(32)
                    Dim J0012_5 As String = J(42)
                    Dim J0012_6 As String = J(52)

                    Dim J0013 As String = J(3)
                    Dim J0013_2 As String = J(13)
                    Dim J0013_3 As String = J(23)
                    Dim J0013_4 As String = J(33)
                    Dim J0013_5 As String = J(43)
                    Dim J0013_6 As String = J(53)

                    Dim J0014 As String = J(4)
                    Dim J0014_2 As String = J(14)
                    Dim J0014_3 As String = J(24)
                    Dim J0014_4 As String = J(34)
                    Dim J0014_5 As String = J(44)
                    Dim J0014_6 As String = J(54)

                    Dim J0015 As String = J(5)
                    Dim J0015_2 As String = J(15)
                    Dim J0015_3 As String = J(25)
                    Dim J0015_4 As String = J(35)
                    Dim J0015_5 As String = J(45)
                    Dim J0015_6 As String = J(55)

                    Dim J0016 As String = J(6)
                    Dim J0016_2 As String = J(16)
                    Dim J0016_3 As String = J(26)
                    Dim J0016_4 As String = J(36)
                    Dim J0016_5 As String = J(46)
                    Dim J0016_6 As String = J(56)

                    Dim J0017 As String = J(7)
                    Dim J0017_2 As String = J(17)
                    Dim J0017_3 As String = J(27)
                    Dim J0017_4 As String = J(37)
                    Dim J0017_5 As String = J(47)
                    Dim J0017_6 As String = J(57)

                    Dim J0018 As String = J(8)
                    Dim J0018_2 As String = J(18)
                    Dim J0018_3 As String = J(28)
                    Dim J0018_4 As String = J(38)
                    Dim J0018_5 As String = J(48)
                    Dim J0018_6 As String = J(58)

                    Dim J0019 As String = J(9)
                    Dim J0019_2 As String = J(19)
                    Dim J0019_3 As String = J(29)
                    Dim J0019_4 As String = J(39)
                    Dim J0019_5 As String = J(49)
                    Dim J0019_6 As String = J(59)

                    '        **************************************
                    '        * 出力ワークへの編集
                    '        **************************************
                    OUTCNT = OUTCNT + 1
                    ' Each main row becomes a new column OUTCNT of JISYFDW. ReDim Preserve can
                    ' only grow the last dimension, so the first bound stays at 200, giving field
                    ' slots 0 to 200, and earlier columns keep their contents. OUTCNT is increased
                    ' before use, so the first record of a call goes to its starting value plus
                    ' one.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO; a NENDO in 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbdtr.Item("tb1_NENDO")).ToString("yy")              ' 年度
                    ' Val followed by the 00 format zero-pads to at least two digits, so a TCD of
                    ' 7 becomes "07".
                    JISYFDW(1, OUTCNT) = (Val(dbdtr.Item("tb1_TCD"))).ToString("00")            ' 都道府県番号
                    ' Same scheme with three digits, so an HCD of 12 becomes "012".
                    JISYFDW(2, OUTCNT) = (Val(dbdtr.Item("tb1_HCD"))).ToString("000") '  保険者(組合)番号
                    ' Every record this method writes carries the same constant "05" in slot 3.
                    JISYFDW(3, OUTCNT) = "05"           '  レコード番号
                    ' Stamped with the run date in yyMMdd form, not with a value from the table.
                    JISYFDW(4, OUTCNT) = Date.Today().ToString("yyMMdd")     ' データ年月日

                    ' The condition passed to Refer2 names HCD and TCD. Val gives 0 for text that
                    ' does not start with a number. The "0" format writes at least one digit and
                    ' does not limit the width.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbdtr.Item("tb1_HCD") & " and TCD=" & dbdtr.Item("tb1_TCD"))).ToString("0")     ' 地域区分
                    ' Slot 6 is a fixed run of 84 spaces.
                    JISYFDW(6, OUTCNT) = StrDup(84, " ")       '84ﾊﾞｲﾄﾌｨﾗｰ

                    ' Pads the main row's J0001 on the right with spaces until LenB reports 10. A
                    ' value LenB measures at 10 or more is kept whole, not cut. For example, if
                    ' LenB returns 4, six spaces are appended.
                    JISYFDW(47, OUTCNT) = If(LenB(dbdtr.Item("tb1_J0001")) < 10, dbdtr.Item("tb1_J0001") & Space(10 - LenB(dbdtr.Item("tb1_J0001"))), dbdtr.Item("tb1_J0001")) ' 被保険者数(年度末)


                    ' Slots 77 to 85 take J0011 to J0019 of the main row in order. Each value
                    ' becomes a sign character and 12 digits: "0" for zero or above, "-" below
                    ' zero, then the absolute value zero-padded. So 1234 gives "0000000001234" and
                    ' -345 gives "-000000000345". The format rounds off any fraction, and an
                    ' absolute value of 10^12 or more yields more than 12 digits.
                    JISYFDW(77, OUTCNT) = If(dbdtr.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbdtr.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbdtr.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbdtr.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbdtr.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dbdtr.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, so a fraction becomes
                    ' an integer: 0.12345 gives 12345 and the field "0000000012345". Digits beyond
                    ' five decimal places are rounded off by the format.
                    JISYFDW(83, OUTCNT) = If(dbdtr.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbdtr.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dbdtr.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbdtr.Item("tb1_J0019"))).ToString("000000000000"))


                    ' From here the same two formats are applied to the companion values. Slots 48
                    ' to 53 take J0001 of t1 to t6. Each alias tn gets a nine-slot block for J0011
                    ' to J0019 that starts at 77 + 9n, so t1 starts at 86 and t6 at 131.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 + Space(10 - LenB(J0001)), J0001) ' 被保険者数(年度末)


                    ' The companion values are strings, so both the comparison with 0 and
                    ' Decimal.Parse depend on the text being numeric. A preset "0" gives
                    ' "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J0011 >= 0, "0" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J0012 >= 0, "0" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0013 >= 0, "0" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0014 >= 0, "0" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J0015 >= 0, "0" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0016 >= 0, "0" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"))
                    ' As with slot 83, the J0017 text is multiplied by 100000 before parsing, so
                    ' "0.5" becomes 50000 and then "0000000050000".
                    JISYFDW(92, OUTCNT) = If(J0017 >= 0, "0" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J0018 >= 0, "0" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0019 >= 0, "0" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"))

                    ' t2 block: J0001 in slot 49, J0011 to J0019 in slots 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(J0001_2) < 10, J0001_2 + Space(10 - LenB(J0001_2)), J0001_2) ' 被保険者数(年度末)
                    JISYFDW(95, OUTCNT) = If(J0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_2)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J0016_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_2)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_2)).ToString("000000000000"))


                    ' t3 block: slot 50 and slots 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(J0001_3) < 10, J0001_3 + Space(10 - LenB(J0001_3)), J0001_3) ' 被保険者数(年度末)
                    JISYFDW(104, OUTCNT) = If(J0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(J0016_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_3)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_3)).ToString("000000000000"))

                    ' t4 block: slot 51 and slots 113 to 121; the block start is 77 + 9 × 4 = 113.
                    JISYFDW(51, OUTCNT) = If(LenB(J0001_4) < 10, J0001_4 + Space(10 - LenB(J0001_4)), J0001_4) ' 被保険者数(年度末)
                    JISYFDW(113, OUTCNT) = If(J0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_4)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(J0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J0016_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_4)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_4 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_4)).ToString("000000000000"))


                    ' t5 block: slot 52 and slots 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(J0001_5) < 10, J0001_5 + Space(10 - LenB(J0001_5)), J0001_5) ' 被保険者数(年度末)
                    JISYFDW(122, OUTCNT) = If(J0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_5)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_5)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(J0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J0016_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_5)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(J0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_5)).ToString("000000000000"))

                    ' t6 block: slot 53 and slots 131 to 139, the last slot this method writes.
                    ' Slots 7 to 46, 54 to 76 and 140 to 200 are left as they are.
                    JISYFDW(53, OUTCNT) = If(LenB(J0001_6) < 10, J0001_6 + Space(10 - LenB(J0001_6)), J0001_6) ' 被保険者数(年度末)
                    JISYFDW(131, OUTCNT) = If(J0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(J0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012_6)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(J0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013_6)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(J0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014_6)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(J0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015_6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(J0016_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0016_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016_6)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(J0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017_6 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(J0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018_6)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(J0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019_6)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Rewraps any failure with the method name in front of its message and keeps the
            ' original as the inner exception; the Finally still runs before it propagates.
            ' Records already appended to JISYFDW and the increased OUTCNT stay in place.
            Throw New Exception("DJOY07011F05 " & ex.Message, ex)
        Finally
            ' Disposes the last companion reader; earlier ones were disposed inside the loop.
            If Not dbdtr1 Is Nothing Then
                dbdtr1.Dispose()
            End If
            ' Disposes the main reader on both normal and error exits.
            If Not dbdtr Is Nothing Then
                dbdtr.Dispose()
            End If
        End Try

        ' Reached only after every main row has been formatted.
        DJOY07011F05 = True
        Exit Function

    End Function


End Class
