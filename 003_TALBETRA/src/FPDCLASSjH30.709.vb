' Produces rows of a fixed-layout report file from table JISY08F41B, appending them to the
' class-level two-dimensional string array JISYFDW and counting them in OUTCNT. DJOY07046F03 first
' queries the DIV 10 row of each year, prefecture and insurer that passes the master-table
' filters. While that reader is still open, it runs a second query per row that fetches the rows
' with DIV 11 to 16 for the same key in one joined result. The totals row and the six band rows
' are formatted into fixed-width fields of one array column. ToSqlText2 and ToSqlDigits check and
' escape the caller's arguments before they are spliced into the first query.
Partial Public Class FPDCLASSjH30

    '2017/8/21 中止件数 コード追加
    Public Function DJOY07046F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        'JISY08F41B_04　被保険者台帳（後期種別単位)
        Dim jisydr01 As System.Data.Odbc.OdbcDataReader = Nothing    '年・年度単位 JISY08F41B
        ' Reader for the per-row band query. It is replaced on each outer row after the previous
        ' one is disposed, and the Finally block disposes whichever is left.
        Dim jisydr02 As System.Data.Odbc.OdbcDataReader = Nothing    '年・年度単位 JISY08F41B
        ' Outer query text. The year bounds and prefecture number pass through ToSqlText2 and
        ' ToSqlDigits while the text is built, which happens outside the Try. So a backslash, or
        ' an empty or non-digit code, throws ArgumentException before any database call, without
        ' the method-name prefix added in the Catch.
        Dim jisySQL As String = ""

        ' Per-row band query, rebuilt from empty for every outer row.
        Dim loSQL As String = ""

        '共通処理---------------------------------------------------

        '作成ファイル
        'JISYFDW

        'SQL文を組む-----------------------------------------------
        jisySQL = "Select "
        ' Columns come out under tb1_ aliases, which the loop reads by name. J0001 is copied as
        ' text, while J0011 to J0019 are formatted as signed numbers.
        jisySQL = jisySQL & " tb1.NENDO As tb1_NENDO"
        jisySQL = jisySQL & ", tb1.TCD As tb1_TCD"
        jisySQL = jisySQL & ", tb1.HCD As tb1_HCD"
        jisySQL = jisySQL & ", tb1.J0001 As tb1_J0001"
        jisySQL = jisySQL & ", tb1.J0011 As tb1_J0011"
        jisySQL = jisySQL & ", tb1.J0012 As tb1_J0012"
        jisySQL = jisySQL & ", tb1.J0013 As tb1_J0013"
        jisySQL = jisySQL & ", tb1.J0014 As tb1_J0014"
        jisySQL = jisySQL & ", tb1.J0015 As tb1_J0015"
        jisySQL = jisySQL & ", tb1.J0016 As tb1_J0016"
        jisySQL = jisySQL & ", tb1.J0017 As tb1_J0017"
        jisySQL = jisySQL & ", tb1.J0018 As tb1_J0018"
        jisySQL = jisySQL & ", tb1.J0019 As tb1_J0019"
        jisySQL = jisySQL & ", tb1.NENDO  As tb1_NENDO "
        jisySQL = jisySQL & ", tb1.TCD  As tb1_TCD "
        jisySQL = jisySQL & ", tb1.HCD  As tb1_HCD "

        ' Only the DIV 10 row is taken here; the DIV 11 to 16 rows of the same key are fetched per
        ' row by the second query.
        jisySQL = jisySQL & " from JISY08F41B As tb1 "

        ' An empty insurer number selects every insurer of the prefecture that exists in 保険者マスタ
        ' and has J_FPD = 1 in 報告マスタ. A row with no matching 報告マスタ entry compares as NULL and is
        ' dropped. HCD values 901 to 914 are excluded in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            jisySQL = jisySQL & " where " _
                    & " tb1.NENDO between '" & ToSqlText2(g開始年度) & "' and '" & ToSqlText2(g終了年度) & "' " _
                    & "  and  " _
                    & " tb1.TCD=" & ToSqlDigits(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " _
                    & " and  " _
                    & " tb1.DIV=10 " _
                    & "and  " _
                    & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                    & " tb1.HCD and TCD=tb1.TCD) " _
                    & " and  " _
                    & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and  " _
                    & " HCD=tb1.HCD)=1 " _
                    & "and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' With an insurer number given, the same filters apply plus HCD equal to that number,
            ' so only that insurer's rows come back. NENDO is compared as a quoted literal between
            ' the two year strings, so the bounds must be in the same text form as the stored
            ' NENDO values.
            jisySQL = jisySQL & " where " _
                    & " tb1.NENDO between '" & ToSqlText2(g開始年度) & "' and '" & ToSqlText2(g終了年度) & "' " _
                    & "  and  " _
                    & " tb1.TCD=" & ToSqlDigits(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " _
                    & "  and  " _
                    & " tb1.HCD=" & ToSqlDigits(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & " " _
                    & "  and  " _
                    & " tb1.DIV=10 " _
                    & "and  " _
                    & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                    & " tb1.HCD and TCD=tb1.TCD) " _
                    & " and  " _
                    & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                    & " and  " _
                    & " HCD=tb1.HCD)=1 " _
                    & "and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result is set to False here and to True only after the Try block. Since the Catch
        ' rethrows, a caller sees either True or an exception, never False.
        DJOY07046F03 = False

        Try

            ' dbj.ExecuteSql2 returns an open OdbcDataReader, which stays open across the whole
            ' loop, including while each per-row query runs.
            jisydr01 = dbj.ExecuteSql2(jisySQL)

            ' With no matching rows the loop is skipped, nothing is appended, OUTCNT is unchanged
            ' and the method still returns True.
            If jisydr01.HasRows = True Then
                ' One output record is appended per outer row, in the order the database returns
                ' them; the query has no ORDER BY.
                Do Until jisydr01.Read = False
                    '----------------------------------------------------------

                    Dim w南部処理年度 As Date
                    ' NENDO is read as a Date so the per-row query can compare it in one fixed
                    ' text form: four-digit year, two-digit month and two-digit day separated by
                    ' slashes.
                    w南部処理年度 = CType(jisydr01("tb1_NENDO"), Date)
                    loSQL = ""

                    '東西別処理を追加(西)
                    loSQL = loSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases are inner-joined on year, prefecture and insurer. If any one
                    ' of the six band rows is missing, the query returns no row at all and every
                    ' JJ slot keeps its start value.
                    loSQL = loSQL & " FROM JISY08F41B As t1,JISY08F41B As t2,JISY08F41B As t3,JISY08F41B As t4,JISY08F41B As t5,JISY08F41B As t6"
                    ' The key values of the current outer row go into the second query, with TCD
                    ' and HCD unquoted as read and NENDO quoted. Example: for an outer row with
                    ' TCD 13 and HCD 5, the tail becomes "AND t1.TCD=13 AND t1.HCD=5".
                    loSQL = loSQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & w南部処理年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jisydr01("tb1_TCD") & " AND t1.HCD=" & jisydr01("tb1_HCD")
                    ' SQL evaluates 01+10 as 11, so t1 to t6 take DIV 11 to 16 in turn. t1 feeds
                    ' the 東 fields, t2 西, t3 南, t4 北, t5 中 and t6 統計.
                    loSQL = loSQL & " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"
                    ' The reader from the previous outer row is disposed before being replaced; on
                    ' the first row it is still Nothing.
                    If jisydr02 IsNot Nothing Then jisydr02.Dispose()
                    ' Runs while jisydr01 still has rows pending.
                    jisydr02 = dbj.ExecuteSql2(loSQL)
                    ' JJ(60) has 61 slots, 0 to 60. Band n (t1 = 0 through t6 = 5) uses slots 10n
                    ' to 10n+9: offset 0 holds J0001 and offsets 1 to 9 hold J0011 to J0019. Slot
                    ' 60 is not used.
                    Dim JJ(60) As String
                    ' The listed indices are offsets 1 to 6, 8 and 9 of each band. They are set to
                    ' "0" so that a missing band row or a NULL amount still formats as zero.
                    ' Example: slot 23 is band t3 at offset 3, which is J0013.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        JJ(k) = "0"
                    Next
                    ' Only the first row of the joined result is read; with the key fixed to one
                    ' year, prefecture and insurer, that row carries all six bands.
                    If jisydr02.HasRows = True AndAlso jisydr02.Read() Then
                        ' A NULL column leaves its slot at the start value ("0" for an amount),
                        ' which is written as zero.
                        If IsDBNull(jisydr02("t1_J0001")) = False Then JJ(0) = CType(jisydr02("t1_J0001"), String)
                        ' Each t1 column goes to slot 0 plus its offset. In general a column goes
                        ' to 10 times its band number plus the offset, e.g. t2_J0015 to JJ(15) and
                        ' t6_J0019 to JJ(59). These indices must stay in step with the unpacking
                        ' lines below.
                        If IsDBNull(jisydr02("t1_J0011")) = False Then JJ(1) = CType(jisydr02("t1_J0011"), String)
                        If IsDBNull(jisydr02("t1_J0012")) = False Then JJ(2) = CType(jisydr02("t1_J0012"), String)
                        If IsDBNull(jisydr02("t1_J0013")) = False Then JJ(3) = CType(jisydr02("t1_J0013"), String)
                        If IsDBNull(jisydr02("t1_J0014")) = False Then JJ(4) = CType(jisydr02("t1_J0014"), String)
                        If IsDBNull(jisydr02("t1_J0015")) = False Then JJ(5) = CType(jisydr02("t1_J0015"), String)
                        If IsDBNull(jisydr02("t1_J0016")) = False Then JJ(6) = CType(jisydr02("t1_J0016"), String)
                        If IsDBNull(jisydr02("t1_J0017")) = False Then JJ(7) = CType(jisydr02("t1_J0017"), String)
                        If IsDBNull(jisydr02("t1_J0018")) = False Then JJ(8) = CType(jisydr02("t1_J0018"), String)
                        If IsDBNull(jisydr02("t1_J0019")) = False Then JJ(9) = CType(jisydr02("t1_J0019"), String)
                        ' t2 columns fill slots 10 to 19.
                        If IsDBNull(jisydr02("t2_J0001")) = False Then JJ(10) = CType(jisydr02("t2_J0001"), String)
                        If IsDBNull(jisydr02("t2_J0011")) = False Then JJ(11) = CType(jisydr02("t2_J0011"), String)
                        If IsDBNull(jisydr02("t2_J0012")) = False Then JJ(12) = CType(jisydr02("t2_J0012"), String)
                        If IsDBNull(jisydr02("t2_J0013")) = False Then JJ(13) = CType(jisydr02("t2_J0013"), String)
                        If IsDBNull(jisydr02("t2_J0014")) = False Then JJ(14) = CType(jisydr02("t2_J0014"), String)
                        If IsDBNull(jisydr02("t2_J0015")) = False Then JJ(15) = CType(jisydr02("t2_J0015"), String)
                        If IsDBNull(jisydr02("t2_J0016")) = False Then JJ(16) = CType(jisydr02("t2_J0016"), String)
                        If IsDBNull(jisydr02("t2_J0017")) = False Then JJ(17) = CType(jisydr02("t2_J0017"), String)
                        If IsDBNull(jisydr02("t2_J0018")) = False Then JJ(18) = CType(jisydr02("t2_J0018"), String)
                        If IsDBNull(jisydr02("t2_J0019")) = False Then JJ(19) = CType(jisydr02("t2_J0019"), String)
                        ' t3 columns fill slots 20 to 29.
                        If IsDBNull(jisydr02("t3_J0001")) = False Then JJ(20) = CType(jisydr02("t3_J0001"), String)
                        If IsDBNull(jisydr02("t3_J0011")) = False Then JJ(21) = CType(jisydr02("t3_J0011"), String)
                        If IsDBNull(jisydr02("t3_J0012")) = False Then JJ(22) = CType(jisydr02("t3_J0012"), String)
                        If IsDBNull(jisydr02("t3_J0013")) = False Then JJ(23) = CType(jisydr02("t3_J0013"), String)
                        If IsDBNull(jisydr02("t3_J0014")) = False Then JJ(24) = CType(jisydr02("t3_J0014"), String)
                        If IsDBNull(jisydr02("t3_J0015")) = False Then JJ(25) = CType(jisydr02("t3_J0015"), String)
                        If IsDBNull(jisydr02("t3_J0016")) = False Then JJ(26) = CType(jisydr02("t3_J0016"), String)
                        If IsDBNull(jisydr02("t3_J0017")) = False Then JJ(27) = CType(jisydr02("t3_J0017"), String)
                        If IsDBNull(jisydr02("t3_J0018")) = False Then JJ(28) = CType(jisydr02("t3_J0018"), String)
                        If IsDBNull(jisydr02("t3_J0019")) = False Then JJ(29) = CType(jisydr02("t3_J0019"), String)
                        ' t4 columns fill slots 30 to 39.
                        If IsDBNull(jisydr02("t4_J0001")) = False Then JJ(30) = CType(jisydr02("t4_J0001"), String)
                        If IsDBNull(jisydr02("t4_J0011")) = False Then JJ(31) = CType(jisydr02("t4_J0011"), String)
                        If IsDBNull(jisydr02("t4_J0012")) = False Then JJ(32) = CType(jisydr02("t4_J0012"), String)
                        If IsDBNull(jisydr02("t4_J0013")) = False Then JJ(33) = CType(jisydr02("t4_J0013"), String)
                        If IsDBNull(jisydr02("t4_J0014")) = False Then JJ(34) = CType(jisydr02("t4_J0014"), String)
                        If IsDBNull(jisydr02("t4_J0015")) = False Then JJ(35) = CType(jisydr02("t4_J0015"), String)
                        If IsDBNull(jisydr02("t4_J0016")) = False Then JJ(36) = CType(jisydr02("t4_J0016"), String)
                        If IsDBNull(jisydr02("t4_J0017")) = False Then JJ(37) = CType(jisydr02("t4_J0017"), String)
                        If IsDBNull(jisydr02("t4_J0018")) = False Then JJ(38) = CType(jisydr02("t4_J0018"), String)
                        If IsDBNull(jisydr02("t4_J0019")) = False Then JJ(39) = CType(jisydr02("t4_J0019"), String)
                        ' t5 columns fill slots 40 to 49.
                        If IsDBNull(jisydr02("t5_J0001")) = False Then JJ(40) = CType(jisydr02("t5_J0001"), String)
                        If IsDBNull(jisydr02("t5_J0011")) = False Then JJ(41) = CType(jisydr02("t5_J0011"), String)
                        If IsDBNull(jisydr02("t5_J0012")) = False Then JJ(42) = CType(jisydr02("t5_J0012"), String)
                        If IsDBNull(jisydr02("t5_J0013")) = False Then JJ(43) = CType(jisydr02("t5_J0013"), String)
                        If IsDBNull(jisydr02("t5_J0014")) = False Then JJ(44) = CType(jisydr02("t5_J0014"), String)
                        If IsDBNull(jisydr02("t5_J0015")) = False Then JJ(45) = CType(jisydr02("t5_J0015"), String)
                        If IsDBNull(jisydr02("t5_J0016")) = False Then JJ(46) = CType(jisydr02("t5_J0016"), String)
                        If IsDBNull(jisydr02("t5_J0017")) = False Then JJ(47) = CType(jisydr02("t5_J0017"), String)
                        If IsDBNull(jisydr02("t5_J0018")) = False Then JJ(48) = CType(jisydr02("t5_J0018"), String)
                        If IsDBNull(jisydr02("t5_J0019")) = False Then JJ(49) = CType(jisydr02("t5_J0019"), String)
                        ' t6 columns fill slots 50 to 59, which become the 統計 variables.
                        If IsDBNull(jisydr02("t6_J0001")) = False Then JJ(50) = CType(jisydr02("t6_J0001"), String)
                        If IsDBNull(jisydr02("t6_J0011")) = False Then JJ(51) = CType(jisydr02("t6_J0011"), String)
                        If IsDBNull(jisydr02("t6_J0012")) = False Then JJ(52) = CType(jisydr02("t6_J0012"), String)
                        If IsDBNull(jisydr02("t6_J0013")) = False Then JJ(53) = CType(jisydr02("t6_J0013"), String)
                        If IsDBNull(jisydr02("t6_J0014")) = False Then JJ(54) = CType(jisydr02("t6_J0014"), String)
                        If IsDBNull(jisydr02("t6_J0015")) = False Then JJ(55) = CType(jisydr02("t6_J0015"), String)
                        If IsDBNull(jisydr02("t6_J0016")) = False Then JJ(56) = CType(jisydr02("t6_J0016"), String)
                        If IsDBNull(jisydr02("t6_J0017")) = False Then JJ(57) = CType(jisydr02("t6_J0017"), String)
                        If IsDBNull(jisydr02("t6_J0018")) = False Then JJ(58) = CType(jisydr02("t6_J0018"), String)
                        If IsDBNull(jisydr02("t6_J0019")) = False Then JJ(59) = CType(jisydr02("t6_J0019"), String)
                    End If
                    ' Each of these lines unpacks one field for all six bands by stepping through
                    ' JJ in tens. This one takes offset 0 (J0001) from slots 0, 10, 20, 30, 40 and
                    ' 50.
                    Dim 東J04001 As String = JJ(0) : Dim 西J04001 As String = JJ(10) : Dim 南J04001 As String = JJ(20) : Dim 北J04001 As String = JJ(30) : Dim 中J04001 As String = JJ(40) : Dim 統計J04001 As String = JJ(50)
                    Dim 東J04011 As String = JJ(1) : Dim 西J04011 As String = JJ(11) : Dim 南J04011 As String = JJ(21) : Dim 北J04011 As String = JJ(31) : Dim 中J04011 As String = JJ(41) : Dim 統計J04011 As String = JJ(51)
                    Dim 東J04012 As String = JJ(2) : Dim 西J04012 As String = JJ(12) : Dim 南J04012 As String = JJ(22) : Dim 北J04012 As String = JJ(32) : Dim 中J04012 As String = JJ(42) : Dim 統計J04012 As String = JJ(52)
                    Dim 東J04013 As String = JJ(3) : Dim 西J04013 As String = JJ(13) : Dim 南J04013 As String = JJ(23) : Dim 北J04013 As String = JJ(33) : Dim 中J04013 As String = JJ(43) : Dim 統計J04013 As String = JJ(53)
                    ' Offset 4 (J0014) comes from slots 4, 14, 24, 34, 44 and 54.
                    Dim 東J04014 As String = JJ(4) : Dim 西J04014 As String = JJ(14) : Dim 南J04014 As String = JJ(24) : Dim 北J04014 As String = JJ(34) : Dim 中J04014 As String = JJ(44) : Dim 統計J04014 As String = JJ(54)
                    Dim 東J04015 As String = JJ(5) : Dim 西J04015 As String = JJ(15) : Dim 南J04015 As String = JJ(25) : Dim 北J04015 As String = JJ(35) : Dim 中J04015 As String = JJ(45) : Dim 統計J04015 As String = JJ(55)
                    Dim 東J04016 As String = JJ(6) : Dim 西J04016 As String = JJ(16) : Dim 南J04016 As String = JJ(26) : Dim 北J04016 As String = JJ(36) : Dim 中J04016 As String = JJ(46) : Dim 統計J04016 As String = JJ(56)
                    ' Offset 7 (J0017) comes from slots 7, 17, 27, 37, 47 and 57; these are the
                    ' values later scaled by 100000.
                    Dim 東J04017 As String = JJ(7) : Dim 西J04017 As String = JJ(17) : Dim 南J04017 As String = JJ(27) : Dim 北J04017 As String = JJ(37) : Dim 中J04017 As String = JJ(47) : Dim 統計J04017 As String = JJ(57)
                    Dim 東J04018 As String = JJ(8) : Dim 西J04018 As String = JJ(18) : Dim 南J04018 As String = JJ(28) : Dim 北J04018 As String = JJ(38) : Dim 中J04018 As String = JJ(48) : Dim 統計J04018 As String = JJ(58)
                    Dim 東J04019 As String = JJ(9) : Dim 西J04019 As String = JJ(19) : Dim 南J04019 As String = JJ(29) : Dim 北J04019 As String = JJ(39) : Dim 中J04019 As String = JJ(49) : Dim 統計J04019 As String = JJ(59)

                    '金額（実数）
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is not reset in this method, so each call appends after the records
                    ' already stored. ReDim Preserve can only grow the last dimension, so records
                    ' are columns and the 201 field rows (0 to 200) stay fixed. Fields not written
                    ' below stay Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Keeps only the last two digits of the year of NENDO, parsed again from its
                    ' string form.
                    JISYFDW(0, OUTCNT) = Date.Parse(CType(jisydr01("tb1_NENDO"), String)).ToString("yy")                    '年度
                    ' Val turns the code into a number and the format pads it. For example, TCD 7
                    ' gives "07", and HCD 12 with "000" gives "012".
                    JISYFDW(1, OUTCNT) = Val(CType(jisydr01("tb1_TCD"), Object)).ToString("00")                             '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(CType(jisydr01("tb1_HCD"), Object)).ToString("000")                            '保険者番号
                    ' Fixed value for every record.
                    JISYFDW(3, OUTCNT) = "03"                                                               '文書番号
                    ' Taken from the machine clock at run time, so the same data produces a
                    ' different value here on different days.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")                                 '作成年月日
                    ' Refer2 is asked for DIV of the matching 保険者マスタ row. Val turns whatever comes
                    ' back into a number (0 for text not starting with a digit), and "0" prints it
                    ' with no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jisydr01("tb1_HCD") & " and TCD=" & jisydr01("tb1_TCD"))).ToString("0")                    '作成機関コード（保険者番号）
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                       'ブランク（条例適用区分を含む）
                    ' J0001 is padded on the right with spaces to a width of 10, as measured by
                    ' LenB; a value already 10 or wider is kept whole, not cut. Example: a text
                    ' whose LenB is 4 gets 6 spaces.
                    JISYFDW(47, OUTCNT) = If(LenB(CType(jisydr01("tb1_J0001"), String)) < 10, jisydr01("tb1_J0001") & New String(" "c, 10 - LenB(CType(jisydr01("tb1_J0001"), String))), jisydr01("tb1_J0001"))          '合計欄
                    ' Each amount becomes a sign character plus 12 digits: "0" for zero or above,
                    ' "-" below zero, then the absolute value zero-padded. Examples: 123 gives
                    ' "0000000000123" and -45 gives "-000000000045". A fractional part is rounded
                    ' to a whole number by the format.
                    JISYFDW(77, OUTCNT) = If(jisydr01("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0011"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0011"), String))).ToString("000000000000"))          '計件数
                    JISYFDW(78, OUTCNT) = If(jisydr01("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0012"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0012"), String))).ToString("000000000000"))          '喪失_中高齢
                    JISYFDW(79, OUTCNT) = If(jisydr01("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0013"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0013"), String))).ToString("000000000000"))          '喪失_その他
                    JISYFDW(80, OUTCNT) = If(jisydr01("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0014"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0014"), String))).ToString("000000000000"))          '中止_中高齢
                    JISYFDW(81, OUTCNT) = If(jisydr01("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0015"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0015"), String))).ToString("000000000000"))          '中止_その他
                    JISYFDW(82, OUTCNT) = If(jisydr01("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0016"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0016"), String))).ToString("000000000000"))          '（再）増件数
                    ' J0017 is scaled by 100000 before formatting, so five decimal places survive
                    ' as digits: 1.5 becomes 150000 and then "0000000150000".
                    JISYFDW(83, OUTCNT) = If(jisydr01("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0017") * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0017") * 100000, String))).ToString("000000000000"))          '1件当り給付費
                    ' Fields 77 to 85 hold the totals row's J0011 to J0019 in order.
                    JISYFDW(84, OUTCNT) = If(jisydr01("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0018"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0018"), String))).ToString("000000000000"))          '給付費（計）
                    JISYFDW(85, OUTCNT) = If(jisydr01("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0019"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jisydr01("tb1_J0019"), String))).ToString("000000000000"))          '療養諸費（計）
                    '昭和24年4月2日～昭和31年4月1日
                    JISYFDW(48, OUTCNT) = If(LenB(東J04001) < 10, 東J04001 & New String(" "c, 10 - LenB(東J04001)), 東J04001)                  '合計欄（東）
                    ' Band fields follow the same layout as the totals. The text labels go to 48
                    ' to 53, one per band, and the nine amounts of band n (東 = 0 through 統計 = 5)
                    ' go to 86 + 9n through 94 + 9n. The band values are strings, and the
                    ' comparison with 0 converts them to numbers, so the preset "0" takes the "0"
                    ' branch and becomes "0000000000000".
                    JISYFDW(86, OUTCNT) = If(東J04011 >= 0, "0" & Math.Abs(Decimal.Parse(東J04011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04011)).ToString("000000000000"))                  '計件数  （東）
                    JISYFDW(87, OUTCNT) = If(東J04012 >= 0, "0" & Math.Abs(Decimal.Parse(東J04012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04012)).ToString("000000000000"))                  '喪失_中高齢（東）
                    JISYFDW(88, OUTCNT) = If(東J04013 >= 0, "0" & Math.Abs(Decimal.Parse(東J04013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04013)).ToString("000000000000"))                  '喪失_その他（東）
                    JISYFDW(89, OUTCNT) = If(東J04014 >= 0, "0" & Math.Abs(Decimal.Parse(東J04014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04014)).ToString("000000000000"))                  '中止_中高齢（東）
                    JISYFDW(90, OUTCNT) = If(東J04015 >= 0, "0" & Math.Abs(Decimal.Parse(東J04015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04015)).ToString("000000000000"))                  '中止_その他（東）
                    JISYFDW(91, OUTCNT) = If(東J04016 >= 0, "0" & Math.Abs(Decimal.Parse(東J04016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04016)).ToString("000000000000"))                  '（再）増件数（東）
                    ' Multiplying the string by 100000 yields a number, which is converted back to
                    ' text for Decimal.Parse. For example, "0.25" becomes 25000 and then
                    ' "0000000025000".
                    JISYFDW(92, OUTCNT) = If(東J04017 >= 0, "0" & Math.Abs(Decimal.Parse(東J04017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04017 * 100000)).ToString("000000000000"))          '1件当り給付費（東）
                    JISYFDW(93, OUTCNT) = If(東J04018 >= 0, "0" & Math.Abs(Decimal.Parse(東J04018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04018)).ToString("000000000000"))                  '給付費（計）（東）
                    JISYFDW(94, OUTCNT) = If(東J04019 >= 0, "0" & Math.Abs(Decimal.Parse(東J04019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(東J04019)).ToString("000000000000"))                  '療養諸費（計）（東）
                    '昭和31年4月2日～昭和36年4月1日
                    JISYFDW(49, OUTCNT) = If(LenB(西J04001) < 10, 西J04001 & New String(" "c, 10 - LenB(西J04001)), 西J04001)                  '合計欄（西）
                    ' 西 band: label at 49, amounts at 95 to 103.
                    JISYFDW(95, OUTCNT) = If(西J04011 >= 0, "0" & Math.Abs(Decimal.Parse(西J04011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04011)).ToString("000000000000"))                  '計件数（西）
                    JISYFDW(96, OUTCNT) = If(西J04012 >= 0, "0" & Math.Abs(Decimal.Parse(西J04012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04012)).ToString("000000000000"))                  '喪失_中高齢（西）
                    JISYFDW(97, OUTCNT) = If(西J04013 >= 0, "0" & Math.Abs(Decimal.Parse(西J04013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04013)).ToString("000000000000"))                  '喪失_その他（西）
                    JISYFDW(98, OUTCNT) = If(西J04014 >= 0, "0" & Math.Abs(Decimal.Parse(西J04014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04014)).ToString("000000000000"))                  '中止_中高齢（西）
                    JISYFDW(99, OUTCNT) = If(西J04015 >= 0, "0" & Math.Abs(Decimal.Parse(西J04015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04015)).ToString("000000000000"))                  '中止_その他（西）
                    JISYFDW(100, OUTCNT) = If(西J04016 >= 0, "0" & Math.Abs(Decimal.Parse(西J04016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04016)).ToString("000000000000"))                  '（再）増件数（西）
                    JISYFDW(101, OUTCNT) = If(西J04017 >= 0, "0" & Math.Abs(Decimal.Parse(西J04017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04017 * 100000)).ToString("000000000000"))          '1件当り給付費（西）
                    JISYFDW(102, OUTCNT) = If(西J04018 >= 0, "0" & Math.Abs(Decimal.Parse(西J04018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04018)).ToString("000000000000"))                  '給付費（計）（西）
                    JISYFDW(103, OUTCNT) = If(西J04019 >= 0, "0" & Math.Abs(Decimal.Parse(西J04019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(西J04019)).ToString("000000000000"))                  '療養諸費（計）（西）
                    '昭和36年4月2日～平成8年4月1日
                    JISYFDW(50, OUTCNT) = If(LenB(南J04001) < 10, 南J04001 & New String(" "c, 10 - LenB(南J04001)), 南J04001)                  '合計欄（南）
                    ' 南 band: label at 50, amounts at 104 to 112.
                    JISYFDW(104, OUTCNT) = If(南J04011 >= 0, "0" & Math.Abs(Decimal.Parse(南J04011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04011)).ToString("000000000000"))                  '計件数  （南）
                    JISYFDW(105, OUTCNT) = If(南J04012 >= 0, "0" & Math.Abs(Decimal.Parse(南J04012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04012)).ToString("000000000000"))                  '喪失_中高齢（南）
                    JISYFDW(106, OUTCNT) = If(南J04013 >= 0, "0" & Math.Abs(Decimal.Parse(南J04013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04013)).ToString("000000000000"))                  '喪失_その他（南）
                    JISYFDW(107, OUTCNT) = If(南J04014 >= 0, "0" & Math.Abs(Decimal.Parse(南J04014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04014)).ToString("000000000000"))                  '中止_中高齢（南）
                    JISYFDW(108, OUTCNT) = If(南J04015 >= 0, "0" & Math.Abs(Decimal.Parse(南J04015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04015)).ToString("000000000000"))                  '中止_その他（南）
                    JISYFDW(109, OUTCNT) = If(南J04016 >= 0, "0" & Math.Abs(Decimal.Parse(南J04016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04016)).ToString("000000000000"))                  '（再）増件数（南）
                    JISYFDW(110, OUTCNT) = If(南J04017 >= 0, "0" & Math.Abs(Decimal.Parse(南J04017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04017 * 100000)).ToString("000000000000"))          '1件当り給付費（南）
                    JISYFDW(111, OUTCNT) = If(南J04018 >= 0, "0" & Math.Abs(Decimal.Parse(南J04018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04018)).ToString("000000000000"))                  '給付費（計）（南）
                    JISYFDW(112, OUTCNT) = If(南J04019 >= 0, "0" & Math.Abs(Decimal.Parse(南J04019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(南J04019)).ToString("000000000000"))                  '療養諸費（計）（南）
                    '平成8年4月2日～平成20年4月1日
                    JISYFDW(51, OUTCNT) = If(LenB(北J04001) < 10, 北J04001 & New String(" "c, 10 - LenB(北J04001)), 北J04001)                  '合計欄（北）
                    ' 北 band: label at 51, amounts at 113 to 121.
                    JISYFDW(113, OUTCNT) = If(北J04011 >= 0, "0" & Math.Abs(Decimal.Parse(北J04011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04011)).ToString("000000000000"))                  '計件数  （北）
                    JISYFDW(114, OUTCNT) = If(北J04012 >= 0, "0" & Math.Abs(Decimal.Parse(北J04012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04012)).ToString("000000000000"))                  '喪失_中高齢（北）
                    JISYFDW(115, OUTCNT) = If(北J04013 >= 0, "0" & Math.Abs(Decimal.Parse(北J04013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04013)).ToString("000000000000"))                  '喪失_その他（北）
                    JISYFDW(116, OUTCNT) = If(北J04014 >= 0, "0" & Math.Abs(Decimal.Parse(北J04014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04014)).ToString("000000000000"))                  '中止_中高齢（北）
                    JISYFDW(117, OUTCNT) = If(北J04015 >= 0, "0" & Math.Abs(Decimal.Parse(北J04015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04015)).ToString("000000000000"))                  '中止_その他（北）
                    JISYFDW(118, OUTCNT) = If(北J04016 >= 0, "0" & Math.Abs(Decimal.Parse(北J04016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04016)).ToString("000000000000"))                  '（再）増件数（北）
                    JISYFDW(119, OUTCNT) = If(北J04017 >= 0, "0" & Math.Abs(Decimal.Parse(北J04017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04017 * 100000)).ToString("000000000000"))          '1件当り給付費（北）
                    JISYFDW(120, OUTCNT) = If(北J04018 >= 0, "0" & Math.Abs(Decimal.Parse(北J04018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04018)).ToString("000000000000"))                  '給付費（計）（北）
                    JISYFDW(121, OUTCNT) = If(北J04019 >= 0, "0" & Math.Abs(Decimal.Parse(北J04019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(北J04019)).ToString("000000000000"))                  '療養諸費（計）（北）
                    '平成20年4月2日以降
                    JISYFDW(52, OUTCNT) = If(LenB(中J04001) < 10, 中J04001 & New String(" "c, 10 - LenB(中J04001)), 中J04001)                  '合計欄（中）
                    ' 中 band: label at 52, amounts at 122 to 130.
                    JISYFDW(122, OUTCNT) = If(中J04011 >= 0, "0" & Math.Abs(Decimal.Parse(中J04011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04011)).ToString("000000000000"))                  '計件数  （中）
                    JISYFDW(123, OUTCNT) = If(中J04012 >= 0, "0" & Math.Abs(Decimal.Parse(中J04012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04012)).ToString("000000000000"))                  '喪失_中高齢（中）
                    JISYFDW(124, OUTCNT) = If(中J04013 >= 0, "0" & Math.Abs(Decimal.Parse(中J04013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04013)).ToString("000000000000"))                  '喪失_その他（中）
                    JISYFDW(125, OUTCNT) = If(中J04014 >= 0, "0" & Math.Abs(Decimal.Parse(中J04014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04014)).ToString("000000000000"))                  '中止_中高齢（中）
                    JISYFDW(126, OUTCNT) = If(中J04015 >= 0, "0" & Math.Abs(Decimal.Parse(中J04015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04015)).ToString("000000000000"))                  '中止_その他（中）
                    JISYFDW(127, OUTCNT) = If(中J04016 >= 0, "0" & Math.Abs(Decimal.Parse(中J04016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04016)).ToString("000000000000"))                  '（再）増件数（中）
                    JISYFDW(128, OUTCNT) = If(中J04017 >= 0, "0" & Math.Abs(Decimal.Parse(中J04017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04017 * 100000)).ToString("000000000000"))          '1件当り給付費（中）
                    JISYFDW(129, OUTCNT) = If(中J04018 >= 0, "0" & Math.Abs(Decimal.Parse(中J04018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04018)).ToString("000000000000"))                  '給付費（計）（中）
                    JISYFDW(130, OUTCNT) = If(中J04019 >= 0, "0" & Math.Abs(Decimal.Parse(中J04019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(中J04019)).ToString("000000000000"))                  '療養諸費（計）（中）
                    '統計
                    JISYFDW(53, OUTCNT) = If(LenB(統計J04001) < 10, 統計J04001 & New String(" "c, 10 - LenB(統計J04001)), 統計J04001)                  '合計欄（統計）
                    ' 統計 band: label at 53, amounts at 131 to 139. Field 139 is the highest this
                    ' method writes, so rows 140 to 200 of the column are not set here.
                    JISYFDW(131, OUTCNT) = If(統計J04011 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04011)).ToString("000000000000"))                  '計件数  （統）
                    JISYFDW(132, OUTCNT) = If(統計J04012 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04012)).ToString("000000000000"))                  '喪失_中高齢（統）
                    JISYFDW(133, OUTCNT) = If(統計J04013 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04013)).ToString("000000000000"))                  '喪失_その他（統）
                    JISYFDW(134, OUTCNT) = If(統計J04014 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04014)).ToString("000000000000"))                  '中止_中高齢（統）
                    JISYFDW(135, OUTCNT) = If(統計J04015 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04015)).ToString("000000000000"))                  '中止_その他（統）
                    JISYFDW(136, OUTCNT) = If(統計J04016 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04016)).ToString("000000000000"))                  '（再）増件数（統）
                    JISYFDW(137, OUTCNT) = If(統計J04017 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04017 * 100000)).ToString("000000000000"))          '1件当り給付費（統）
                    JISYFDW(138, OUTCNT) = If(統計J04018 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04018)).ToString("000000000000"))                  '給付費（計）（統）
                    JISYFDW(139, OUTCNT) = If(統計J04019 >= 0, "0" & Math.Abs(Decimal.Parse(統計J04019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(統計J04019)).ToString("000000000000"))                  '療養諸費（計）（統）


                    '----------------------
                Loop
            End If

        Catch ex As Exception
            ' Any failure inside the Try, whether from a query, a cast or a parse, is rethrown
            ' with the method name before the message and the original as inner exception. Records
            ' appended before the failure stay in JISYFDW, and OUTCNT has already been raised for
            ' the record being built.
            Throw New Exception("DJOY07046F03 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure; the inner reader is disposed first, then the outer
            ' one.
            If jisydr02 IsNot Nothing Then jisydr02.Dispose()
            If IsNothing(jisydr01) = False Then jisydr01.Dispose()
        End Try

        ' Reached only when the loop has completed without an exception.
        DJOY07046F03 = True

    End Function

    ''' <summary>
    ''' Makes a string usable inside a single-quoted SQL literal. Nothing becomes "", a backslash
    ''' anywhere throws ArgumentException, and each single quote is doubled. Example: "A'B" returns
    ''' "A''B".
    ''' </summary>
    Private Shared Function ToSqlText2(ByVal value As String) As String
        If value Is Nothing Then Return ""
        ' A backslash is refused rather than escaped, so none reaches the literal.
        If value.IndexOf("\"c) >= 0 Then
            Throw New ArgumentException("Invalid character in value.")
        End If
        ' Doubling keeps a quote inside the literal instead of ending it.
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Checks that a code is a non-empty run of ASCII digits before it is spliced unquoted into
    ''' SQL; any other input throws ArgumentException.
    ''' </summary>
    Private Shared Function ToSqlDigits(ByVal value As String) As String
        ' Nothing becomes "", and surrounding whitespace is trimmed for the check, so Nothing, ""
        ' and "  " all fail at the length test.
        Dim t As String = If(value, "").Trim()
        If t.Length = 0 Then
            Throw New ArgumentException("Numeric code expected.")
        End If
        ' Each character must lie between "0" and "9", so a sign, decimal point, inner space or
        ' full-width digit throws. Example: "13" passes, while "1 3" and "-1" throw.
        For Each c As Char In t
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("Numeric code expected.")
            End If
        Next
        ' The argument is returned as given rather than the trimmed copy, so " 13 " passes the
        ' check and reaches the SQL with its spaces beside the number.
        Return value
    End Function

End Class
