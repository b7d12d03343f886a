' Builds one fixed-layout output row for each DIV 19 record of JISY08F21D whose NENDO falls
' between the two given years, for one prefecture code and optionally one insurer code, and
' appends it to JISYFDW. For each such record, a second query self-joins JISY08F21D six times to
' fetch the DIV 20 to 25 records that share its NENDO, TCD and HCD, and stages their columns in
' the chk array. The row holds header fields 0 to 6, then a 10-wide label per DIV at fields 47 to
' 53, then eight signed 13-character numbers per DIV at fields 77 to 132. OUTCNT and JISYFDW are
' not declared in this method, so each call adds rows after those already there and keeps the
' earlier ones. The method returns True when it completes and rethrows any failure with its name
' prefixed.
Imports System.Data.odbc


Partial Public Class FPDCLASSjH30

    '******************************************************************************
    '　機能：月ごとの療養の給付と入院時食事療養費の決定件数と決定額のデータ取得
    '******************************************************************************
    Public Function DJOY07023F05(ByVal g開始年度 As String, ByVal g終了年度 As String _
            , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the DIV 19 rows. It is declared before the Try, like myReader2, so the
        ' Finally block can dispose both readers wherever a failure occurs.
        Dim myReader As OdbcDataReader = Nothing
        ' Inner reader for the DIV 20 to 25 lookup. The same variable is reused for every outer
        ' row.
        Dim myReader2 As OdbcDataReader = Nothing
        Dim SqlNtc As String = "" '抽出
        Dim SqlStr As String = ""       'SQL文

        'SQL文の設定
        SqlNtc = "Select "
        ' The columns are read back below by their tb1_ aliases, so renaming an alias here means
        ' changing every matching Item lookup. J0001 becomes the label at field 47, and the eight
        ' value columns J0011 to J0015 and J0017 to J0019 become fields 77 to 84.
        SqlNtc = SqlNtc & " tb1.NENDO As tb1_NENDO"
        SqlNtc = SqlNtc & ", tb1.TCD As tb1_TCD"
        SqlNtc = SqlNtc & ", tb1.HCD As tb1_HCD"
        SqlNtc = SqlNtc & ", tb1.J0001 As tb1_J0001"
        SqlNtc = SqlNtc & ", tb1.J0011 As tb1_J0011"
        SqlNtc = SqlNtc & ", tb1.J0012 As tb1_J0012"
        SqlNtc = SqlNtc & ", tb1.J0013 As tb1_J0013"
        SqlNtc = SqlNtc & ", tb1.J0014 As tb1_J0014"
        SqlNtc = SqlNtc & ", tb1.J0015 As tb1_J0015"
        SqlNtc = SqlNtc & ", tb1.J0017 As tb1_J0017"
        SqlNtc = SqlNtc & ", tb1.J0018 As tb1_J0018"
        SqlNtc = SqlNtc & ", tb1.J0019 As tb1_J0019"
        SqlNtc = SqlNtc & ", tb1.NENDO  As tb1_NENDO "
        SqlNtc = SqlNtc & ", tb1.TCD  As tb1_TCD "
        SqlNtc = SqlNtc & ", tb1.HCD  As tb1_HCD "
        SqlNtc = SqlNtc & " from JISY08F21D As tb1 "
        ' An empty insurer code selects every insurer of the prefecture, and any other value adds
        ' an HCD filter. Apart from that filter the two branches build the same conditions, so a
        ' change to one must be repeated in the other. The years are compared as quoted strings
        ' with single quotes doubled. TCD passes through Val, so Val("13") gives 13, and an empty
        ' or non-numeric code gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A record is kept only when three conditions hold. Its HCD must exist in 保険者マスタ under
            ' the same TCD. The 報告マスタ J_FPD scalar subquery must equal 1; a missing 報告マスタ row
            ' yields NULL, which fails that comparison. Its HCD must not be one of the fourteen
            ' string codes '901' to '914'.
            SqlNtc = SqlNtc & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                    & "  and   tb1.DIV=19 " _
                    & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
                    & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' " _
                    & "and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' " _
                    & "and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val drops leading zeros and any non-numeric tail of the insurer code. So "045" and
            ' "45" select the same HCD, "45abc" selects 45, and "abc" becomes HCD=0.
            SqlNtc = SqlNtc & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                    & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                    & "  and   tb1.DIV=19 " _
                    & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
                    & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' " _
                    & "and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' " _
                    & "and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result starts as False, but the Catch rethrows. A caller therefore sees either True
        ' from the last line or an exception, and an empty selection still returns True.
        DJOY07023F05 = False

        Try

            myReader = dbj.ExecuteSql2(SqlNtc)
            ' The loop runs only when the outer query has rows, so an empty result leaves OUTCNT
            ' and JISYFDW untouched.
            If myReader.HasRows = True Then
                ' One output row is appended per DIV 19 record, and each iteration issues its own
                ' lookup query. The run therefore makes one extra database query per selected
                ' record.
                While myReader.Read

                    ' NENDO is converted to Date here only so it can be formatted into the second
                    ' query's key. A value that cannot be converted raises an error and ends the
                    ' whole run through the Catch.
                    Dim 年度 As Date = myReader.Item("tb1_NENDO")

                    '抽出
                    SqlStr = ""
                    ' Each alias t1 to t6 contributes the same nine columns (J0001, J0011 to
                    ' J0015, J0017 to J0019), prefixed with its own alias name. The IsDBNull
                    ' lookups below depend on these exact names.
                    SqlStr = SqlStr & "SELECT " _
                            & "t1.J0001 As t1_J0001" _
                            & ",t1.J0011 As t1_J0011" _
                            & ",t1.J0012 As t1_J0012" _
                            & ",t1.J0013 As t1_J0013" _
                            & ",t1.J0014 As t1_J0014" _
                            & ",t1.J0015 As t1_J0015" _
                            & ",t1.J0017 As t1_J0017" _
                            & ",t1.J0018 As t1_J0018" _
                            & ",t1.J0019 As t1_J0019" _
                            & ",t2.J0001 As t2_J0001" _
                            & ",t2.J0011 As t2_J0011" _
                            & ",t2.J0012 As t2_J0012" _
                            & ",t2.J0013 As t2_J0013" _
                            & ",t2.J0014 As t2_J0014" _
                            & ",t2.J0015 As t2_J0015" _
                            & ",t2.J0017 As t2_J0017" _
                            & ",t2.J0018 As t2_J0018" _
                            & ",t2.J0019 As t2_J0019" _
                            & ",t3.J0001 As t3_J0001" _
                            & ",t3.J0011 As t3_J0011" _
                            & ",t3.J0012 As t3_J0012" _
                            & ",t3.J0013 As t3_J0013" _
                            & ",t3.J0014 As t3_J0014" _
                            & ",t3.J0015 As t3_J0015" _
                            & ",t3.J0017 As t3_J0017" _
                            & ",t3.J0018 As t3_J0018" _
                            & ",t3.J0019 As t3_J0019" _
                            & ",t4.J0001 As t4_J0001" _
                            & ",t4.J0011 As t4_J0011" _
                            & ",t4.J0012 As t4_J0012" _
                            & ",t4.J0013 As t4_J0013" _
                            & ",t4.J0014 As t4_J0014" _
                            & ",t4.J0015 As t4_J0015" _
                            & ",t4.J0017 As t4_J0017" _
                            & ",t4.J0018 As t4_J0018" _
                            & ",t4.J0019 As t4_J0019" _
                            & ",t5.J0001 As t5_J0001" _
                            & ",t5.J0011 As t5_J0011" _
                            & ",t5.J0012 As t5_J0012" _
                            & ",t5.J0013 As t5_J0013" _
                            & ",t5.J0014 As t5_J0014" _
                            & ",t5.J0015 As t5_J0015" _
                            & ",t5.J0017 As t5_J0017" _
                            & ",t5.J0018 As t5_J0018" _
                            & ",t5.J0019 As t5_J0019" _
                            & ",t6.J0001 As t6_J0001" _
                            & ",t6.J0011 As t6_J0011" _
                            & ",t6.J0012 As t6_J0012" _
                            & ",t6.J0013 As t6_J0013" _
                            & ",t6.J0014 As t6_J0014" _
                            & ",t6.J0015 As t6_J0015" _
                            & ",t6.J0017 As t6_J0017" _
                            & ",t6.J0018 As t6_J0018" _
                            & ",t6.J0019 As t6_J0019"
                    ' The six aliases are inner-joined on NENDO, TCD and HCD, so a row comes back
                    ' only when all six DIV records exist for the insurer. If any one is missing,
                    ' every chk entry keeps its starting value ("0", or Nothing in the J0001 and
                    ' J0017 slots).
                    SqlStr = SqlStr & " FROM JISY08F21D As t1,JISY08F21D As t2,JISY08F21D As t3,JISY08F21D As t4,JISY08F21D As t5,JISY08F21D As t6"
                    ' Every join condition ties its alias to t1, and t1 is pinned to the current
                    ' outer row's NENDO, TCD and HCD. TCD and HCD are concatenated without quotes,
                    ' as numbers. The / in the "yyyy/MM/dd" format is the current culture's date
                    ' separator, so the NENDO literal follows the machine's culture.
                    SqlStr = SqlStr & " WHERE t1.NENDO = t2.NENDO" _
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
                            & " AND  t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "'" _
                            & " AND t1.TCD=" & myReader.Item("tb1_TCD") _
                            & " AND t1.HCD=" & myReader.Item("tb1_HCD")
                    ' The DIV sums are evaluated by SQL. t1 gets DIV 20 (01+19) and t6 gets DIV 25
                    ' (06+19), so alias n always holds DIV 19+n, the six records that accompany
                    ' the outer DIV 19 row.
                    SqlStr = SqlStr & " AND t1.DIV=01+19" _
                            & " AND t2.DIV=02+19" _
                            & " AND t3.DIV=03+19" _
                            & " AND t4.DIV=04+19" _
                            & " AND t5.DIV=05+19" _
                            & " AND t6.DIV=06+19"
                    ' Disposes the reader left over from the previous outer row before opening a
                    ' new one. The Finally block only disposes whichever inner reader is current
                    ' when the method ends.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    myReader2 = dbj.ExecuteSql2(SqlStr)

                    ' chk has 55 slots, 0 to 54. Alias tn's columns land at 9*(n-1) plus an
                    ' offset: 0 for J0001, 1 to 5 for J0011 to J0015, 6 for J0017, and 7 and 8 for
                    ' J0018 and J0019. For example, t3_J0014 goes to 9*2+4 = 22. Slot 54 is never
                    ' written.
                    Dim chk(54) As String
                    ' Prefills "0" in the numeric slots so the signed formatting below has a
                    ' number when a column is NULL. Slots left out of this list stay Nothing even
                    ' when the joined row exists but the column is NULL.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        chk(k0) = "0"
                    Next
                    ' Only the first joined row is read. If the keys matched more than one record
                    ' for a DIV, the other combinations are ignored. Each value is copied only
                    ' when it is not DBNull, so a NULL column keeps its prefilled value.
                    If myReader2.HasRows = True AndAlso myReader2.Read() Then
                        If IsDBNull(myReader2.Item("t1_J0001")) = False Then chk(0) = myReader2.Item("t1_J0001")
                        If IsDBNull(myReader2.Item("t1_J0011")) = False Then chk(1) = myReader2.Item("t1_J0011")
                        If IsDBNull(myReader2.Item("t1_J0012")) = False Then chk(2) = myReader2.Item("t1_J0012")
                        If IsDBNull(myReader2.Item("t1_J0013")) = False Then chk(3) = myReader2.Item("t1_J0013")
                        If IsDBNull(myReader2.Item("t1_J0014")) = False Then chk(4) = myReader2.Item("t1_J0014")
                        If IsDBNull(myReader2.Item("t1_J0015")) = False Then chk(5) = myReader2.Item("t1_J0015")
                        If IsDBNull(myReader2.Item("t1_J0017")) = False Then chk(6) = myReader2.Item("t1_J0017")
                        If IsDBNull(myReader2.Item("t1_J0018")) = False Then chk(7) = myReader2.Item("t1_J0018")
                        If IsDBNull(myReader2.Item("t1_J0019")) = False Then chk(8) = myReader2.Item("t1_J0019")
                        If IsDBNull(myReader2.Item("t2_J0001")) = False Then chk(9) = myReader2.Item("t2_J0001")
                        If IsDBNull(myReader2.Item("t2_J0011")) = False Then chk(10) = myReader2.Item("t2_J0011")
                        If IsDBNull(myReader2.Item("t2_J0012")) = False Then chk(11) = myReader2.Item("t2_J0012")
                        If IsDBNull(myReader2.Item("t2_J0013")) = False Then chk(12) = myReader2.Item("t2_J0013")
                        If IsDBNull(myReader2.Item("t2_J0014")) = False Then chk(13) = myReader2.Item("t2_J0014")
                        If IsDBNull(myReader2.Item("t2_J0015")) = False Then chk(14) = myReader2.Item("t2_J0015")
                        If IsDBNull(myReader2.Item("t2_J0017")) = False Then chk(15) = myReader2.Item("t2_J0017")
                        If IsDBNull(myReader2.Item("t2_J0018")) = False Then chk(16) = myReader2.Item("t2_J0018")
                        If IsDBNull(myReader2.Item("t2_J0019")) = False Then chk(17) = myReader2.Item("t2_J0019")
                        If IsDBNull(myReader2.Item("t3_J0001")) = False Then chk(18) = myReader2.Item("t3_J0001")
                        If IsDBNull(myReader2.Item("t3_J0011")) = False Then chk(19) = myReader2.Item("t3_J0011")
                        If IsDBNull(myReader2.Item("t3_J0012")) = False Then chk(20) = myReader2.Item("t3_J0012")
                        If IsDBNull(myReader2.Item("t3_J0013")) = False Then chk(21) = myReader2.Item("t3_J0013")
                        If IsDBNull(myReader2.Item("t3_J0014")) = False Then chk(22) = myReader2.Item("t3_J0014")
                        If IsDBNull(myReader2.Item("t3_J0015")) = False Then chk(23) = myReader2.Item("t3_J0015")
                        If IsDBNull(myReader2.Item("t3_J0017")) = False Then chk(24) = myReader2.Item("t3_J0017")
                        If IsDBNull(myReader2.Item("t3_J0018")) = False Then chk(25) = myReader2.Item("t3_J0018")
                        If IsDBNull(myReader2.Item("t3_J0019")) = False Then chk(26) = myReader2.Item("t3_J0019")
                        If IsDBNull(myReader2.Item("t4_J0001")) = False Then chk(27) = myReader2.Item("t4_J0001")
                        If IsDBNull(myReader2.Item("t4_J0011")) = False Then chk(28) = myReader2.Item("t4_J0011")
                        If IsDBNull(myReader2.Item("t4_J0012")) = False Then chk(29) = myReader2.Item("t4_J0012")
                        If IsDBNull(myReader2.Item("t4_J0013")) = False Then chk(30) = myReader2.Item("t4_J0013")
                        If IsDBNull(myReader2.Item("t4_J0014")) = False Then chk(31) = myReader2.Item("t4_J0014")
                        If IsDBNull(myReader2.Item("t4_J0015")) = False Then chk(32) = myReader2.Item("t4_J0015")
                        If IsDBNull(myReader2.Item("t4_J0017")) = False Then chk(33) = myReader2.Item("t4_J0017")
                        If IsDBNull(myReader2.Item("t4_J0018")) = False Then chk(34) = myReader2.Item("t4_J0018")
                        If IsDBNull(myReader2.Item("t4_J0019")) = False Then chk(35) = myReader2.Item("t4_J0019")
                        If IsDBNull(myReader2.Item("t5_J0001")) = False Then chk(36) = myReader2.Item("t5_J0001")
                        If IsDBNull(myReader2.Item("t5_J0011")) = False Then chk(37) = myReader2.Item("t5_J0011")
                        If IsDBNull(myReader2.Item("t5_J0012")) = False Then chk(38) = myReader2.Item("t5_J0012")
                        If IsDBNull(myReader2.Item("t5_J0013")) = False Then chk(39) = myReader2.Item("t5_J0013")
                        If IsDBNull(myReader2.Item("t5_J0014")) = False Then chk(40) = myReader2.Item("t5_J0014")
                        If IsDBNull(myReader2.Item("t5_J0015")) = False Then chk(41) = myReader2.Item("t5_J0015")
                        If IsDBNull(myReader2.Item("t5_J0017")) = False Then chk(42) = myReader2.Item("t5_J0017")
                        If IsDBNull(myReader2.Item("t5_J0018")) = False Then chk(43) = myReader2.Item("t5_J0018")
                        If IsDBNull(myReader2.Item("t5_J0019")) = False Then chk(44) = myReader2.Item("t5_J0019")
                        If IsDBNull(myReader2.Item("t6_J0001")) = False Then chk(45) = myReader2.Item("t6_J0001")
                        If IsDBNull(myReader2.Item("t6_J0011")) = False Then chk(46) = myReader2.Item("t6_J0011")
                        If IsDBNull(myReader2.Item("t6_J0012")) = False Then chk(47) = myReader2.Item("t6_J0012")
                        If IsDBNull(myReader2.Item("t6_J0013")) = False Then chk(48) = myReader2.Item("t6_J0013")
                        If IsDBNull(myReader2.Item("t6_J0014")) = False Then chk(49) = myReader2.Item("t6_J0014")
                        If IsDBNull(myReader2.Item("t6_J0015")) = False Then chk(50) = myReader2.Item("t6_J0015")
                        If IsDBNull(myReader2.Item("t6_J0017")) = False Then chk(51) = myReader2.Item("t6_J0017")
                        If IsDBNull(myReader2.Item("t6_J0018")) = False Then chk(52) = myReader2.Item("t6_J0018")
                        If IsDBNull(myReader2.Item("t6_J0019")) = False Then chk(53) = myReader2.Item("t6_J0019")
                    End If

                    ' The six J0001 values (slots 0, 9, 18, 27, 36, 45) become the 10-wide labels
                    ' at fields 48 to 53, one for each DIV from 20 to 25.
                    Dim 月 As String = chk(0)
                    Dim 人件数合計 As String = chk(9)
                    Dim 療養の給付費用額の計 As String = chk(18)
                    Dim 療養の給付一部負担金相当額の計 As String = chk(27)
                    Dim 食事療養費の一般分食事療養費の計 As String = chk(36)
                    Dim 食事療養費の一般分一部負担金相当額の計 As String = chk(45)

                    ' Each following group of six takes one column across the six aliases,
                    ' stepping 9 slots. For example, 1, 10, 19, 28, 37, 46 is J0011 of t1 to t6.
                    ' The output order is set only by the JISYFDW indexes below, not by these
                    ' variable names.
                    Dim 人件数 As String = chk(1)
                    Dim 療養の給付費用額 As String = chk(10)
                    Dim 療養の給付一部負担金相当額計 As String = chk(19)
                    Dim 療養の給付一部負担金相当額1割 As String = chk(28)
                    Dim 療養の給付一部負担金相当額3割 As String = chk(37)
                    Dim 療養の給付一部負担金相当額食事療養費回数 As String = chk(46)

                    Dim 始期人数 As String = chk(2)
                    Dim 療養の給付費用額始期 As String = chk(11)
                    Dim 療養の給付一部負担金相当額始期計 As String = chk(20)
                    Dim 療養の給付一部負担金相当額始期1割 As String = chk(29)
                    Dim 療養の給付一部負担金相当額始期3割 As String = chk(38)
                    Dim 療養の給付一部負担金相当額始期食事療養費回数 As String = chk(47)

                    Dim 終期人数 As String = chk(3)
                    Dim 療養の給付費用額終期 As String = chk(12)
                    Dim 療養の給付一部負担金相当額終期計 As String = chk(21)
                    Dim 療養の給付一部負担金相当額終期1割 As String = chk(30)
                    Dim 療養の給付一部負担金相当額終期3割 As String = chk(39)
                    Dim 療養の給付一部負担金相当額終期食事療養費回数 As String = chk(48)

                    Dim 終期中途人数 As String = chk(4)
                    Dim 療養の給付費用額終期中途 As String = chk(13)
                    Dim 療養の給付一部負担金相当額終期中途計 As String = chk(22)
                    Dim 療養の給付一部負担金相当額終期中途1割 As String = chk(31)
                    Dim 療養の給付一部負担金相当額終期中途3割 As String = chk(40)
                    Dim 療養の給付一部負担金相当額終期中途食事療養費回数 As String = chk(49)

                    Dim 入院時食事療養費人数 As String = chk(5)
                    Dim 食事療養費の一般分食事療養費 As String = chk(14)
                    Dim 食事療養費の一般分一部負担金相当額 As String = chk(23)
                    Dim 食事療養費の一般分一部負担金相当額標準負担額 As String = chk(32)
                    Dim 食事療養費の一般分一部負担金相当額食事療養費回数 As String = chk(41)
                    Dim 食事療養費の一般分一部負担金相当額標準負担額食事療養費回数 As String = chk(50)

                    Dim 入院時食事療養費始期人数 As String = chk(6)
                    Dim 食事療養費の一般分食事療養費始期 As String = chk(15)
                    Dim 食事療養費の一般分一部負担金相当額始期 As String = chk(24)
                    Dim 食事療養費の一般分一部負担金相当額標準負担額始期 As String = chk(33)
                    Dim 食事療養費の一般分一部負担金相当額始期食事療養費回数 As String = chk(42)
                    Dim 食事療養費の一般分一部負担金相当額標準負担額始期食事療養費回数 As String = chk(51)

                    Dim 入院時食事療養費終期人数 As String = chk(7)
                    Dim 食事療養費の一般分食事療養費終期 As String = chk(16)
                    Dim 食事療養費の一般分一部負担金相当額終期 As String = chk(25)
                    Dim 食事療養費の一般分一部負担金相当額標準負担額終期 As String = chk(34)
                    Dim 食事療養費の一般分一部負担金相当額終期食事療養費回数 As String = chk(43)
                    Dim 食事療養費の一般分一部負担金相当額標準負担額終期食事療養費回数 As String = chk(52)

                    Dim 入院時食事療養費終期中途人数 As String = chk(8)
                    Dim 食事療養費の一般分食事療養費終期中途 As String = chk(17)
                    Dim 食事療養費の一般分一部負担金相当額終期中途 As String = chk(26)
                    Dim 食事療養費の一般分一部負担金相当額標準負担額終期中途 As String = chk(35)
                    Dim 食事療養費の一般分一部負担金相当額終期中途食事療養費回数 As String = chk(44)
                    Dim 食事療養費の一般分一部負担金相当額標準負担額終期中途食事療養費回数 As String = chk(53)

                    ' Incremented before use, so the new row goes at the index just after the last
                    ' one written by any earlier call.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension, which is why rows are
                    ' indexed by the second subscript and the field count stays fixed at 201 slots
                    ' (0 to 200). Each call reallocates and copies the whole array, so the cost
                    ' grows with the number of rows.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO, read with Date.Parse from the
                    ' value's string form. Field 1 is TCD padded to two digits (7 gives "07"), and
                    ' field 2 is HCD padded to three (45 gives "045"). Wider values are not
                    ' truncated, so 123 stays "123".
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader.Item("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(myReader.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myReader.Item("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "05" and field 4 is today's date as yyMMdd, so
                    ' rerunning on another day changes field 4.
                    JISYFDW(3, OUTCNT) = "05"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is Refer2's result for column DIV of 保険者マスタ, given a condition on
                    ' this HCD and TCD. The result passes through Val and is written without
                    ' padding, so a non-numeric result becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader.Item("tb1_HCD") & " and TCD=" & myReader.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. This method writes no other fields between 7 and 46,
                    ' between 54 and 76, or above 132, so those slots keep whatever ReDim Preserve
                    ' leaves in them.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Labels are padded with spaces up to 10 as measured by LenB, and longer
                    ' values pass through untruncated. Field 47 holds the J0001 of the DIV 19 row.
                    JISYFDW(47, OUTCNT) = If(LenB(myReader.Item("tb1_J0001")) < 10, myReader.Item("tb1_J0001") & New String(" ", 10 - LenB(myReader.Item("tb1_J0001"))), myReader.Item("tb1_J0001"))

                    ' Each number is written as a sign character plus 12 zero-padded digits of its
                    ' absolute value: 567 gives "0000000000567" and -1234 gives "-000000001234".
                    ' Values above 12 digits print in full, and fractions are rounded away by the
                    ' format. The test against 0 and Decimal.Parse both convert the reader value
                    ' implicitly, so a DBNull here raises an error and aborts the run.
                    JISYFDW(77, OUTCNT) = If(myReader.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(myReader.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(myReader.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(myReader.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(myReader.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0015"))).ToString("000000000000"))

                    ' J0017 is multiplied by 100000 before formatting, here and in every other
                    ' J0017 field (90, 98, 106, 114, 122, 130). Up to five decimal places
                    ' therefore survive as digits: 0.12345 becomes 12345, written "0000000012345".
                    ' Any further decimals are rounded by the integer format.
                    JISYFDW(82, OUTCNT) = If(myReader.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(myReader.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(myReader.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(myReader.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Per DIV d from 19 to 25, the label goes to field 47+(d-19) and its eight
                    ' numbers to fields 77+8*(d-19) through 84+8*(d-19). For example, DIV 22 (t3)
                    ' gives label field 50 and numbers in fields 101 to 108.
                    JISYFDW(48, OUTCNT) = If(LenB(月) < 10, 月 & New String(" ", 10 - LenB(月)), 月)

                    ' Fields 85 to 92 are t1's (DIV 20) eight numbers in column order J0011 to
                    ' J0019. The string values are compared with 0 through implicit numeric
                    ' conversion, so a non-numeric column value raises an error here.
                    JISYFDW(85, OUTCNT) = If(人件数 >= 0, "0" & Math.Abs(Decimal.Parse(人件数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(人件数)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(始期人数 >= 0, "0" & Math.Abs(Decimal.Parse(始期人数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(始期人数)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(終期人数 >= 0, "0" & Math.Abs(Decimal.Parse(終期人数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(終期人数)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(終期中途人数 >= 0, "0" & Math.Abs(Decimal.Parse(終期中途人数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(終期中途人数)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(入院時食事療養費人数 >= 0, "0" & Math.Abs(Decimal.Parse(入院時食事療養費人数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(入院時食事療養費人数)).ToString("000000000000"))
                    ' Scaled by 100000 like field 82 because this slot is t1's J0017.
                    JISYFDW(90, OUTCNT) = If(入院時食事療養費始期人数 >= 0, "0" & Math.Abs(Decimal.Parse(入院時食事療養費始期人数 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(入院時食事療養費始期人数 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(入院時食事療養費終期人数 >= 0, "0" & Math.Abs(Decimal.Parse(入院時食事療養費終期人数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(入院時食事療養費終期人数)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(入院時食事療養費終期中途人数 >= 0, "0" & Math.Abs(Decimal.Parse(入院時食事療養費終期中途人数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(入院時食事療養費終期中途人数)).ToString("000000000000"))
                    ' Field 49 is t2's J0001 label, padded the same way as field 47.
                    JISYFDW(49, OUTCNT) = If(LenB(人件数合計) < 10, 人件数合計 & New String(" ", 10 - LenB(人件数合計)), 人件数合計)

                    ' Fields 93 to 100 are t2's (DIV 21) numbers, in the same column order and
                    ' format as fields 85 to 92.
                    JISYFDW(93, OUTCNT) = If(療養の給付費用額 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付費用額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付費用額)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(療養の給付費用額始期 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付費用額始期)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付費用額始期)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(療養の給付費用額終期 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付費用額終期)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付費用額終期)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(療養の給付費用額終期中途 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付費用額終期中途)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付費用額終期中途)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(食事療養費の一般分食事療養費 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分食事療養費)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分食事療養費)).ToString("000000000000"))
                    ' t2's J0017, so it is scaled by 100000 like the other J0017 fields.
                    JISYFDW(98, OUTCNT) = If(食事療養費の一般分食事療養費始期 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分食事療養費始期 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分食事療養費始期 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(食事療養費の一般分食事療養費終期 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分食事療養費終期)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分食事療養費終期)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(食事療養費の一般分食事療養費終期中途 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分食事療養費終期中途)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分食事療養費終期中途)).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(療養の給付費用額の計) < 10, 療養の給付費用額の計 & New String(" ", 10 - LenB(療養の給付費用額の計)), 療養の給付費用額の計)

                    ' Fields 101 to 108 are t3's (DIV 22) numbers.
                    JISYFDW(101, OUTCNT) = If(療養の給付一部負担金相当額計 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額計)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(療養の給付一部負担金相当額始期計 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額始期計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額始期計)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(療養の給付一部負担金相当額終期計 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期計)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(療養の給付一部負担金相当額終期中途計 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期中途計)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期中途計)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(食事療養費の一般分一部負担金相当額 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(食事療養費の一般分一部負担金相当額始期 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額始期 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額始期 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(食事療養費の一般分一部負担金相当額終期 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額終期)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額終期)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(食事療養費の一般分一部負担金相当額終期中途 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額終期中途)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額終期中途)).ToString("000000000000"))
                    ' Field 51 is t4's J0001 label; the label for each DIV is written next to the
                    ' number block of the DIV before it, which does not affect the layout.
                    JISYFDW(51, OUTCNT) = If(LenB(療養の給付一部負担金相当額の計) < 10, 療養の給付一部負担金相当額の計 & New String(" ", 10 - LenB(療養の給付一部負担金相当額の計)), 療養の給付一部負担金相当額の計)

                    ' Fields 109 to 116 are t4's (DIV 23) numbers.
                    JISYFDW(109, OUTCNT) = If(療養の給付一部負担金相当額1割 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額1割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額1割)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(療養の給付一部負担金相当額始期1割 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額始期1割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額始期1割)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(療養の給付一部負担金相当額終期1割 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期1割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期1割)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(療養の給付一部負担金相当額終期中途1割 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期中途1割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期中途1割)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(食事療養費の一般分一部負担金相当額標準負担額 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(食事療養費の一般分一部負担金相当額標準負担額始期 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額始期 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額始期 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(食事療養費の一般分一部負担金相当額標準負担額終期 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額終期)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額終期)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(食事療養費の一般分一部負担金相当額標準負担額終期中途 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額終期中途)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額終期中途)).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(食事療養費の一般分食事療養費の計) < 10, 食事療養費の一般分食事療養費の計 & New String(" ", 10 - LenB(食事療養費の一般分食事療養費の計)), 食事療養費の一般分食事療養費の計)

                    ' Fields 117 to 124 are t5's (DIV 24) numbers.
                    JISYFDW(117, OUTCNT) = If(療養の給付一部負担金相当額3割 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額3割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額3割)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(療養の給付一部負担金相当額始期3割 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額始期3割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額始期3割)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(療養の給付一部負担金相当額終期3割 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期3割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期3割)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(療養の給付一部負担金相当額終期中途3割 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期中途3割)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期中途3割)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(食事療養費の一般分一部負担金相当額食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額食事療養費回数)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(食事療養費の一般分一部負担金相当額始期食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額始期食事療養費回数 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額始期食事療養費回数 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(食事療養費の一般分一部負担金相当額終期食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額終期食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額終期食事療養費回数)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(食事療養費の一般分一部負担金相当額終期中途食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額終期中途食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額終期中途食事療養費回数)).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(食事療養費の一般分一部負担金相当額の計) < 10, 食事療養費の一般分一部負担金相当額の計 & New String(" ", 10 - LenB(食事療養費の一般分一部負担金相当額の計)), 食事療養費の一般分一部負担金相当額の計)

                    ' Fields 125 to 132 are t6's (DIV 25) numbers, the last block this method
                    ' writes.
                    JISYFDW(125, OUTCNT) = If(療養の給付一部負担金相当額食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額食事療養費回数)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(療養の給付一部負担金相当額始期食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額始期食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額始期食事療養費回数)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(療養の給付一部負担金相当額終期食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期食事療養費回数)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(療養の給付一部負担金相当額終期中途食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期中途食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(療養の給付一部負担金相当額終期中途食事療養費回数)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(食事療養費の一般分一部負担金相当額標準負担額食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額食事療養費回数)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(食事療養費の一般分一部負担金相当額標準負担額始期食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額始期食事療養費回数 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額始期食事療養費回数 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(食事療養費の一般分一部負担金相当額標準負担額終期食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額終期食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額終期食事療養費回数)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(食事療養費の一般分一部負担金相当額標準負担額終期中途食事療養費回数 >= 0, "0" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額終期中途食事療養費回数)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(食事療養費の一般分一部負担金相当額標準負担額終期中途食事療養費回数)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' Wraps any failure, putting the method name in front of the message and keeping the
            ' original as InnerException. Rows appended before the failure stay in JISYFDW, and
            ' OUTCNT keeps its increments.
            Throw New Exception("DJOY07023F05 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one. Either reader may still be
            ' Nothing if a failure came before it was opened.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        ' Reached only when no exception occurred, including the case where the outer query
        ' returned no rows.
        DJOY07023F05 = True

    End Function

End Class
