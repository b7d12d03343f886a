' Turns rows of table JISY08F31 into fixed-width output fields. It first selects each row with DIV
' 19 whose year falls in the given range and whose prefecture code matches, plus the insurer code
' when one is given. For each such row, a second query joins the six rows with DIV 20 to 25 for
' the same year, prefecture and insurer. Codes, today's date, padded texts and signed 13-character
' amounts are then written into a new column of the class-level array JISYFDW. OUTCNT rises once
' per row, so repeated calls append after what earlier calls wrote. DigitCodeLiteral vets both
' codes before they enter the SQL text, and the method either returns True or throws.
Partial Public Class FPDCLASSjH30
    '機能：西暦 介入治療及び指導管理診療料①の検索
    '戻値：True or False
    Public Function DJOY07031F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the DIV 19 rows. It stays open while the inner query runs for each of
        ' its rows, and it is disposed in Finally.
        Dim objcmd As System.Data.Odbc.OdbcDataReader = Nothing
        ' Inner reader for the six-way join. The previous reader is disposed before each new
        ' query, so at most one inner reader is open at a time.
        Dim objFPDra1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

        'キー指定要求が一発なのでCLSJISAN.SetSEL_KEY()しない
        strSQL = "Select "
        ' Every column gets a tb1_ alias because the outer rows are later read by name through
        ' objcmd.Item.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' J0001 is later treated as text and padded, while J0011 to J0019 are treated as signed
        ' amounts.
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' Only the DIV 19 row is read here. Its J0001 fills output index 47, and its eight amounts
        ' fill indices 77 to 84.
        strSQL = strSQL & " from JISY08F31 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture. The other branch only
        ' adds an HCD equality, so a change to one WHERE clause must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are compared as quoted text, with each apostrophe doubled as SQL
            ' quoting requires. A row is kept only if 保険者マスタ has its HCD and TCD, its 報告マスタ row
            ' has J_FPD equal to 1, and its HCD is none of 901 to 914.
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & DigitCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") & " " _
                & " and   tb1.DIV=19 " _
                & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the first branch, plus the insurer code, which DigitCodeLiteral
            ' checks the same way.
            strSQL = strSQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & DigitCodeLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") & " " _
                & "  and   tb1.HCD=" & DigitCodeLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ") & " " _
                & "  and   tb1.DIV=19 " _
                & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The value becomes True only after the Try finishes, and any error leaves through the
        ' rethrow in the Catch. A caller therefore gets True or an exception, never False.
        DJOY07031F05 = False

        Try
            ' objcmd comes from the class's dbj wrapper and is read forward only, one row per pass
            ' of the loop below.
            objcmd = dbj.ExecuteSql2(strSQL)

            ' With no matching rows nothing is appended, OUTCNT keeps its value, and the method
            ' still returns True.
            If objcmd.HasRows = True Then

                ' The loop ends at the first Read that returns False, that is, after the last
                ' outer row.
                Do Until objcmd.Read <> True

                    ' The year value is turned into a Date so it can be written as yyyy/MM/dd in
                    ' the inner query. The slash in that pattern is the current culture's date
                    ' separator.
                    Dim wNENDO As Date = CDate(objcmd.Item("tb1_NENDO"))

                    ' Rebuilt from scratch for every outer row, so no text from the previous row's
                    ' query carries over.
                    strSQL1 = ""
                    ' Nine columns from each of the six aliases, 54 in all, which match the 54 WK
                    ' slots filled below.
                    strSQL1 = strSQL1 & "SELECT " _
                    & "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, one per DIV value. The WHERE clause ties each
                    ' alias to t1's year, prefecture and insurer.
                    strSQL1 = strSQL1 & " FROM JISY08F31 As t1,JISY08F31 As t2,JISY08F31 As t3,JISY08F31 As t4,JISY08F31 As t5,JISY08F31 As t6"
                    strSQL1 = strSQL1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                    & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                    & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                    & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                    & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                    & " AND  t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & objcmd.Item("tb1_TCD") & " AND t1.HCD=" & objcmd.Item("tb1_HCD")
                    ' The database evaluates these sums, so t1 gets DIV 20, t2 gets 21, and so on
                    ' up to t6 with 25.
                    strSQL1 = strSQL1 & " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"
                    ' The reader from the previous pass is released here. The last one is released
                    ' in Finally.
                    If objFPDra1 IsNot Nothing Then objFPDra1.Dispose()
                    objFPDra1 = dbj.ExecuteSql2(strSQL1)

                    ' Bound 54 gives 55 slots, and slots 0 to 53 are used. A slot keeps its start
                    ' value ("0" for the amounts) when its column is NULL or no joined row was found.
                    Dim WK(54) As String
                    ' The list holds every index from 1 to 53 except the J0001 slots (0, 9, 18,
                    ' 27, 36, 45) and the J0017 slots (6, 15, 24, 33, 42, 51). Those twelve slots
                    ' therefore start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        WK(k) = "0"
                    Next

                    ' Only the first joined row is read. The inner join needs all six DIV rows (20
                    ' to 25) for this year, prefecture and insurer. If any of them is missing, or
                    ' a column is NULL, its WK amount slot stays "0" and is written as zero.
                    If objFPDra1.HasRows = True AndAlso objFPDra1.Read() Then

                        ' A slot's index is (alias number − 1) × 9 + column position. The
                        ' positions run J0001=0, J0011=1, J0012=2, J0013=3, J0014=4, J0015=5,
                        ' J0017=6, J0018=7, J0019=8. For example, t3.J0013 lands in 2 × 9 + 3 =
                        ' 21.
                        If IsDBNull(objFPDra1.Item("t1_J0001")) = False Then WK(0) = CType(objFPDra1.Item("t1_J0001"), String)
                        If IsDBNull(objFPDra1.Item("t1_J0011")) = False Then WK(1) = CType(objFPDra1.Item("t1_J0011"), String)
                        If IsDBNull(objFPDra1.Item("t1_J0012")) = False Then WK(2) = CType(objFPDra1.Item("t1_J0012"), String)
                        If IsDBNull(objFPDra1.Item("t1_J0013")) = False Then WK(3) = CType(objFPDra1.Item("t1_J0013"), String)
                        If IsDBNull(objFPDra1.Item("t1_J0014")) = False Then WK(4) = CType(objFPDra1.Item("t1_J0014"), String)
                        If IsDBNull(objFPDra1.Item("t1_J0015")) = False Then WK(5) = CType(objFPDra1.Item("t1_J0015"), String)
                        If IsDBNull(objFPDra1.Item("t1_J0017")) = False Then WK(6) = CType(objFPDra1.Item("t1_J0017"), String)
                        If IsDBNull(objFPDra1.Item("t1_J0018")) = False Then WK(7) = CType(objFPDra1.Item("t1_J0018"), String)
                        If IsDBNull(objFPDra1.Item("t1_J0019")) = False Then WK(8) = CType(objFPDra1.Item("t1_J0019"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0001")) = False Then WK(9) = CType(objFPDra1.Item("t2_J0001"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0011")) = False Then WK(10) = CType(objFPDra1.Item("t2_J0011"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0012")) = False Then WK(11) = CType(objFPDra1.Item("t2_J0012"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0013")) = False Then WK(12) = CType(objFPDra1.Item("t2_J0013"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0014")) = False Then WK(13) = CType(objFPDra1.Item("t2_J0014"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0015")) = False Then WK(14) = CType(objFPDra1.Item("t2_J0015"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0017")) = False Then WK(15) = CType(objFPDra1.Item("t2_J0017"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0018")) = False Then WK(16) = CType(objFPDra1.Item("t2_J0018"), String)
                        If IsDBNull(objFPDra1.Item("t2_J0019")) = False Then WK(17) = CType(objFPDra1.Item("t2_J0019"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0001")) = False Then WK(18) = CType(objFPDra1.Item("t3_J0001"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0011")) = False Then WK(19) = CType(objFPDra1.Item("t3_J0011"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0012")) = False Then WK(20) = CType(objFPDra1.Item("t3_J0012"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0013")) = False Then WK(21) = CType(objFPDra1.Item("t3_J0013"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0014")) = False Then WK(22) = CType(objFPDra1.Item("t3_J0014"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0015")) = False Then WK(23) = CType(objFPDra1.Item("t3_J0015"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0017")) = False Then WK(24) = CType(objFPDra1.Item("t3_J0017"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0018")) = False Then WK(25) = CType(objFPDra1.Item("t3_J0018"), String)
                        If IsDBNull(objFPDra1.Item("t3_J0019")) = False Then WK(26) = CType(objFPDra1.Item("t3_J0019"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0001")) = False Then WK(27) = CType(objFPDra1.Item("t4_J0001"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0011")) = False Then WK(28) = CType(objFPDra1.Item("t4_J0011"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0012")) = False Then WK(29) = CType(objFPDra1.Item("t4_J0012"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0013")) = False Then WK(30) = CType(objFPDra1.Item("t4_J0013"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0014")) = False Then WK(31) = CType(objFPDra1.Item("t4_J0014"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0015")) = False Then WK(32) = CType(objFPDra1.Item("t4_J0015"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0017")) = False Then WK(33) = CType(objFPDra1.Item("t4_J0017"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0018")) = False Then WK(34) = CType(objFPDra1.Item("t4_J0018"), String)
                        If IsDBNull(objFPDra1.Item("t4_J0019")) = False Then WK(35) = CType(objFPDra1.Item("t4_J0019"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0001")) = False Then WK(36) = CType(objFPDra1.Item("t5_J0001"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0011")) = False Then WK(37) = CType(objFPDra1.Item("t5_J0011"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0012")) = False Then WK(38) = CType(objFPDra1.Item("t5_J0012"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0013")) = False Then WK(39) = CType(objFPDra1.Item("t5_J0013"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0014")) = False Then WK(40) = CType(objFPDra1.Item("t5_J0014"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0015")) = False Then WK(41) = CType(objFPDra1.Item("t5_J0015"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0017")) = False Then WK(42) = CType(objFPDra1.Item("t5_J0017"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0018")) = False Then WK(43) = CType(objFPDra1.Item("t5_J0018"), String)
                        If IsDBNull(objFPDra1.Item("t5_J0019")) = False Then WK(44) = CType(objFPDra1.Item("t5_J0019"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0001")) = False Then WK(45) = CType(objFPDra1.Item("t6_J0001"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0011")) = False Then WK(46) = CType(objFPDra1.Item("t6_J0011"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0012")) = False Then WK(47) = CType(objFPDra1.Item("t6_J0012"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0013")) = False Then WK(48) = CType(objFPDra1.Item("t6_J0013"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0014")) = False Then WK(49) = CType(objFPDra1.Item("t6_J0014"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0015")) = False Then WK(50) = CType(objFPDra1.Item("t6_J0015"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0017")) = False Then WK(51) = CType(objFPDra1.Item("t6_J0017"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0018")) = False Then WK(52) = CType(objFPDra1.Item("t6_J0018"), String)
                        If IsDBNull(objFPDra1.Item("t6_J0019")) = False Then WK(53) = CType(objFPDra1.Item("t6_J0019"), String)

                    End If

                    ' The named variables only regroup the slots by column: suffix n takes slot (n
                    ' − 1) × 9 + position. For example, HKNWK4 is 3 × 9 + 1 = 28.
                    Dim PostgreWK1 As String = WK(0)
                    Dim PostgreWK2 As String = WK(9)
                    Dim PostgreWK3 As String = WK(18)
                    Dim PostgreWK4 As String = WK(27)
                    Dim PostgreWK5 As String = WK(36)
                    Dim PostgreWK6 As String = WK(45)
                    Dim HKNWK1 As String = WK(1)
                    Dim HKNWK2 As String = WK(10)
                    Dim HKNWK3 As String = WK(19)
                    Dim HKNWK4 As String = WK(28)
                    Dim HKNWK5 As String = WK(37)
                    Dim HKNWK6 As String = WK(46)
                    '収載項目特定健康診査 10桁数値4
                    Dim TKKWK1 As String = WK(2)
                    Dim TKKWK2 As String = WK(11)
                    Dim TKKWK3 As String = WK(20)
                    Dim TKKWK4 As String = WK(29)
                    Dim TKKWK5 As String = WK(38)
                    Dim TKKWK6 As String = WK(47)
                    '収載項目特定保健指導初回 10桁数値4
                    Dim SDSSWK1 As String = WK(3)
                    Dim SDSSWK2 As String = WK(12)
                    Dim SDSSWK3 As String = WK(21)
                    Dim SDSSWK4 As String = WK(30)
                    Dim SDSSWK5 As String = WK(39)
                    Dim SDSSWK6 As String = WK(48)
                    '収載項目特定保健指導継続終了時 10桁数値4
                    Dim SDSEWK1 As String = WK(4)
                    Dim SDSEWK2 As String = WK(13)
                    Dim SDSEWK3 As String = WK(22)
                    Dim SDSEWK4 As String = WK(31)
                    Dim SDSEWK5 As String = WK(40)
                    Dim SDSEWK6 As String = WK(49)
                    '収載項目特定保健指導支援終了時 10桁数値4
                    Dim SDSTWK1 As String = WK(5)
                    Dim SDSTWK2 As String = WK(14)
                    Dim SDSTWK3 As String = WK(23)
                    Dim SDSTWK4 As String = WK(32)
                    Dim SDSTWK5 As String = WK(41)
                    Dim SDSTWK6 As String = WK(50)
                    '収載項目特定保健指導計画評価 10桁数値4
                    Dim SDSHWK1 As String = WK(6)
                    Dim SDSHWK2 As String = WK(15)
                    Dim SDSHWK3 As String = WK(24)
                    Dim SDSHWK4 As String = WK(33)
                    Dim SDSHWK5 As String = WK(42)
                    Dim SDSHWK6 As String = WK(51)
                    '収載項目特定保健指導実績 10桁数値4
                    Dim SDSJWK1 As String = WK(7)
                    Dim SDSJWK2 As String = WK(16)
                    Dim SDSJWK3 As String = WK(25)
                    Dim SDSJWK4 As String = WK(34)
                    Dim SDSJWK5 As String = WK(43)
                    Dim SDSJWK6 As String = WK(52)
                    ' TCKWK1 to TCKWK6 carry J0019 of t1 to t6, the last column of each alias.
                    Dim TCKWK1 As String = WK(8)
                    Dim TCKWK2 As String = WK(17)
                    Dim TCKWK3 As String = WK(26)
                    Dim TCKWK4 As String = WK(35)
                    Dim TCKWK5 As String = WK(44)
                    Dim TCKWK6 As String = WK(53)

                    '該当データ件数カウントアップ
                    OUTCNT += 1
                    ' ReDim Preserve may only change the last bound, so the first bound of 200
                    ' must match wherever else JISYFDW is dimensioned. Each output row is the
                    ' column OUTCNT.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Date.Parse reads the year value in the current culture, and yy keeps its
                    ' last two digits. For example, 2023/04/01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(objcmd.Item("tb1_NENDO")).ToString("yy") '1
                    ' Val followed by "00" gives a zero-padded two-digit code, so 7 becomes "07".
                    ' The trailing number on each of these lines is the array index plus one.
                    JISYFDW(1, OUTCNT) = Val(objcmd.Item("tb1_TCD")).ToString("00") '2
                    ' Same for the insurer code with three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(objcmd.Item("tb1_HCD")).ToString("000") '3
                    JISYFDW(3, OUTCNT) = "05" '4
                    ' This field is the run date, not a value from the data, so the same data
                    ' written on another day differs here.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '5
                    ' Refer2 fetches DIV from 保険者マスタ for this HCD and TCD. Val turns text without
                    ' a leading number into 0, and the "0" format rounds any fraction to a whole
                    ' number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objcmd.Item("tb1_HCD") & " and TCD=" & objcmd.Item("tb1_TCD"))).ToString("0") '6
                    ' A blank field of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84) '7
                    ' J0001 is padded with spaces until LenB reaches 10, so a value with LenB 6
                    ' gets 4 spaces. A value whose LenB is already 10 or more is kept whole, not
                    ' cut.
                    JISYFDW(47, OUTCNT) = If(LenB(objcmd.Item("tb1_J0001")) < 10, objcmd.Item("tb1_J0001") & Space(10 - LenB(objcmd.Item("tb1_J0001"))), objcmd.Item("tb1_J0001")) '48
                    ' Each amount becomes a sign character followed by its absolute value in 12
                    ' zero-padded digits, 13 characters in all. The sign is "0" for zero or more
                    ' and "-" for less, so 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". The pattern has no decimal point, so any fraction is
                    ' rounded to a whole number.
                    JISYFDW(77, OUTCNT) = If(objcmd.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0011"))).ToString("000000000000")) '78
                    JISYFDW(78, OUTCNT) = If(objcmd.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0012"))).ToString("000000000000")) '79
                    JISYFDW(79, OUTCNT) = If(objcmd.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0013"))).ToString("000000000000")) '80
                    JISYFDW(80, OUTCNT) = If(objcmd.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0014"))).ToString("000000000000")) '81
                    JISYFDW(81, OUTCNT) = If(objcmd.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0015"))).ToString("000000000000")) '82
                    ' J0017 is scaled by 100000 before formatting, so five decimal places survive
                    ' as digits. For example, 0.12345 gives "0000000012345".
                    JISYFDW(82, OUTCNT) = If(objcmd.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse((objcmd.Item("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((objcmd.Item("tb1_J0017") * 100000))).ToString("000000000000")) '83
                    JISYFDW(83, OUTCNT) = If(objcmd.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0018"))).ToString("000000000000")) '84
                    JISYFDW(84, OUTCNT) = If(objcmd.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objcmd.Item("tb1_J0019"))).ToString("000000000000")) '85
                    ' The t1 to t6 blocks repeat one layout. J0001 goes to index 47 plus the alias
                    ' number, and the eight amounts start at 85 + (alias number − 1) × 8. So t4
                    ' fills 51 and 109 to 116.
                    JISYFDW(48, OUTCNT) = If(LenB(PostgreWK1) < 10, PostgreWK1 & Space(10 - LenB(PostgreWK1)), PostgreWK1) '49
                    ' CDbl decides the sign and Decimal.Parse supplies the digits. A slot that got
                    ' no data still holds "0", so it is written as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(CDbl(HKNWK1) >= 0, "0" & Math.Abs(Decimal.Parse(HKNWK1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HKNWK1)).ToString("000000000000")) '86
                    JISYFDW(86, OUTCNT) = If(CDbl(TKKWK1) >= 0, "0" & Math.Abs(Decimal.Parse(TKKWK1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TKKWK1)).ToString("000000000000")) '87
                    JISYFDW(87, OUTCNT) = If(CDbl(SDSSWK1) >= 0, "0" & Math.Abs(Decimal.Parse(SDSSWK1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSSWK1)).ToString("000000000000")) '88
                    JISYFDW(88, OUTCNT) = If(CDbl(SDSEWK1) >= 0, "0" & Math.Abs(Decimal.Parse(SDSEWK1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSEWK1)).ToString("000000000000")) '89
                    JISYFDW(89, OUTCNT) = If(CDbl(SDSTWK1) >= 0, "0" & Math.Abs(Decimal.Parse(SDSTWK1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSTWK1)).ToString("000000000000")) '90
                    ' The SDSH slots were not preset to "0". When no joined row is found they stay
                    ' Nothing, which VB converts to 0 both in CDbl and in the multiplication, so
                    ' they are also written as zero.
                    JISYFDW(90, OUTCNT) = If(CDbl(SDSHWK1) >= 0, "0" & Math.Abs(Decimal.Parse(SDSHWK1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSHWK1 * 100000)).ToString("000000000000")) '91
                    JISYFDW(91, OUTCNT) = If(CDbl(SDSJWK1) >= 0, "0" & Math.Abs(Decimal.Parse(SDSJWK1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSJWK1)).ToString("000000000000")) '92
                    JISYFDW(92, OUTCNT) = If(CDbl(TCKWK1) >= 0, "0" & Math.Abs(Decimal.Parse(TCKWK1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TCKWK1)).ToString("000000000000")) '93
                    ' Second block, from t2 (DIV 21), using the same layout shifted by one text
                    ' index and eight amount indices.
                    JISYFDW(49, OUTCNT) = If(LenB(PostgreWK2) < 10, PostgreWK2 & Space(10 - LenB(PostgreWK2)), PostgreWK2) '50
                    JISYFDW(93, OUTCNT) = If(CDbl(HKNWK2) >= 0, "0" & Math.Abs(Decimal.Parse(HKNWK2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HKNWK2)).ToString("000000000000")) '94
                    JISYFDW(94, OUTCNT) = If(CDbl(TKKWK2) >= 0, "0" & Math.Abs(Decimal.Parse(TKKWK2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TKKWK2)).ToString("000000000000")) '95
                    JISYFDW(95, OUTCNT) = If(CDbl(SDSSWK2) >= 0, "0" & Math.Abs(Decimal.Parse(SDSSWK2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSSWK2)).ToString("000000000000")) '96
                    JISYFDW(96, OUTCNT) = If(CDbl(SDSEWK2) >= 0, "0" & Math.Abs(Decimal.Parse(SDSEWK2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSEWK2)).ToString("000000000000")) '97
                    JISYFDW(97, OUTCNT) = If(CDbl(SDSTWK2) >= 0, "0" & Math.Abs(Decimal.Parse(SDSTWK2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSTWK2)).ToString("000000000000")) '98
                    JISYFDW(98, OUTCNT) = If(CDbl(SDSHWK2) >= 0, "0" & Math.Abs(Decimal.Parse(SDSHWK2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSHWK2 * 100000)).ToString("000000000000")) '99
                    JISYFDW(99, OUTCNT) = If(CDbl(SDSJWK2) >= 0, "0" & Math.Abs(Decimal.Parse(SDSJWK2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSJWK2)).ToString("000000000000")) '100
                    JISYFDW(100, OUTCNT) = If(CDbl(TCKWK2) >= 0, "0" & Math.Abs(Decimal.Parse(TCKWK2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TCKWK2)).ToString("000000000000")) '101
                    JISYFDW(50, OUTCNT) = If(LenB(PostgreWK3) < 10, PostgreWK3 & Space(10 - LenB(PostgreWK3)), PostgreWK3) '51
                    JISYFDW(101, OUTCNT) = If(CDbl(HKNWK3) >= 0, "0" & Math.Abs(Decimal.Parse(HKNWK3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HKNWK3)).ToString("000000000000")) '102
                    JISYFDW(102, OUTCNT) = If(CDbl(TKKWK3) >= 0, "0" & Math.Abs(Decimal.Parse(TKKWK3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TKKWK3)).ToString("000000000000")) '103
                    JISYFDW(103, OUTCNT) = If(CDbl(SDSSWK3) >= 0, "0" & Math.Abs(Decimal.Parse(SDSSWK3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSSWK3)).ToString("000000000000")) '104
                    JISYFDW(104, OUTCNT) = If(CDbl(SDSEWK3) >= 0, "0" & Math.Abs(Decimal.Parse(SDSEWK3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSEWK3)).ToString("000000000000")) '105
                    JISYFDW(105, OUTCNT) = If(CDbl(SDSTWK3) >= 0, "0" & Math.Abs(Decimal.Parse(SDSTWK3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSTWK3)).ToString("000000000000")) '106
                    JISYFDW(106, OUTCNT) = If(CDbl(SDSHWK3) >= 0, "0" & Math.Abs(Decimal.Parse(SDSHWK3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSHWK3 * 100000)).ToString("000000000000")) '107
                    JISYFDW(107, OUTCNT) = If(CDbl(SDSJWK3) >= 0, "0" & Math.Abs(Decimal.Parse(SDSJWK3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSJWK3)).ToString("000000000000")) '108
                    JISYFDW(108, OUTCNT) = If(CDbl(TCKWK3) >= 0, "0" & Math.Abs(Decimal.Parse(TCKWK3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TCKWK3)).ToString("000000000000")) '109
                    ' Fourth block, from t4 (DIV 24); its text goes to 51 and its amounts to 109
                    ' through 116.
                    JISYFDW(51, OUTCNT) = If(LenB(PostgreWK4) < 10, PostgreWK4 & Space(10 - LenB(PostgreWK4)), PostgreWK4) '52
                    JISYFDW(109, OUTCNT) = If(CDbl(HKNWK4) >= 0, "0" & Math.Abs(Decimal.Parse(HKNWK4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HKNWK4)).ToString("000000000000")) '110
                    JISYFDW(110, OUTCNT) = If(CDbl(TKKWK4) >= 0, "0" & Math.Abs(Decimal.Parse(TKKWK4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TKKWK4)).ToString("000000000000")) '111
                    JISYFDW(111, OUTCNT) = If(CDbl(SDSSWK4) >= 0, "0" & Math.Abs(Decimal.Parse(SDSSWK4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSSWK4)).ToString("000000000000")) '112
                    JISYFDW(112, OUTCNT) = If(CDbl(SDSEWK4) >= 0, "0" & Math.Abs(Decimal.Parse(SDSEWK4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSEWK4)).ToString("000000000000")) '113
                    JISYFDW(113, OUTCNT) = If(CDbl(SDSTWK4) >= 0, "0" & Math.Abs(Decimal.Parse(SDSTWK4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSTWK4)).ToString("000000000000")) '114
                    JISYFDW(114, OUTCNT) = If(CDbl(SDSHWK4) >= 0, "0" & Math.Abs(Decimal.Parse(SDSHWK4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSHWK4 * 100000)).ToString("000000000000")) '115
                    JISYFDW(115, OUTCNT) = If(CDbl(SDSJWK4) >= 0, "0" & Math.Abs(Decimal.Parse(SDSJWK4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSJWK4)).ToString("000000000000")) '116
                    JISYFDW(116, OUTCNT) = If(CDbl(TCKWK4) >= 0, "0" & Math.Abs(Decimal.Parse(TCKWK4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TCKWK4)).ToString("000000000000")) '117
                    JISYFDW(52, OUTCNT) = If(LenB(PostgreWK5) < 10, PostgreWK5 & Space(10 - LenB(PostgreWK5)), PostgreWK5) '53
                    JISYFDW(117, OUTCNT) = If(CDbl(HKNWK5) >= 0, "0" & Math.Abs(Decimal.Parse(HKNWK5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HKNWK5)).ToString("000000000000")) '118
                    JISYFDW(118, OUTCNT) = If(CDbl(TKKWK5) >= 0, "0" & Math.Abs(Decimal.Parse(TKKWK5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TKKWK5)).ToString("000000000000")) '119
                    JISYFDW(119, OUTCNT) = If(CDbl(SDSSWK5) >= 0, "0" & Math.Abs(Decimal.Parse(SDSSWK5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSSWK5)).ToString("000000000000")) '120
                    JISYFDW(120, OUTCNT) = If(CDbl(SDSEWK5) >= 0, "0" & Math.Abs(Decimal.Parse(SDSEWK5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSEWK5)).ToString("000000000000")) '121
                    JISYFDW(121, OUTCNT) = If(CDbl(SDSTWK5) >= 0, "0" & Math.Abs(Decimal.Parse(SDSTWK5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSTWK5)).ToString("000000000000")) '122
                    JISYFDW(122, OUTCNT) = If(CDbl(SDSHWK5) >= 0, "0" & Math.Abs(Decimal.Parse(SDSHWK5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSHWK5 * 100000)).ToString("000000000000")) '123
                    JISYFDW(123, OUTCNT) = If(CDbl(SDSJWK5) >= 0, "0" & Math.Abs(Decimal.Parse(SDSJWK5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSJWK5)).ToString("000000000000")) '124
                    JISYFDW(124, OUTCNT) = If(CDbl(TCKWK5) >= 0, "0" & Math.Abs(Decimal.Parse(TCKWK5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TCKWK5)).ToString("000000000000")) '125
                    ' Last block, from t6 (DIV 25). Its text goes to index 53.
                    JISYFDW(53, OUTCNT) = If(LenB(PostgreWK6) < 10, PostgreWK6 & Space(10 - LenB(PostgreWK6)), PostgreWK6) '54
                    JISYFDW(125, OUTCNT) = If(CDbl(HKNWK6) >= 0, "0" & Math.Abs(Decimal.Parse(HKNWK6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(HKNWK6)).ToString("000000000000")) '126
                    JISYFDW(126, OUTCNT) = If(CDbl(TKKWK6) >= 0, "0" & Math.Abs(Decimal.Parse(TKKWK6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TKKWK6)).ToString("000000000000")) '127
                    JISYFDW(127, OUTCNT) = If(CDbl(SDSSWK6) >= 0, "0" & Math.Abs(Decimal.Parse(SDSSWK6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSSWK6)).ToString("000000000000")) '128
                    JISYFDW(128, OUTCNT) = If(CDbl(SDSEWK6) >= 0, "0" & Math.Abs(Decimal.Parse(SDSEWK6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSEWK6)).ToString("000000000000")) '129
                    JISYFDW(129, OUTCNT) = If(CDbl(SDSTWK6) >= 0, "0" & Math.Abs(Decimal.Parse(SDSTWK6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSTWK6)).ToString("000000000000")) '130
                    JISYFDW(130, OUTCNT) = If(CDbl(SDSHWK6) >= 0, "0" & Math.Abs(Decimal.Parse(SDSHWK6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSHWK6 * 100000)).ToString("000000000000")) '131
                    JISYFDW(131, OUTCNT) = If(CDbl(SDSJWK6) >= 0, "0" & Math.Abs(Decimal.Parse(SDSJWK6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(SDSJWK6)).ToString("000000000000")) '132
                    ' J0019 of t6 lands at index 132, the highest index this method writes;
                    ' indices up to 200 exist in each column.
                    JISYFDW(132, OUTCNT) = If(CDbl(TCKWK6) >= 0, "0" & Math.Abs(Decimal.Parse(TCKWK6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(TCKWK6)).ToString("000000000000")) '133
                Loop

            End If

        Catch ex As Exception
            ' The caught exception is kept as InnerException, and its message gets the method name
            ' as a prefix: "DJOY07031F05 " followed by the original text.
            Throw New Exception("DJOY07031F05 " & ex.Message, ex)

        Finally
            ' The inner reader is released before objcmd, the reverse of the order in which they
            ' were opened.
            If objFPDra1 IsNot Nothing Then objFPDra1.Dispose()
            ' This runs on success and on error alike, and it closes the readers.
            If Not (objcmd Is Nothing) Then
                objcmd.Dispose()
            End If

        End Try

        ' Reached only when the Try completed without an exception.
        DJOY07031F05 = True

    End Function

    ''' <summary>
    ''' Returns the trimmed code so it can be placed in SQL text as an unquoted number. Nothing or
    ''' blank text throws ArgumentException naming paramName, and so does any character outside 0 to
    ''' 9. So " 13 " gives "13", while "1a" or "-1" throws; leading zeros are kept, so "013" comes
    ''' back as is.
    ''' </summary>
    Private Shared Function DigitCodeLiteral(ByVal value As String, ByVal paramName As String) As String
        ' Trimming first means surrounding spaces are accepted, but a space inside the code still
        ' fails the digit check.
        Dim s As String = If(value Is Nothing, "", value.Trim())
        If s.Length = 0 Then Throw New ArgumentException("数値コードが指定されていません。", paramName)
        For Each ch As Char In s
            ' The test compares character codes against the ASCII digits, so full-width digits,
            ' signs and decimal points are all rejected.
            If ch < "0"c OrElse ch > "9"c Then Throw New ArgumentException("数値コードが不正です。", paramName)
        Next
        Return s
    End Function

End Class
