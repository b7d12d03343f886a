' Builds one fixed-width record per insurer-year from the JISY08F41B and JISY08F42B tables and
' stores the records in the shared JISYFDW array, with OUTCNT as the index of the last one. An
' outer query picks the DIV=1 rows and keeps its reader open through the loop. For each of those
' rows it runs two follow-up queries through the same dbj helper, reusing one reader variable: a
' six-way self-join that fetches the DIV 2 to 7 rows of the same key, and a lookup that fetches
' the calculated amount. A master value comes from Refer2. Amounts are written as a sign character
' plus twelve zero-padded digits, and text is space-padded to ten by LenB. Each call starts from
' an empty JISYFDW, and an error on any row is rethrown with the records built so far left in
' place.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Fills JISYFDW with one fixed-width record per insurer and fiscal year in the range, for one
    ''' prefecture and optionally one insurer. Each record is one column of JISYFDW, and OUTCNT
    ''' holds the index of the last one.
    ''' </summary>
    Public Function DJOY07046F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs is the outer reader and stays open for the whole loop. rs2 is opened twice per outer
        ' row while rs is still open, so both readers are live at the same time during the loop.
        Dim rs As OdbcDataReader = Nothing
        ' Shared by the join query and the amount query. Each new query disposes the previous
        ' reader first, and Finally disposes whichever reader is left.
        Dim rs2 As OdbcDataReader = Nothing
        Dim wSQL As String = ""
        ' wSQL is built once per call, but wSQL2 is rebuilt from "" before each of the two per-row
        ' queries, so text from the previous query never leaks into the next one.
        Dim wSQL2 As String = ""

        ' OUTCNT is the index of the last filled record. It stays −1 when nothing matches, and the
        ' record count is OUTCNT + 1.
        OUTCNT = -1
        ' Reset before querying so records from an earlier call never survive. Each record has 201
        ' field slots, 0 to 200.
        ReDim JISYFDW(200, 0)
        '================================================================================
        wSQL = "Select "
        ' The loop reads columns by alias (tb1_NENDO, tb1_TCD, tb1_HCD, tb1_J0001 and so on), so
        ' an alias renamed here must be renamed where it is read. NENDO, TCD and HCD also supply
        ' the keys in the WHERE clauses of the two per-row queries.
        wSQL = wSQL & " tb1.NENDO As tb1_NENDO"
        wSQL = wSQL & ", tb1.TCD As tb1_TCD"
        wSQL = wSQL & ", tb1.HCD As tb1_HCD"
        wSQL = wSQL & ", tb1.NENDO  As tb1_NENDO "
        wSQL = wSQL & ", tb1.TCD  As tb1_TCD "
        wSQL = wSQL & ", tb1.J0001 As tb1_J0001"
        wSQL = wSQL & ", tb1.J0011 As tb1_J0011"
        wSQL = wSQL & ", tb1.J0012 As tb1_J0012"
        wSQL = wSQL & ", tb1.J0013 As tb1_J0013"
        wSQL = wSQL & ", tb1.J0014 As tb1_J0014"
        wSQL = wSQL & ", tb1.J0015 As tb1_J0015"
        wSQL = wSQL & ", tb1.J0016 As tb1_J0016"
        wSQL = wSQL & ", tb1.J0017 As tb1_J0017"
        wSQL = wSQL & ", tb1.J0018 As tb1_J0018"
        wSQL = wSQL & ", tb1.J0019 As tb1_J0019"
        wSQL = wSQL & ", tb1.HCD  As tb1_HCD "

        ' The outer rows come only from DIV=1. The DIV 2 to 7 rows of the same table are fetched
        ' separately for each outer row inside the loop.
        wSQL = wSQL & " from JISY08F41B As tb1 "
        ' The test uses VB string equality, so a Nothing insurer number counts as empty and also
        ' takes this branch.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' An empty insurer number selects every insurer in the prefecture. The year bounds are
            ' quoted text with single quotes doubled so they stay inside the literal. The
            ' prefecture goes through Val, so only its leading numeric part reaches the SQL, and
            ' an empty value compares against 0. Only DIV=1 rows are kept, and only for insurers
            ' listed in 保険者マスタ under the same prefecture whose 報告マスタ J_FPD is 1. HCD 901 to 914
            ' are always left out.
            wSQL = wSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=1" & "" & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911'" & " and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, narrowed to one insurer whose number also passes
            ' through Val.
            wSQL = wSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.DIV=1" & "" & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911'" & " and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        '================================================================================
        DJOY07046F01 = False
        ' One Try wraps everything from the outer query to the last field. A failure on any row,
        ' such as a failed query or a bad conversion, stops the whole run, and JISYFDW and OUTCNT
        ' keep what was written before it. That can include a partly filled record if the failure
        ' came after OUTCNT was raised.
        Try
            ' A Nothing result here would fail at HasRows, and the Catch below would rethrow that
            ' failure.
            rs = dbj.ExecuteSql2(wSQL)
            ' With no matching rows the loop never runs, so OUTCNT stays −1 and JISYFDW keeps only
            ' the single empty column from the ReDim. The method still returns True.
            If rs.HasRows Then
                ' Read advances the reader before each pass, so each outer row is processed once.
                ' The SQL has no ORDER BY, so records are stored in whatever order the database
                ' returns the rows.
                Do Until rs.Read = False
                    ' NENDO is read as a Date and later formatted back as yyyy/MM/dd to match the
                    ' same year in the follow-up queries. The '/' in that format becomes the
                    ' current culture's date separator.
                    Dim w年度 As Date = rs("tb1_NENDO")     ''年度 03

                    wSQL2 = ""
                    ' Sixty columns, ten from each DIV row. The tN prefix of each alias decides
                    ' which block of ten slots it fills below.
                    wSQL2 = wSQL2 & "SELECT t1.J0001 As t1_J0001" & ",t1.J0011 As t1_J0011" & ",t1.J0012 As t1_J0012" & ",t1.J0013 As t1_J0013" & ",t1.J0014 As t1_J0014" & ",t1.J0015 As t1_J0015" & ",t1.J0016 As t1_J0016" & ",t1.J0017 As t1_J0017" & ",t1.J0018 As t1_J0018" & ",t1.J0019 As t1_J0019" & ",t2.J0001 As t2_J0001" & ",t2.J0011 As t2_J0011" & ",t2.J0012 As t2_J0012" & ",t2.J0013 As t2_J0013" & ",t2.J0014 As t2_J0014" & ",t2.J0015 As t2_J0015" & ",t2.J0016 As t2_J0016" & ",t2.J0017 As t2_J0017" & ",t2.J0018 As t2_J0018" & ",t2.J0019 As t2_J0019" & ",t3.J0001 As t3_J0001" & ",t3.J0011 As t3_J0011" & ",t3.J0012 As t3_J0012" & ",t3.J0013 As t3_J0013" & ",t3.J0014 As t3_J0014" & ",t3.J0015 As t3_J0015" & ",t3.J0016 As t3_J0016" & ",t3.J0017 As t3_J0017" & ",t3.J0018 As t3_J0018" & ",t3.J0019 As t3_J0019" & ",t4.J0001 As t4_J0001" & ",t4.J0011 As t4_J0011" & ",t4.J0012 As t4_J0012" & ",t4.J0013 As t4_J0013" & ",t4.J0014 As t4_J0014" & ",t4.J0015 As t4_J0015" & ",t4.J0016 As t4_J0016" & ",t4.J0017 As t4_J0017" & ",t4.J0018 As t4_J0018" & ",t4.J0019 As t4_J0019" & ",t5.J0001 As t5_J0001" & ",t5.J0011 As t5_J0011" & ",t5.J0012 As t5_J0012" & ",t5.J0013 As t5_J0013" & ",t5.J0014 As t5_J0014" & ",t5.J0015 As t5_J0015" & ",t5.J0016 As t5_J0016" & ",t5.J0017 As t5_J0017" & ",t5.J0018 As t5_J0018" & ",t5.J0019 As t5_J0019" & ",t6.J0001 As t6_J0001" & ",t6.J0011 As t6_J0011" & ",t6.J0012 As t6_J0012" & ",t6.J0013 As t6_J0013" & ",t6.J0014 As t6_J0014" & ",t6.J0015 As t6_J0015" & ",t6.J0016 As t6_J0016" & ",t6.J0017 As t6_J0017" & ",t6.J0018 As t6_J0018" & ",t6.J0019 As t6_J0019"
                    ' Six aliases of one table. The equality conditions that follow tie each alias
                    ' to the same key, and the DIV conditions pin each alias to a different row of
                    ' that key.
                    wSQL2 = wSQL2 & " FROM JISY08F41B As t1,JISY08F41B As t2,JISY08F41B As t3,JISY08F41B As t4,JISY08F41B As t5,JISY08F41B As t6"
                    ' NENDO is matched as text in yyyy/MM/dd form, built from the Date read above.
                    ' TCD and HCD from the outer row are concatenated unquoted. Only t1 is tied to
                    ' the outer key directly, and t2 to t6 reach it through their equality joins
                    ' to t1.
                    wSQL2 = wSQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & w年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD")
                    ' Each alias is pinned to one DIV, 2 through 7 (01+1 to 06+1), while the outer
                    ' query reads the DIV=1 row. All six are inner-joined on NENDO, TCD and HCD,
                    ' so an insurer-year missing any one of these DIV rows yields no row here at
                    ' all.
                    wSQL2 = wSQL2 & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"
                    ' Releases the amount reader from the previous outer row before the variable
                    ' takes a new reader. On the first row rs2 is still Nothing, so nothing is
                    ' disposed.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    ' Runs inside the outer loop, so each insurer-year costs this query, the
                    ' amount query and the Refer2 lookup.
                    rs2 = dbj.ExecuteSql2(wSQL2)

                    ' Slot = 10 × (DIV − 2) + column position, with J0001 at 0 and J0011 to J0019
                    ' at 1 to 9. For example, t3 is DIV 4, so t3_J0013 lands in slot 23. A DBNull
                    ' amount, or no joined row, leaves its slot at "0".
                    Dim jisyf As String() = New String(60) {}
                    ' The loop skips the ten J0001 slots (0, 10, 20, 30, 40, 50), so those stay
                    ' Nothing unless the joined row supplies them. The other fifty slots start at
                    ' "0".
                    For k As Integer = 0 To 59
                        If k Mod 10 <> 0 Then jisyf(k) = "0"
                    Next
                    ' AndAlso stops before Read when the join is empty. Only the first joined row
                    ' is read, so any further rows with the same key are ignored.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        '================================================================================
                        '人員
                        If IsDBNull(rs2("t1_J0001")) = False Then jisyf(0) = rs2("t1_J0001")
                        ' Slots 0 to 9 hold DIV 2 (alias t1). Slot 0 goes to field 48 and slots 1
                        ' to 9 go to fields 86 to 94. Each column value is converted implicitly to
                        ' String on assignment.
                        If IsDBNull(rs2("t1_J0011")) = False Then jisyf(1) = rs2("t1_J0011")
                        If IsDBNull(rs2("t1_J0012")) = False Then jisyf(2) = rs2("t1_J0012")
                        If IsDBNull(rs2("t1_J0013")) = False Then jisyf(3) = rs2("t1_J0013")
                        If IsDBNull(rs2("t1_J0014")) = False Then jisyf(4) = rs2("t1_J0014")
                        If IsDBNull(rs2("t1_J0015")) = False Then jisyf(5) = rs2("t1_J0015")
                        If IsDBNull(rs2("t1_J0016")) = False Then jisyf(6) = rs2("t1_J0016")
                        If IsDBNull(rs2("t1_J0017")) = False Then jisyf(7) = rs2("t1_J0017")
                        If IsDBNull(rs2("t1_J0018")) = False Then jisyf(8) = rs2("t1_J0018")
                        If IsDBNull(rs2("t1_J0019")) = False Then jisyf(9) = rs2("t1_J0019")

                        ' Slots 10 to 19 hold DIV 3. Slot 10 goes to field 49 and slots 11 to 19
                        ' go to fields 95 to 103.
                        If IsDBNull(rs2("t2_J0001")) = False Then jisyf(10) = rs2("t2_J0001")
                        If IsDBNull(rs2("t2_J0011")) = False Then jisyf(11) = rs2("t2_J0011")
                        If IsDBNull(rs2("t2_J0012")) = False Then jisyf(12) = rs2("t2_J0012")
                        If IsDBNull(rs2("t2_J0013")) = False Then jisyf(13) = rs2("t2_J0013")
                        If IsDBNull(rs2("t2_J0014")) = False Then jisyf(14) = rs2("t2_J0014")
                        If IsDBNull(rs2("t2_J0015")) = False Then jisyf(15) = rs2("t2_J0015")
                        If IsDBNull(rs2("t2_J0016")) = False Then jisyf(16) = rs2("t2_J0016")
                        If IsDBNull(rs2("t2_J0017")) = False Then jisyf(17) = rs2("t2_J0017")
                        If IsDBNull(rs2("t2_J0018")) = False Then jisyf(18) = rs2("t2_J0018")
                        If IsDBNull(rs2("t2_J0019")) = False Then jisyf(19) = rs2("t2_J0019")

                        ' Slots 20 to 29 hold DIV 4. Slot 20 goes to field 50 and slots 21 to 29
                        ' go to fields 104 to 112.
                        If IsDBNull(rs2("t3_J0001")) = False Then jisyf(20) = rs2("t3_J0001")
                        If IsDBNull(rs2("t3_J0011")) = False Then jisyf(21) = rs2("t3_J0011")
                        If IsDBNull(rs2("t3_J0012")) = False Then jisyf(22) = rs2("t3_J0012")
                        If IsDBNull(rs2("t3_J0013")) = False Then jisyf(23) = rs2("t3_J0013")
                        If IsDBNull(rs2("t3_J0014")) = False Then jisyf(24) = rs2("t3_J0014")
                        If IsDBNull(rs2("t3_J0015")) = False Then jisyf(25) = rs2("t3_J0015")
                        If IsDBNull(rs2("t3_J0016")) = False Then jisyf(26) = rs2("t3_J0016")
                        If IsDBNull(rs2("t3_J0017")) = False Then jisyf(27) = rs2("t3_J0017")
                        If IsDBNull(rs2("t3_J0018")) = False Then jisyf(28) = rs2("t3_J0018")
                        If IsDBNull(rs2("t3_J0019")) = False Then jisyf(29) = rs2("t3_J0019")

                        ' Slots 30 to 39 hold DIV 5. Slot 30 goes to field 51 and slots 31 to 39
                        ' go to fields 113 to 121.
                        If IsDBNull(rs2("t4_J0001")) = False Then jisyf(30) = rs2("t4_J0001")
                        If IsDBNull(rs2("t4_J0011")) = False Then jisyf(31) = rs2("t4_J0011")
                        If IsDBNull(rs2("t4_J0012")) = False Then jisyf(32) = rs2("t4_J0012")
                        If IsDBNull(rs2("t4_J0013")) = False Then jisyf(33) = rs2("t4_J0013")
                        If IsDBNull(rs2("t4_J0014")) = False Then jisyf(34) = rs2("t4_J0014")
                        If IsDBNull(rs2("t4_J0015")) = False Then jisyf(35) = rs2("t4_J0015")
                        If IsDBNull(rs2("t4_J0016")) = False Then jisyf(36) = rs2("t4_J0016")
                        If IsDBNull(rs2("t4_J0017")) = False Then jisyf(37) = rs2("t4_J0017")
                        If IsDBNull(rs2("t4_J0018")) = False Then jisyf(38) = rs2("t4_J0018")
                        If IsDBNull(rs2("t4_J0019")) = False Then jisyf(39) = rs2("t4_J0019")

                        ' Slots 40 to 49 hold DIV 6. Slot 40 goes to field 52 and slots 41 to 49
                        ' go to fields 122 to 130.
                        If IsDBNull(rs2("t5_J0001")) = False Then jisyf(40) = rs2("t5_J0001")
                        If IsDBNull(rs2("t5_J0011")) = False Then jisyf(41) = rs2("t5_J0011")
                        If IsDBNull(rs2("t5_J0012")) = False Then jisyf(42) = rs2("t5_J0012")
                        If IsDBNull(rs2("t5_J0013")) = False Then jisyf(43) = rs2("t5_J0013")
                        If IsDBNull(rs2("t5_J0014")) = False Then jisyf(44) = rs2("t5_J0014")
                        If IsDBNull(rs2("t5_J0015")) = False Then jisyf(45) = rs2("t5_J0015")
                        If IsDBNull(rs2("t5_J0016")) = False Then jisyf(46) = rs2("t5_J0016")
                        If IsDBNull(rs2("t5_J0017")) = False Then jisyf(47) = rs2("t5_J0017")
                        If IsDBNull(rs2("t5_J0018")) = False Then jisyf(48) = rs2("t5_J0018")
                        If IsDBNull(rs2("t5_J0019")) = False Then jisyf(49) = rs2("t5_J0019")

                        ' Slots 50 to 59 hold DIV 7. Slot 50 goes to field 53 and slots 51 to 59
                        ' go to fields 131 to 139.
                        If IsDBNull(rs2("t6_J0001")) = False Then jisyf(50) = rs2("t6_J0001")
                        If IsDBNull(rs2("t6_J0011")) = False Then jisyf(51) = rs2("t6_J0011")
                        If IsDBNull(rs2("t6_J0012")) = False Then jisyf(52) = rs2("t6_J0012")
                        If IsDBNull(rs2("t6_J0013")) = False Then jisyf(53) = rs2("t6_J0013")
                        If IsDBNull(rs2("t6_J0014")) = False Then jisyf(54) = rs2("t6_J0014")
                        If IsDBNull(rs2("t6_J0015")) = False Then jisyf(55) = rs2("t6_J0015")
                        If IsDBNull(rs2("t6_J0016")) = False Then jisyf(56) = rs2("t6_J0016")
                        If IsDBNull(rs2("t6_J0017")) = False Then jisyf(57) = rs2("t6_J0017")
                        If IsDBNull(rs2("t6_J0018")) = False Then jisyf(58) = rs2("t6_J0018")
                        If IsDBNull(rs2("t6_J0019")) = False Then jisyf(59) = rs2("t6_J0019")
                    End If

                    '================================================================================
                    '計算金額
                    wSQL2 = ""
                    ' Calculated amount for the same year, prefecture and insurer, taken from
                    ' JISY08F42B. When no row or a DBNull comes back, JISY42B(0) stays "0".
                    wSQL2 = wSQL2 & "SELECT t1.J0151 As t1_J0151"
                    ' JISY08F42B is filtered only by NENDO, TCD and HCD, with no DIV condition,
                    ' and only the first returned row is read below.
                    wSQL2 = wSQL2 & " FROM JISY08F42B As t1"
                    ' Uses the same key text as the join query: the Date is formatted again, and
                    ' TCD and HCD are inserted unquoted.
                    wSQL2 = wSQL2 & " WHERE  t1.NENDO='" & w年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD")
                    ' The join reader is no longer needed once jisyf is filled, so it is released
                    ' here before rs2 takes the amount reader.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(wSQL2)

                    Dim JISY42B As String() = New String(1) {}
                    ' The "0" default makes field 140 come out as zero when no amount exists. That
                    ' field multiplies the value by 10^8, so an amount of 0.25 becomes 25000000
                    ' and is written as "0000025000000".
                    JISY42B(0) = "0"

                    ' The same one-row read as the join query. Any later rows for the key are not
                    ' looked at.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        If IsDBNull(rs2("t1_J0151")) = False Then JISY42B(0) = rs2("t1_J0151")
                    End If

                    '計算金額
                    Dim dw1 As String = JISY42B(0)
                    '人員
                    Dim dw11 As String = jisyf(0)
                    ' Each dwNM takes jisyf slot 10 × (M − 1) + (N − 1). N = 1 is J0001, N = 2 to
                    ' 10 are J0011 to J0019, and M is DIV − 1. For example, dw23 is slot 21, which
                    ' is J0011 of DIV 4, and dw106 is slot 59, which is J0019 of DIV 7.
                    Dim dw12 As String = jisyf(10)
                    Dim dw13 As String = jisyf(20)
                    Dim dw14 As String = jisyf(30)
                    Dim dw15 As String = jisyf(40)
                    Dim dw16 As String = jisyf(50)
                    '来院者数（延人員）
                    Dim dw21 As String = jisyf(1)
                    Dim dw22 As String = jisyf(11)
                    Dim dw23 As String = jisyf(21)
                    Dim dw24 As String = jisyf(31)
                    Dim dw25 As String = jisyf(41)
                    Dim dw26 As String = jisyf(51)
                    '歯科診療（1に添付する場合）
                    Dim dw31 As String = jisyf(2)
                    Dim dw32 As String = jisyf(12)
                    Dim dw33 As String = jisyf(22)
                    Dim dw34 As String = jisyf(32)
                    Dim dw35 As String = jisyf(42)
                    Dim dw36 As String = jisyf(52)
                    '歯科診療（2に添付する場合）
                    Dim dw41 As String = jisyf(3)
                    Dim dw42 As String = jisyf(13)
                    Dim dw43 As String = jisyf(23)
                    Dim dw44 As String = jisyf(33)
                    Dim dw45 As String = jisyf(43)
                    Dim dw46 As String = jisyf(53)
                    '予防
                    Dim dw51 As String = jisyf(4)
                    Dim dw52 As String = jisyf(14)
                    Dim dw53 As String = jisyf(24)
                    Dim dw54 As String = jisyf(34)
                    Dim dw55 As String = jisyf(44)
                    Dim dw56 As String = jisyf(54)
                    '摂食機能療法　初回カウント日数
                    Dim dw61 As String = jisyf(5)
                    Dim dw62 As String = jisyf(15)
                    Dim dw63 As String = jisyf(25)
                    Dim dw64 As String = jisyf(35)
                    Dim dw65 As String = jisyf(45)
                    Dim dw66 As String = jisyf(55)
                    '摂食機能療法　初回加算回数
                    Dim dw71 As String = jisyf(6)
                    Dim dw72 As String = jisyf(16)
                    Dim dw73 As String = jisyf(26)
                    Dim dw74 As String = jisyf(36)
                    Dim dw75 As String = jisyf(46)
                    Dim dw76 As String = jisyf(56)
                    '摂食機能療法　2回目以降
                    Dim dw81 As String = jisyf(7)
                    Dim dw82 As String = jisyf(17)
                    Dim dw83 As String = jisyf(27)
                    Dim dw84 As String = jisyf(37)
                    Dim dw85 As String = jisyf(47)
                    Dim dw86 As String = jisyf(57)
                    '訪問自立
                    Dim dw91 As String = jisyf(8)
                    Dim dw92 As String = jisyf(18)
                    Dim dw93 As String = jisyf(28)
                    Dim dw94 As String = jisyf(38)
                    Dim dw95 As String = jisyf(48)
                    Dim dw96 As String = jisyf(58)
                    '訪問請負
                    Dim dw101 As String = jisyf(9)
                    Dim dw102 As String = jisyf(19)
                    Dim dw103 As String = jisyf(29)
                    Dim dw104 As String = jisyf(39)
                    Dim dw105 As String = jisyf(49)
                    Dim dw106 As String = jisyf(59)

                    '================================================================================
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only change the last dimension, so records run along the
                    ' second index and fields along the first. Each pass adds one record and keeps
                    ' the earlier ones.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '================================================================================
                    '施設届No１　データレイアウト
                    '================================================================================
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yy")  '①年度
                    ' Val drops any non-numeric tail before padding, so a TCD of 7 gives "07".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")     '②都道府県番号
                    ' Zero-padded to three digits, so an HCD of 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")    '③保険者番号
                    ' Written as the same constant on every record, unlike the neighbouring
                    ' fields, which come from the row, the master lookup or the run date.
                    JISYFDW(3, OUTCNT) = "01"                               '④様式番号
                    ' Stamped with the run date, so the same data yields different records on
                    ' different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' Looked up by HCD and TCD. The "0" format gives at least one
                    ' digit and keeps every digit of a larger value.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")    '施設区分
                    ' 84 blanks fill this position in the layout.
                    JISYFDW(6, OUTCNT) = Space(84)

                    '計算金額Ａ
                    JISYFDW(140, OUTCNT) = If(dw1 >= 0, "0" & Math.Abs(Decimal.Parse(dw1 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw1 * 100000000)).ToString("000000000000"))

                    ' Text is padded with spaces until LenB reaches 10. A value whose LenB is
                    ' already 10 or more passes through uncut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))

                    ' The DIV=1 row fills fields 77 to 85 in column order J0011 to J0019. Each DIV
                    ' 2 to 7 row then fills field 46 + (DIV − 1) with its J0001 text and a block
                    ' of nine from 86 + 9 × (DIV − 2). For example, DIV 3 uses field 49 and fields
                    ' 95 to 103.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    ' Each amount field is a sign character ("0" for zero or more, "-" for less)
                    ' followed by the absolute value in twelve zero-padded digits. For example,
                    ' −42 gives "-000000000042" and 42 gives "0000000000042". Any fraction is
                    ' rounded off by the integer-only format, and a value of 10^12 or more yields
                    ' more digits and a longer field. The comparison and Decimal.Parse both
                    ' convert through the current culture.
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"))
                    ' In this block only J0017 is scaled, by 10^5, which keeps five decimal
                    ' places. Example: 2.5 becomes 250000, written "0000000250000". The same
                    ' scaling applies to dw81 through dw86, which hold the same column from the
                    ' other DIV rows.
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 and J0019 are written unscaled, like J0011 to J0016. In this block
                    ' only J0017 carries the 10^5 factor.
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' Same padding for the DIV 2 J0001 text. Fields 49 to 53 below do the same for
                    ' DIV 3 to 7.
                    JISYFDW(48, OUTCNT) = If(LenB(dw11) < 10, dw11 & Space(10 - LenB(dw11)), dw11)

                    ' The sign test and the digits both come from the same string.
                    JISYFDW(86, OUTCNT) = If(dw21 >= 0, "0" & Math.Abs(Decimal.Parse(dw21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw21)).ToString("000000000000"))
                    ' Fields 86 to 94 take J0011 to J0019 of DIV 2 in column order, matching
                    ' fields 77 to 85 for DIV 1. The same nine-field layout then repeats for each
                    ' higher DIV.
                    JISYFDW(87, OUTCNT) = If(dw31 >= 0, "0" & Math.Abs(Decimal.Parse(dw31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw31)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dw41 >= 0, "0" & Math.Abs(Decimal.Parse(dw41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw41)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dw51 >= 0, "0" & Math.Abs(Decimal.Parse(dw51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw51)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dw61 >= 0, "0" & Math.Abs(Decimal.Parse(dw61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw61)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(dw71 >= 0, "0" & Math.Abs(Decimal.Parse(dw71)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw71)).ToString("000000000000"))
                    ' The sign test uses the unscaled string, and the 10^5 factor is applied only
                    ' inside Decimal.Parse. Multiplying by a positive number keeps the sign, so
                    ' the two always agree.
                    JISYFDW(92, OUTCNT) = If(dw81 >= 0, "0" & Math.Abs(Decimal.Parse(dw81 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw81 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dw91 >= 0, "0" & Math.Abs(Decimal.Parse(dw91)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw91)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(dw101 >= 0, "0" & Math.Abs(Decimal.Parse(dw101)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw101)).ToString("000000000000"))

                    ' From here each group repeats the DIV 2 pattern one DIV higher: the padded
                    ' text field first, then nine amounts in column order.
                    JISYFDW(49, OUTCNT) = If(LenB(dw12) < 10, dw12 & Space(10 - LenB(dw12)), dw12)

                    JISYFDW(95, OUTCNT) = If(dw22 >= 0, "0" & Math.Abs(Decimal.Parse(dw22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw22)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dw32 >= 0, "0" & Math.Abs(Decimal.Parse(dw32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw32)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(dw42 >= 0, "0" & Math.Abs(Decimal.Parse(dw42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw42)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(dw52 >= 0, "0" & Math.Abs(Decimal.Parse(dw52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw52)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(dw62 >= 0, "0" & Math.Abs(Decimal.Parse(dw62)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw62)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(dw72 >= 0, "0" & Math.Abs(Decimal.Parse(dw72)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw72)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(dw82 >= 0, "0" & Math.Abs(Decimal.Parse(dw82 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw82 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(dw92 >= 0, "0" & Math.Abs(Decimal.Parse(dw92)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw92)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(dw102 >= 0, "0" & Math.Abs(Decimal.Parse(dw102)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw102)).ToString("000000000000"))

                    ' DIV 4 block: the text goes to field 50 and the amounts to fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(dw13) < 10, dw13 & Space(10 - LenB(dw13)), dw13)

                    JISYFDW(104, OUTCNT) = If(dw23 >= 0, "0" & Math.Abs(Decimal.Parse(dw23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw23)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(dw33 >= 0, "0" & Math.Abs(Decimal.Parse(dw33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw33)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(dw43 >= 0, "0" & Math.Abs(Decimal.Parse(dw43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw43)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(dw53 >= 0, "0" & Math.Abs(Decimal.Parse(dw53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw53)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(dw63 >= 0, "0" & Math.Abs(Decimal.Parse(dw63)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw63)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(dw73 >= 0, "0" & Math.Abs(Decimal.Parse(dw73)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw73)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(dw83 >= 0, "0" & Math.Abs(Decimal.Parse(dw83 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw83 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(dw93 >= 0, "0" & Math.Abs(Decimal.Parse(dw93)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw93)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(dw103 >= 0, "0" & Math.Abs(Decimal.Parse(dw103)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw103)).ToString("000000000000"))

                    ' DIV 5 block: the text goes to field 51 and the amounts to fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(dw14) < 10, dw14 & Space(10 - LenB(dw14)), dw14)

                    JISYFDW(113, OUTCNT) = If(dw24 >= 0, "0" & Math.Abs(Decimal.Parse(dw24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw24)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(dw34 >= 0, "0" & Math.Abs(Decimal.Parse(dw34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw34)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(dw44 >= 0, "0" & Math.Abs(Decimal.Parse(dw44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw44)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(dw54 >= 0, "0" & Math.Abs(Decimal.Parse(dw54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw54)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(dw64 >= 0, "0" & Math.Abs(Decimal.Parse(dw64)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw64)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(dw74 >= 0, "0" & Math.Abs(Decimal.Parse(dw74)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw74)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(dw84 >= 0, "0" & Math.Abs(Decimal.Parse(dw84 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw84 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(dw94 >= 0, "0" & Math.Abs(Decimal.Parse(dw94)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw94)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(dw104 >= 0, "0" & Math.Abs(Decimal.Parse(dw104)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw104)).ToString("000000000000"))

                    ' DIV 6 block: the text goes to field 52 and the amounts to fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(dw15) < 10, dw15 & Space(10 - LenB(dw15)), dw15)

                    JISYFDW(122, OUTCNT) = If(dw25 >= 0, "0" & Math.Abs(Decimal.Parse(dw25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw25)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(dw35 >= 0, "0" & Math.Abs(Decimal.Parse(dw35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw35)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(dw45 >= 0, "0" & Math.Abs(Decimal.Parse(dw45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw45)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(dw55 >= 0, "0" & Math.Abs(Decimal.Parse(dw55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw55)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(dw65 >= 0, "0" & Math.Abs(Decimal.Parse(dw65)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw65)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(dw75 >= 0, "0" & Math.Abs(Decimal.Parse(dw75)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw75)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(dw85 >= 0, "0" & Math.Abs(Decimal.Parse(dw85 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw85 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(dw95 >= 0, "0" & Math.Abs(Decimal.Parse(dw95)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw95)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(dw105 >= 0, "0" & Math.Abs(Decimal.Parse(dw105)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw105)).ToString("000000000000"))

                    ' DIV 7 block: the text goes to field 53 and the amounts to fields 131 to 139.
                    JISYFDW(53, OUTCNT) = If(LenB(dw16) < 10, dw16 & Space(10 - LenB(dw16)), dw16)

                    JISYFDW(131, OUTCNT) = If(dw26 >= 0, "0" & Math.Abs(Decimal.Parse(dw26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw26)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(dw36 >= 0, "0" & Math.Abs(Decimal.Parse(dw36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw36)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(dw46 >= 0, "0" & Math.Abs(Decimal.Parse(dw46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw46)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(dw56 >= 0, "0" & Math.Abs(Decimal.Parse(dw56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw56)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(dw66 >= 0, "0" & Math.Abs(Decimal.Parse(dw66)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw66)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(dw76 >= 0, "0" & Math.Abs(Decimal.Parse(dw76)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw76)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(dw86 >= 0, "0" & Math.Abs(Decimal.Parse(dw86 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw86 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(dw96 >= 0, "0" & Math.Abs(Decimal.Parse(dw96)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw96)).ToString("000000000000"))
                    ' This is the last amount field of the record, since field 140 was written
                    ' earlier. Fields 7 to 46, 54 to 76 and 141 to 200 are never assigned by this
                    ' method, so they stay Nothing in every record.
                    JISYFDW(139, OUTCNT) = If(dw106 >= 0, "0" & Math.Abs(Decimal.Parse(dw106)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw106)).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. Failures surface only this way. When the method returns normally it
            ' always returns True, never False.
            Throw New Exception("DJOY07046F01 " & ex.Message, ex)
        Finally
            ' Finally runs on both the normal path and the rethrow path, so the last inner reader
            ' is always disposed, and it is disposed before the outer one.
            If rs2 IsNot Nothing Then rs2.Dispose()
            ' The readers are released here.
            If rs IsNot Nothing Then
                ' The outer reader is disposed last, after the loop that depended on it has
                ' finished or failed.
                rs.Dispose()
            End If

        End Try
        '================================================================================
        DJOY07046F01 = True
    End Function
End Class
