' Builds the output rows of a fixed-width extract for a range of fiscal years in one prefecture,
' either for every eligible insurer or for one, and stores them in the class-level JISYFDW array
' with OUTCNT as the index of the last row. One main query over JISY09F41 yields the qualifying
' DIV 1 rows. For each of them, a self-join of six JISY09F41 copies fetches the DIV 2 to 7 period
' rows, a second query reads J0151 from JISY09F22, and Refer2 supplies the insurer class. Option
' Strict Off lets the reader values and strings below be compared with 0, multiplied and handed to
' Decimal.Parse through late-bound conversions. JISYFDW and OUTCNT belong to the instance, so
' callers read them after the call returns, and two calls on one instance at the same time would
' overwrite each other's rows.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    '-------------------------------------------------------------------------------
    '　後発実施率お知らせ書（個人）デルタファイル生成（對象）
    '-------------------------------------------------------------------------------
    Public Function DJOY0804F01(ByVal g開始年度 As String _
                             , ByVal g終了年度 As String _
                             , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                             , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Fills JISYFDW with one output row per matching insurer and year. Each row holds a
        ' header, the DIV 1 figures from tb1, the figures of the six periods stored as DIV 2 to 7,
        ' and J0151 from JISY09F22. OUTCNT ends as the index of the last row filled.
        Dim tebsuRrs1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' tebsuRrs2 is reused for every follow-up query of every main row. It is disposed before
        ' each reassignment and once more in Finally, so at most one follow-up reader is open
        ' beside tebsuRrs1 at any time.
        Dim tebsuRrs2 As System.Data.Odbc.OdbcDataReader = Nothing

        ' SqlWrk collects the main query text piece by piece and is executed only once, before the
        ' loop starts.
        Dim SqlWrk As String = ""
        ' pJ_FPD is rebuilt from empty twice for each main row: first as the six-way period join,
        ' then as the J0151 lookup.
        Dim pJ_FPD As String = ""

        ' Results from any earlier call are dropped here. If nothing matches, OUTCNT stays -1
        ' while JISYFDW still has one empty row, so callers must go by OUTCNT, not the array
        ' bound.
        OUTCNT = -1
        ' The first bound of 200 gives 201 field slots per row, and it must stay at least 140, the
        ' highest slot written below. The row bound starts at 0 and only grows through ReDim
        ' Preserve inside the loop.
        ReDim JISYFDW(200, 0)

        ' The tb1_ aliases are the names the loop reads from tebsuRrs1, so renaming an alias here
        ' means changing every matching tebsuRrs1("tb1_...") read as well.
        SqlWrk = "Select "
        SqlWrk = SqlWrk & " tb1.NENDO As tb1_NENDO"
        SqlWrk = SqlWrk & ", tb1.TCD As tb1_TCD"
        SqlWrk = SqlWrk & ", tb1.HCD As tb1_HCD"
        SqlWrk = SqlWrk & ", tb1.NENDO  As tb1_NENDO "
        SqlWrk = SqlWrk & ", tb1.TCD  As tb1_TCD "

        ' J0001 is treated as text and padded into slot 47, while J0011 to J0019 become the signed
        ' numeric fields of tb1.
        SqlWrk = SqlWrk & ", tb1.J0001 As tb1_J0001"
        ' The loop reads these columns by alias, not by position, so their order in the SELECT
        ' list does not decide which output slot they reach.
        SqlWrk = SqlWrk & ", tb1.J0011 As tb1_J0011"
        SqlWrk = SqlWrk & ", tb1.J0012 As tb1_J0012"
        SqlWrk = SqlWrk & ", tb1.J0013 As tb1_J0013"
        SqlWrk = SqlWrk & ", tb1.J0014 As tb1_J0014"
        SqlWrk = SqlWrk & ", tb1.J0015 As tb1_J0015"
        SqlWrk = SqlWrk & ", tb1.J0016 As tb1_J0016"
        SqlWrk = SqlWrk & ", tb1.J0017 As tb1_J0017"
        SqlWrk = SqlWrk & ", tb1.J0018 As tb1_J0018"
        SqlWrk = SqlWrk & ", tb1.J0019 As tb1_J0019"
        SqlWrk = SqlWrk & ", tb1.HCD  As tb1_HCD "
        ' Each fragment begins or ends with a space because the pieces are joined with no
        ' separator; without one, the keywords would run into the table alias.
        SqlWrk = SqlWrk & " from JISY09F41 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise the same
        ' filters apply to one insurer. Both branches keep only DIV=1 rows whose insurer is in
        ' 保険者マスタ under the same TCD and has J_FPD = 1 in 報告マスタ. They also exclude HCD 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with single quotes doubled. The prefecture and insurer
            ' numbers go through Val, so a non-numeric value becomes 0 and leading zeros are
            ' dropped before they reach the SQL.
            SqlWrk = SqlWrk & " where " _
                  & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                  & "  and " _
                  & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                  & "  and " _
                  & "  tb1.DIV=1" _
                  & " and " _
                  & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                  & " tb1.HCD" _
                  & " and TCD=tb1.TCD" _
                  & ") " _
                  & " and " _
                  & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                  & " and " _
                  & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The only difference from the branch above is the added HCD condition. Any change to
            ' a shared filter, such as the exclusion list or the J_FPD test, has to be made in
            ' both branches to keep them consistent.
            SqlWrk = SqlWrk & " where " _
                  & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                  & "  and " _
                  & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                  & "   and " _
                  & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                  & "   and " _
                  & "  tb1.DIV=1" _
                  & " and " _
                  & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                  & " tb1.HCD" _
                  & " and TCD=tb1.TCD" _
                  & ") " _
                  & " and " _
                  & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                  & " and " _
                  & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY0804F01 = False
        Try
            ' The reader stays on the current row while the follow-up queries run, so tebsuRrs1
            ' values such as tb1_TCD can be read at any point in the loop body.
            tebsuRrs1 = dbj.ExecuteSql2(SqlWrk)
            ' An empty result skips the loop entirely. That is not treated as an error.
            If tebsuRrs1.HasRows Then
                ' Each Read produces exactly one output row. Rows are appended in the order the
                ' database returns them, and the query has no ORDER BY, so this code does not fix
                ' that order.
                Do While tebsuRrs1.Read = True

                    ' The year is read as a Date and reused as the key for both follow-up queries.
                    Dim tb1_NENDOS As Date = tebsuRrs1("tb1_NENDO")
                    ' The previous row's query text is cleared before the new one is built,
                    ' because the next line appends to it.
                    pJ_FPD = ""
                    ' Each copy's ten columns are aliased tN_J00xx so that the single joined row
                    ' can be read by name below. The SELECT list and the IsDBNull reads must name
                    ' the same aliases.
                    pJ_FPD = pJ_FPD & "SELECT" _
                           & " t1.J0001 As t1_J0001" & "," _
                           & "t1.J0011 As t1_J0011" & "," _
                           & "t1.J0012 As t1_J0012" & "," _
                           & "t1.J0013 As t1_J0013" & "," _
                           & "t1.J0014 As t1_J0014" & "," _
                           & "t1.J0015 As t1_J0015" & "," _
                           & "t1.J0016 As t1_J0016" & "," _
                           & "t1.J0017 As t1_J0017" & "," _
                           & "t1.J0018 As t1_J0018" & "," _
                           & "t1.J0019 As t1_J0019" & "," _
                           & "t2.J0001 As t2_J0001" & "," _
                           & "t2.J0011 As t2_J0011" & "," _
                           & "t2.J0012 As t2_J0012" & "," _
                           & "t2.J0013 As t2_J0013" & "," _
                           & "t2.J0014 As t2_J0014" & "," _
                           & "t2.J0015 As t2_J0015" & "," _
                           & "t2.J0016 As t2_J0016" & "," _
                           & "t2.J0017 As t2_J0017" & "," _
                           & "t2.J0018 As t2_J0018" & "," _
                           & "t2.J0019 As t2_J0019" & "," _
                           & "t3.J0001 As t3_J0001" & "," _
                           & "t3.J0011 As t3_J0011" & "," _
                           & "t3.J0012 As t3_J0012" & "," _
                           & "t3.J0013 As t3_J0013" & "," _
                           & "t3.J0014 As t3_J0014" & "," _
                           & "t3.J0015 As t3_J0015" & "," _
                           & "t3.J0016 As t3_J0016" & "," _
                           & "t3.J0017 As t3_J0017" & "," _
                           & "t3.J0018 As t3_J0018" & "," _
                           & "t3.J0019 As t3_J0019" & "," _
                           & "t4.J0001 As t4_J0001" & "," _
                           & "t4.J0011 As t4_J0011" & "," _
                           & "t4.J0012 As t4_J0012" & "," _
                           & "t4.J0013 As t4_J0013" & "," _
                           & "t4.J0014 As t4_J0014" & "," _
                           & "t4.J0015 As t4_J0015" & "," _
                           & "t4.J0016 As t4_J0016" & "," _
                           & "t4.J0017 As t4_J0017" & "," _
                           & "t4.J0018 As t4_J0018" & "," _
                           & "t4.J0019 As t4_J0019" & "," _
                           & "t5.J0001 As t5_J0001" & "," _
                           & "t5.J0011 As t5_J0011" & "," _
                           & "t5.J0012 As t5_J0012" & "," _
                           & "t5.J0013 As t5_J0013" & "," _
                           & "t5.J0014 As t5_J0014" & "," _
                           & "t5.J0015 As t5_J0015" & "," _
                           & "t5.J0016 As t5_J0016" & "," _
                           & "t5.J0017 As t5_J0017" & "," _
                           & "t5.J0018 As t5_J0018" & "," _
                           & "t5.J0019 As t5_J0019" & "," _
                           & "t6.J0001 As t6_J0001" & "," _
                           & "t6.J0011 As t6_J0011" & "," _
                           & "t6.J0012 As t6_J0012" & "," _
                           & "t6.J0013 As t6_J0013" & "," _
                           & "t6.J0014 As t6_J0014" & "," _
                           & "t6.J0015 As t6_J0015" & "," _
                           & "t6.J0016 As t6_J0016" & "," _
                           & "t6.J0017 As t6_J0017" & "," _
                           & "t6.J0018 As t6_J0018" & "," _
                           & "t6.J0019 As t6_J0019"
                    ' Listing six copies of JISY09F41 with commas forms a cross product, which the
                    ' WHERE conditions that follow narrow down to the rows sharing one key.
                    pJ_FPD = pJ_FPD _
                           & " FROM" _
                           & " JISY09F41 As t1" _
                           & "," _
                           & "JISY09F41 As t2" _
                           & "," _
                           & "JISY09F41 As t3" _
                           & "," _
                           & "JISY09F41 As t4" _
                           & "," _
                           & "JISY09F41 As t5" _
                           & "," _
                           & "JISY09F41 As t6" _
                           & ""
                    ' All six copies are tied to the NENDO, TCD and HCD of the current tb1 row.
                    ' The "/" in the custom date format is replaced by the current culture's date
                    ' separator, so the literal compared with NENDO depends on the culture the
                    ' process runs under.
                    pJ_FPD = pJ_FPD & " WHERE " _
                                    & "t1.NENDO = t2.NENDO" _
                                    & " AND t1.TCD   = t2.TCD" _
                                    & " AND t1.HCD   = t2.HCD" _
                                    & " AND t1.NENDO = t3.NENDO" _
                                    & " AND t1.TCD   = t3.TCD" _
                                    & " AND t1.HCD   = t3.HCD" _
                                    & " AND t1.NENDO = t4.NENDO" _
                                    & " AND t1.TCD   = t4.TCD" _
                                    & " AND t1.HCD   = t4.HCD" _
                                    & " AND t1.NENDO = t5.NENDO" _
                                    & " AND t1.TCD   = t5.TCD" _
                                    & " AND t1.HCD   = t5.HCD" _
                                    & " AND t1.NENDO = t6.NENDO" _
                                    & " AND t1.TCD   = t6.TCD" _
                                    & " AND t1.HCD   = t6.HCD" _
                                    & " AND " _
                                    & " t1.NENDO='" & tb1_NENDOS.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & tebsuRrs1("tb1_TCD") & " AND t1.HCD=" & tebsuRrs1("tb1_HCD")
                    ' DIV 2 to 7 select the six period rows t1 to t6; SQL evaluates 01+1 as 2, and
                    ' so on. The six copies are inner-joined, so one missing DIV row leaves the
                    ' whole result empty and every JVal amount entry at "0".
                    pJ_FPD = pJ_FPD & " AND t1.DIV=01+1" _
                                    & " AND t2.DIV=02+1" _
                                    & " AND t3.DIV=03+1" _
                                    & " AND t4.DIV=04+1" _
                                    & " AND t5.DIV=05+1" _
                                    & " AND t6.DIV=06+1"
                    ' The reader left from the previous main row is disposed before the variable
                    ' is reused, so it is closed before the next command runs on the same path.
                    If tebsuRrs2 IsNot Nothing Then tebsuRrs2.Dispose()
                    ' Only the first row of this join is read below. If a DIV value occurred more
                    ' than once for one NENDO, TCD and HCD, the join would yield several rows and
                    ' the later ones would be ignored.
                    tebsuRrs2 = dbj.ExecuteSql2(pJ_FPD)
                    ' JVal holds period p (0 for t1 to 5 for t6) at index p*10 + k. Here k is 0
                    ' for J0001 and 1 to 9 for J0011 to J0019, so t3_J0015 sits at 2*10 + 5 = 25.
                    Dim JVal(60) As String
                    ' Each block of ten in JVal belongs to one period copy, so the preset runs
                    ' over all six blocks, positions 0 to 59.
                    For k0 As Integer = 0 To 59
                        ' k0 Mod 10 is 0 for 0, 10, 20, 30, 40 and 50, the J0001 positions. Those
                        ' text values get no preset and stay Nothing when the row or the column is
                        ' missing.
                        If k0 Mod 10 <> 0 Then JVal(k0) = "0"
                    Next

                    ' HasRows is tested before Read, and only one Read is made, so at most one
                    ' joined row is ever copied into JVal.
                    If tebsuRrs2.HasRows AndAlso tebsuRrs2.Read() Then
                        ' Each column gets its own IsDBNull test, so a NULL in one column keeps
                        ' only that position at its preset. The assignment turns the reader value
                        ' into a String through a late-bound conversion that uses the current
                        ' culture.
                        If Not IsDBNull(tebsuRrs2("t1_J0001")) Then JVal(0) = tebsuRrs2("t1_J0001")
                        If Not IsDBNull(tebsuRrs2("t1_J0011")) Then JVal(1) = tebsuRrs2("t1_J0011")
                        If Not IsDBNull(tebsuRrs2("t1_J0012")) Then JVal(2) = tebsuRrs2("t1_J0012")
                        If Not IsDBNull(tebsuRrs2("t1_J0013")) Then JVal(3) = tebsuRrs2("t1_J0013")
                        If Not IsDBNull(tebsuRrs2("t1_J0014")) Then JVal(4) = tebsuRrs2("t1_J0014")
                        If Not IsDBNull(tebsuRrs2("t1_J0015")) Then JVal(5) = tebsuRrs2("t1_J0015")
                        If Not IsDBNull(tebsuRrs2("t1_J0016")) Then JVal(6) = tebsuRrs2("t1_J0016")
                        If Not IsDBNull(tebsuRrs2("t1_J0017")) Then JVal(7) = tebsuRrs2("t1_J0017")
                        If Not IsDBNull(tebsuRrs2("t1_J0018")) Then JVal(8) = tebsuRrs2("t1_J0018")
                        If Not IsDBNull(tebsuRrs2("t1_J0019")) Then JVal(9) = tebsuRrs2("t1_J0019")

                        ' The t2 values fill positions 10 to 19 of JVal.
                        If Not IsDBNull(tebsuRrs2("t2_J0001")) Then JVal(10) = tebsuRrs2("t2_J0001")
                        If Not IsDBNull(tebsuRrs2("t2_J0011")) Then JVal(11) = tebsuRrs2("t2_J0011")
                        If Not IsDBNull(tebsuRrs2("t2_J0012")) Then JVal(12) = tebsuRrs2("t2_J0012")
                        If Not IsDBNull(tebsuRrs2("t2_J0013")) Then JVal(13) = tebsuRrs2("t2_J0013")
                        If Not IsDBNull(tebsuRrs2("t2_J0014")) Then JVal(14) = tebsuRrs2("t2_J0014")
                        If Not IsDBNull(tebsuRrs2("t2_J0015")) Then JVal(15) = tebsuRrs2("t2_J0015")
                        If Not IsDBNull(tebsuRrs2("t2_J0016")) Then JVal(16) = tebsuRrs2("t2_J0016")
                        If Not IsDBNull(tebsuRrs2("t2_J0017")) Then JVal(17) = tebsuRrs2("t2_J0017")
                        If Not IsDBNull(tebsuRrs2("t2_J0018")) Then JVal(18) = tebsuRrs2("t2_J0018")
                        If Not IsDBNull(tebsuRrs2("t2_J0019")) Then JVal(19) = tebsuRrs2("t2_J0019")

                        ' The t3 values fill positions 20 to 29 of JVal.
                        If Not IsDBNull(tebsuRrs2("t3_J0001")) Then JVal(20) = tebsuRrs2("t3_J0001")
                        If Not IsDBNull(tebsuRrs2("t3_J0011")) Then JVal(21) = tebsuRrs2("t3_J0011")
                        If Not IsDBNull(tebsuRrs2("t3_J0012")) Then JVal(22) = tebsuRrs2("t3_J0012")
                        If Not IsDBNull(tebsuRrs2("t3_J0013")) Then JVal(23) = tebsuRrs2("t3_J0013")
                        If Not IsDBNull(tebsuRrs2("t3_J0014")) Then JVal(24) = tebsuRrs2("t3_J0014")
                        If Not IsDBNull(tebsuRrs2("t3_J0015")) Then JVal(25) = tebsuRrs2("t3_J0015")
                        If Not IsDBNull(tebsuRrs2("t3_J0016")) Then JVal(26) = tebsuRrs2("t3_J0016")
                        If Not IsDBNull(tebsuRrs2("t3_J0017")) Then JVal(27) = tebsuRrs2("t3_J0017")
                        If Not IsDBNull(tebsuRrs2("t3_J0018")) Then JVal(28) = tebsuRrs2("t3_J0018")
                        If Not IsDBNull(tebsuRrs2("t3_J0019")) Then JVal(29) = tebsuRrs2("t3_J0019")

                        ' The t4 values fill positions 30 to 39 of JVal.
                        If Not IsDBNull(tebsuRrs2("t4_J0001")) Then JVal(30) = tebsuRrs2("t4_J0001")
                        If Not IsDBNull(tebsuRrs2("t4_J0011")) Then JVal(31) = tebsuRrs2("t4_J0011")
                        If Not IsDBNull(tebsuRrs2("t4_J0012")) Then JVal(32) = tebsuRrs2("t4_J0012")
                        If Not IsDBNull(tebsuRrs2("t4_J0013")) Then JVal(33) = tebsuRrs2("t4_J0013")
                        If Not IsDBNull(tebsuRrs2("t4_J0014")) Then JVal(34) = tebsuRrs2("t4_J0014")
                        If Not IsDBNull(tebsuRrs2("t4_J0015")) Then JVal(35) = tebsuRrs2("t4_J0015")
                        If Not IsDBNull(tebsuRrs2("t4_J0016")) Then JVal(36) = tebsuRrs2("t4_J0016")
                        If Not IsDBNull(tebsuRrs2("t4_J0017")) Then JVal(37) = tebsuRrs2("t4_J0017")
                        If Not IsDBNull(tebsuRrs2("t4_J0018")) Then JVal(38) = tebsuRrs2("t4_J0018")
                        If Not IsDBNull(tebsuRrs2("t4_J0019")) Then JVal(39) = tebsuRrs2("t4_J0019")

                        ' The t5 values fill positions 40 to 49 of JVal.
                        If Not IsDBNull(tebsuRrs2("t5_J0001")) Then JVal(40) = tebsuRrs2("t5_J0001")
                        If Not IsDBNull(tebsuRrs2("t5_J0011")) Then JVal(41) = tebsuRrs2("t5_J0011")
                        If Not IsDBNull(tebsuRrs2("t5_J0012")) Then JVal(42) = tebsuRrs2("t5_J0012")
                        If Not IsDBNull(tebsuRrs2("t5_J0013")) Then JVal(43) = tebsuRrs2("t5_J0013")
                        If Not IsDBNull(tebsuRrs2("t5_J0014")) Then JVal(44) = tebsuRrs2("t5_J0014")
                        If Not IsDBNull(tebsuRrs2("t5_J0015")) Then JVal(45) = tebsuRrs2("t5_J0015")
                        If Not IsDBNull(tebsuRrs2("t5_J0016")) Then JVal(46) = tebsuRrs2("t5_J0016")
                        If Not IsDBNull(tebsuRrs2("t5_J0017")) Then JVal(47) = tebsuRrs2("t5_J0017")
                        If Not IsDBNull(tebsuRrs2("t5_J0018")) Then JVal(48) = tebsuRrs2("t5_J0018")
                        If Not IsDBNull(tebsuRrs2("t5_J0019")) Then JVal(49) = tebsuRrs2("t5_J0019")

                        ' The t6 values fill positions 50 to 59, the last block covered by the
                        ' preset loop.
                        If Not IsDBNull(tebsuRrs2("t6_J0001")) Then JVal(50) = tebsuRrs2("t6_J0001")
                        If Not IsDBNull(tebsuRrs2("t6_J0011")) Then JVal(51) = tebsuRrs2("t6_J0011")
                        If Not IsDBNull(tebsuRrs2("t6_J0012")) Then JVal(52) = tebsuRrs2("t6_J0012")
                        If Not IsDBNull(tebsuRrs2("t6_J0013")) Then JVal(53) = tebsuRrs2("t6_J0013")
                        If Not IsDBNull(tebsuRrs2("t6_J0014")) Then JVal(54) = tebsuRrs2("t6_J0014")
                        If Not IsDBNull(tebsuRrs2("t6_J0015")) Then JVal(55) = tebsuRrs2("t6_J0015")
                        If Not IsDBNull(tebsuRrs2("t6_J0016")) Then JVal(56) = tebsuRrs2("t6_J0016")
                        If Not IsDBNull(tebsuRrs2("t6_J0017")) Then JVal(57) = tebsuRrs2("t6_J0017")
                        If Not IsDBNull(tebsuRrs2("t6_J0018")) Then JVal(58) = tebsuRrs2("t6_J0018")
                        If Not IsDBNull(tebsuRrs2("t6_J0019")) Then JVal(59) = tebsuRrs2("t6_J0019")
                    End If

                    ' The period query text is no longer needed once JVal is filled, so the
                    ' variable is emptied and reused for the J0151 lookup.
                    pJ_FPD = ""
                    pJ_FPD = pJ_FPD & "SELECT" _
                           & " t1.J0151 As t1_J0151"
                    pJ_FPD = pJ_FPD _
                           & " FROM" _
                           & " JISY09F22 As t1"
                    ' The NENDO literal is formatted exactly as in the period query, so both
                    ' lookups match the same date text. TCD and HCD go in unquoted, just as the
                    ' reader returns them.
                    pJ_FPD = pJ_FPD & " WHERE " _
                                    & " t1.NENDO='" _
                                    & tb1_NENDOS.ToString("yyyy/MM/dd") _
                                    & "' AND t1.TCD=" _
                                    & tebsuRrs1("tb1_TCD") _
                                    & " AND t1.HCD=" _
                                    & tebsuRrs1("tb1_HCD")
                    ' The period reader is disposed here, because JVal already holds everything
                    ' needed from it.
                    If tebsuRrs2 IsNot Nothing Then tebsuRrs2.Dispose()
                    tebsuRrs2 = dbj.ExecuteSql2(pJ_FPD)
                    Dim J0151(1) As String
                    ' The preset "0" gets through both the >= 0 test and Decimal.Parse in slot
                    ' 140. It ends up as "0000000000000": a sign "0" followed by twelve zeros.
                    J0151(0) = "0"
                    ' Without a JISY09F22 row or with a NULL J0151, the value stays "0" for
                    ' this row.
                    If tebsuRrs2.HasRows AndAlso tebsuRrs2.Read() Then
                        ' A non-NULL J0151 is kept as its current-culture string form and parsed
                        ' back under the same culture when slot 140 is built.
                        If Not IsDBNull(tebsuRrs2("t1_J0151")) Then J0151(0) = tebsuRrs2("t1_J0151")
                    End If

                    ' Names each JVal entry for the formatting below; the indexes follow the p*10
                    ' + k layout.
                    Dim t1_J0151 As String = J0151(0)
                    ' These locals are plain copies of JVal entries, and the formatting lines use
                    ' them by name. Any change to the JVal layout has to be mirrored in this
                    ' block.
                    Dim t1_J0001 As String = JVal(0)
                    Dim t2_J0001 As String = JVal(10)
                    Dim t3_J0001 As String = JVal(20)
                    Dim t4_J0001 As String = JVal(30)
                    Dim t5_J0001 As String = JVal(40)
                    Dim t6_J0001 As String = JVal(50)
                    Dim t1_J0011 As String = JVal(1)
                    Dim t2_J0011 As String = JVal(11)
                    Dim t3_J0011 As String = JVal(21)
                    Dim t4_J0011 As String = JVal(31)
                    Dim t5_J0011 As String = JVal(41)
                    Dim t6_J0011 As String = JVal(51)
                    Dim t1_J0012 As String = JVal(2)
                    Dim t2_J0012 As String = JVal(12)
                    Dim t3_J0012 As String = JVal(22)
                    Dim t4_J0012 As String = JVal(32)
                    Dim t5_J0012 As String = JVal(42)
                    Dim t6_J0012 As String = JVal(52)
                    Dim t1_J0013 As String = JVal(3)
                    Dim t2_J0013 As String = JVal(13)
                    Dim t3_J0013 As String = JVal(23)
                    Dim t4_J0013 As String = JVal(33)
                    Dim t5_J0013 As String = JVal(43)
                    Dim t6_J0013 As String = JVal(53)
                    Dim t1_J0014 As String = JVal(4)
                    Dim t2_J0014 As String = JVal(14)
                    Dim t3_J0014 As String = JVal(24)
                    Dim t4_J0014 As String = JVal(34)
                    Dim t5_J0014 As String = JVal(44)
                    Dim t6_J0014 As String = JVal(54)
                    Dim t1_J0015 As String = JVal(5)
                    Dim t2_J0015 As String = JVal(15)
                    Dim t3_J0015 As String = JVal(25)
                    Dim t4_J0015 As String = JVal(35)
                    Dim t5_J0015 As String = JVal(45)
                    Dim t6_J0015 As String = JVal(55)
                    Dim t1_J0016 As String = JVal(6)
                    Dim t2_J0016 As String = JVal(16)
                    Dim t3_J0016 As String = JVal(26)
                    Dim t4_J0016 As String = JVal(36)
                    Dim t5_J0016 As String = JVal(46)
                    Dim t6_J0016 As String = JVal(56)
                    Dim t1_J0017 As String = JVal(7)
                    Dim t2_J0017 As String = JVal(17)
                    Dim t3_J0017 As String = JVal(27)
                    Dim t4_J0017 As String = JVal(37)
                    Dim t5_J0017 As String = JVal(47)
                    Dim t6_J0017 As String = JVal(57)
                    Dim t1_J0018 As String = JVal(8)
                    Dim t2_J0018 As String = JVal(18)
                    Dim t3_J0018 As String = JVal(28)
                    Dim t4_J0018 As String = JVal(38)
                    Dim t5_J0018 As String = JVal(48)
                    Dim t6_J0018 As String = JVal(58)
                    Dim t1_J0019 As String = JVal(9)
                    Dim t2_J0019 As String = JVal(19)
                    Dim t3_J0019 As String = JVal(29)
                    Dim t4_J0019 As String = JVal(39)
                    Dim t5_J0019 As String = JVal(49)
                    Dim t6_J0019 As String = JVal(59)

                    ' OUTCNT is raised before the ReDim so that the new row index exists when its
                    ' fields are written. For the first row, -1 becomes 0.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension. Rows therefore run along
                    ' the second index, and the first index is the field slot from 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT) '2次元変数定義

                    ' "yy" keeps only the last two digits of the fiscal year. TCD and HCD are
                    ' zero-padded to two and three digits, so 7 and 45 become "07" and "045";
                    ' longer numbers are written in full.
                    JISYFDW(0, OUTCNT) = Date.Parse(tebsuRrs1("tb1_NENDO")).ToString("yy") '年度
                    JISYFDW(1, OUTCNT) = Val(tebsuRrs1("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(tebsuRrs1("tb1_HCD")).ToString("000") '保険者番号
                    ' Slot 3 holds the constant "01" in every row this method produces.
                    JISYFDW(3, OUTCNT) = "01" 'データ識別番号
                    ' This is the server's current date, not NENDO, so running again on another
                    ' day changes this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '集計日付 'YYMMDD
                    ' The insurer class lookup is keyed by HCD and TCD, as the condition
                    ' used in the main query.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & tebsuRrs1("tb1_HCD") & " and TCD=" & tebsuRrs1("tb1_TCD"))).ToString("0") '保険者区分

                    ' Slot 6 is filler of 84 spaces. This method does not set slots 7 to 46, 54 to
                    ' 76 or 141 to 200, so they stay Nothing in every row.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) '空１

                    ' J0151 is scaled by 100000000, so 0.5 becomes 50000000 and is written as
                    ' "0000050000000". Twelve digits hold values below 10000 after the scale;
                    ' larger ones widen the field past 13 characters.
                    JISYFDW(140, OUTCNT) = If(t1_J0151 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0151 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0151 * 100000000)).ToString("000000000000"))
                    ' Slots 47 to 53 hold J0001 from tb1 and then from t1 to t6. Each is padded on
                    ' the right with spaces to 10 as measured by LenB; a value of 10 or more is
                    ' passed through unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(tebsuRrs1("tb1_J0001")) < 10, tebsuRrs1("tb1_J0001") & New String(" ", 10 - LenB(tebsuRrs1("tb1_J0001"))), tebsuRrs1("tb1_J0001")) 'モデル年度集計月

                    ' Each numeric field is one sign character, "0" for zero or positive and "-"
                    ' for negative, followed by the absolute value in at least twelve digits. For
                    ' example, 56 gives "0000000000056" and -1234 gives "-000000001234". The
                    ' format rounds away fractions. A value of 10^12 or more adds digits, so the
                    ' 13-character width holds only below that. Slots 77 to 85 take J0011 to J0019
                    ' from tb1. Period p (0 for t1 to 5 for t6) then uses slot 86 + 9p + (k - 1)
                    ' for J001k; t3 J0015 lands at 86 + 18 + 4 = 108.
                    JISYFDW(77, OUTCNT) = If(tebsuRrs1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0011"))).ToString("000000000000"))
                    ' Slots 78 to 85 follow the slot 77 pattern. Math.Abs removes the sign before
                    ' formatting, and the If branch adds the sign character back in front. The If
                    ' tests the raw value, not the rounded one, so -0.3 gives "-000000000000"
                    ' while 0.3 gives "0000000000000".
                    JISYFDW(78, OUTCNT) = If(tebsuRrs1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0012"))).ToString("000000000000"))
                    ' Decimal.Parse receives the reader value after a late-bound conversion to
                    ' text. Both that conversion and the parse follow the current culture's number
                    ' format.
                    JISYFDW(79, OUTCNT) = If(tebsuRrs1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(tebsuRrs1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(tebsuRrs1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0015"))).ToString("000000000000"))
                    ' A value such as 2500.4 is rounded to 2500 by the whole-number format and
                    ' written as "0000000002500".
                    JISYFDW(82, OUTCNT) = If(tebsuRrs1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so a rate of 0.12345 is written
                    ' as "0000000012345". Digits past the fifth decimal place are rounded off, and
                    ' the field stays 13 wide only while the value is below 10^7.
                    JISYFDW(83, OUTCNT) = If(tebsuRrs1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 and J0019 are written unscaled, like J0011 to J0016, so any fraction
                    ' in them is rounded to a whole number. Only J0017 is multiplied by 100000.
                    JISYFDW(84, OUTCNT) = If(tebsuRrs1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(tebsuRrs1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tebsuRrs1("tb1_J0019"))).ToString("000000000000"))
                    ' Slot 48 takes t1's J0001 from JVal(0). When the period query found no row,
                    ' this value is Nothing rather than "0".
                    JISYFDW(48, OUTCNT) = If(LenB(t1_J0001) < 10, t1_J0001 & New String(" ", 10 - LenB(t1_J0001)), t1_J0001)

                    ' A missing period row or a NULL column leaves the period value at "0", written
                    ' as zero.
                    JISYFDW(86, OUTCNT) = If(t1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"))
                    ' Comparing the String with 0 converts it to a number by late binding. "0"
                    ' passes as zero, while text that is not numeric raises a cast exception,
                    ' which the Catch below rethrows with the method name.
                    JISYFDW(87, OUTCNT) = If(t1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(t1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t1_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0016)).ToString("000000000000"))
                    ' Multiplying the String by 100000 yields a Double, and that Double is turned
                    ' back into text for Decimal.Parse. For example, "-0.5" becomes -50000 and is
                    ' written as "-000000050000".
                    JISYFDW(92, OUTCNT) = If(t1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(t1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"))

                    ' The J0001 slot of period p is 48 + p, so t2 with p = 1 lands in slot 49.
                    JISYFDW(49, OUTCNT) = If(LenB(t2_J0001) < 10, t2_J0001 & New String(" ", 10 - LenB(t2_J0001)), t2_J0001)

                    ' For t2 (p = 1), J0011 lands at 86 + 9 + 0 = 95 and J0019 at 86 + 9 + 8 =
                    ' 103.
                    JISYFDW(95, OUTCNT) = If(t2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0011)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0012)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0013)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(t2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0014)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0015)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(t2_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0016)).ToString("000000000000"))
                    ' t2's J0017 gets the same 100000 scaling as slot 83. It is the only scaled
                    ' field in slots 95 to 103.
                    JISYFDW(101, OUTCNT) = If(t2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(t2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0018)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(t2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0019)).ToString("000000000000"))

                    ' t3's J0001 goes to 48 + 2 = 50.
                    JISYFDW(50, OUTCNT) = If(LenB(t3_J0001) < 10, t3_J0001 & New String(" ", 10 - LenB(t3_J0001)), t3_J0001)

                    ' t3's numeric block starts at 86 + 18 = 104 and ends at 112.
                    JISYFDW(104, OUTCNT) = If(t3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0011)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(t3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0012)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(t3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0013)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(t3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0014)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(t3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0015)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(t3_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0016)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(t3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(t3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0018)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(t3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0019)).ToString("000000000000"))

                    ' t4's J0001 goes to 48 + 3 = 51.
                    JISYFDW(51, OUTCNT) = If(LenB(t4_J0001) < 10, t4_J0001 & New String(" ", 10 - LenB(t4_J0001)), t4_J0001)

                    ' t4's numeric block runs from 86 + 27 = 113 to 121.
                    JISYFDW(113, OUTCNT) = If(t4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0011)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(t4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0012)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(t4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0013)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(t4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0014)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(t4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0015)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(t4_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0016)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(t4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(t4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0018)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(t4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0019)).ToString("000000000000"))

                    ' t5's J0001 goes to 52, the second-to-last of the J0001 slots 47 to 53.
                    JISYFDW(52, OUTCNT) = If(LenB(t5_J0001) < 10, t5_J0001 & New String(" ", 10 - LenB(t5_J0001)), t5_J0001)

                    ' t5's numeric block runs from 86 + 36 = 122 to 130.
                    JISYFDW(122, OUTCNT) = If(t5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0011)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(t5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0012)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(t5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0013)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(t5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0014)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(t5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0015)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(t5_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0016)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(t5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(t5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0018)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(t5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0019)).ToString("000000000000"))

                    ' t6's J0001 goes to 53, the last of the seven J0001 slots.
                    JISYFDW(53, OUTCNT) = If(LenB(t6_J0001) < 10, t6_J0001 & New String(" ", 10 - LenB(t6_J0001)), t6_J0001)

                    ' t6's numeric block runs from 86 + 45 = 131 to 139, directly below slot 140,
                    ' which already holds J0151 for this row.
                    JISYFDW(131, OUTCNT) = If(t6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0011)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(t6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0012)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(t6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0013)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(t6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0014)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(t6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0015)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(t6_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0016)).ToString("000000000000"))
                    ' Slot 137 is t6's J0017, scaled by 100000 like the J0017 slots of tb1 and of
                    ' every other period.
                    JISYFDW(137, OUTCNT) = If(t6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(t6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0018)).ToString("000000000000"))
                    ' Slot 139 is the last period field. This completes the row before the next
                    ' Read moves to the following main row.
                    JISYFDW(139, OUTCNT) = If(t6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0019)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Any failure, including a conversion error while formatting, is rethrown with the
            ' method name prefixed and the original kept as the inner exception. The first reader
            ' is disposed in Finally either way, as is the per-row reader.
            Throw New Exception("DJOY0804F01 " & ex.Message, ex)
        Finally
            ' Finally runs after a normal finish and after the rethrow alike. If a row fails
            ' partway, JISYFDW keeps the rows filled before it, and OUTCNT points at the partly
            ' written row.
            If tebsuRrs2 IsNot Nothing Then tebsuRrs2.Dispose()
            ' tebsuRrs1 is disposed last, after the per-row reader, since the loop read from it
            ' until the very end.
            If tebsuRrs1 IsNot Nothing Then
                tebsuRrs1.Dispose()
            End If
        End Try
        ' Errors leave only by exception, so a normal return is always True.
        DJOY0804F01 = True
    End Function

End Class
