' Builds fixed-layout output rows from JISY09F41 figures for a range of fiscal years, one
' prefecture and optionally one insurer. Each row is appended to the shared JISYFDW array, and the
' shared OUTCNT counter is advanced. DJOY0804F03 first reads the qualifying DIV 10 rows. For each
' one it runs a second query that fetches the DIV 11 to 16 rows with the same NENDO, TCD and HCD.
' The J columns of all seven rows then become text fields: J0001 as space-padded codes, and J0011
' to J0019 as signed thirteen-character numbers. Rows from earlier calls stay in the array, and
' new rows follow them.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math


Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' The year bounds are compared as quoted literals with BETWEEN. The prefecture and insurer
    ''' numbers pass through Val, so they always enter the SQL as plain numbers. The function
    ''' returns only True: any failure inside the Try leaves as a wrapped exception, so the False
    ''' set before the Try never reaches a caller.
    ''' </summary>
    Public Function DJOY0804F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SQL1 As String
        Dim SQL2 As String
        ' RD walks the qualifying DIV 10 rows. RD2 holds the per-row category query and is
        ' replaced on each pass. Both are disposed in the Finally block, whether the loop ends
        ' normally or by an error.
        Dim RD As System.Data.Odbc.OdbcDataReader = Nothing
        Dim RD2 As System.Data.Odbc.OdbcDataReader = Nothing
        SQL1 = ""
        SQL2 = ""

        SQL1 = "Select "

        ' The aliases chosen here are the names the loop reads back through RD(...), so renaming
        ' an alias needs a matching change in every lookup below.
        SQL1 = SQL1 & " tb1.NENDO As tb1_NENDO"
        SQL1 = SQL1 & ", tb1.TCD As tb1_TCD"
        SQL1 = SQL1 & ", tb1.HCD As tb1_HCD"
        SQL1 = SQL1 & ", tb1.J0001 As tb1_J0001"
        SQL1 = SQL1 & ", tb1.J0011 As tb1_J0011"
        SQL1 = SQL1 & ", tb1.J0012 As tb1_J0012"
        SQL1 = SQL1 & ", tb1.J0013 As tb1_J0013"
        SQL1 = SQL1 & ", tb1.J0014 As tb1_J0014"
        SQL1 = SQL1 & ", tb1.J0015 As tb1_J0015"
        SQL1 = SQL1 & ", tb1.J0016 As tb1_J0016"
        SQL1 = SQL1 & ", tb1.J0017 As tb1_J0017"
        SQL1 = SQL1 & ", tb1.J0018 As tb1_J0018"
        SQL1 = SQL1 & ", tb1.J0019 As tb1_J0019"
        SQL1 = SQL1 & ", tb1.NENDO " & " As tb1_NENDO "
        SQL1 = SQL1 & ", tb1.TCD " & " As tb1_TCD "
        SQL1 = SQL1 & ", tb1.HCD " & " As tb1_HCD "
        ' Only JISY09F41 is read here; the insurer and report masters appear in the WHERE clause
        ' as conditions and contribute no columns.
        SQL1 = SQL1 & " from JISY09F41 As tb1 "

        ' An empty insurer number selects every qualifying insurer of the prefecture. Doubling
        ' apostrophes keeps a quote in the year text from ending the literal early. Val turns "13"
        ' into 13 and "" into 0. The EXISTS clause requires an insurer-master row with the same
        ' HCD and TCD. The report-master subquery must yield 1: a missing row gives NULL and the
        ' pair is dropped. HCD 901 to 914 are always excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL1 = SQL1 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "  and   tb1.DIV=10" & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The filters are the same, plus an exact HCD match. The insurer number is also
            ' reduced by Val, so "012" is matched as 12.
            SQL1 = SQL1 & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "   and   tb1.DIV=10" & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The result is preset before any database work starts. The only path past the Try ends by
        ' setting it to True.
        DJOY0804F03 = False
        Try
            ' The reader from dbj.ExecuteSql2 is walked once from start to end. An empty result
            ' appends nothing, and the function still returns True.
            RD = dbj.ExecuteSql2(SQL1)
            If RD.HasRows Then
                ' Each outer row produces exactly one output row, even when the category query for
                ' it returns nothing.
                While RD.Read
                    ' NENDO is held as a Date so it can be rewritten as a yyyy/MM/dd literal for
                    ' the category query.
                    Dim w年度 As Date = RD("tb1_NENDO")
                    SQL2 = ""
                    ' Six aliases of the same table, t1 to t6, bring one category row each into a
                    ' single result row. Their J columns get prefixed names, so the reads below
                    ' can tell them apart.
                    SQL2 = SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQL2 = SQL2 & " FROM JISY09F41 As t1,JISY09F41 As t2,JISY09F41 As t3,JISY09F41 As t4,JISY09F41 As t5,JISY09F41 As t6"
                    ' All six copies are tied to the NENDO, TCD and HCD of the current outer row.
                    ' TCD and HCD are taken as read from RD, and the year comes from the Date held
                    ' above.
                    SQL2 = SQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & w年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & RD("tb1_TCD") & " AND t1.HCD=" & RD("tb1_HCD")
                    ' The sums 01+10 to 06+10 evaluate to 11 to 16, so copy tk is the row with DIV
                    ' 10+k. This is an inner join: if the row for any one of DIV 11 to 16 is
                    ' missing, the whole result is empty, not only that category.
                    SQL2 = SQL2 & " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"
                    ' The reader from the previous pass is disposed before a new one is assigned,
                    ' so at most one category reader is open at a time.
                    If RD2 IsNot Nothing Then RD2.Dispose()
                    RD2 = dbj.ExecuteSql2(SQL2)

                    ' Slots are filled as ten columns per category. Category k (1 to 6) takes
                    ' t(10*(k-1)) to t(10*(k-1)+9), in the order J0001, J0011 to J0019. If the
                    ' join returns no row, or a column is NULL, that slot keeps its start value
                    ' ("0" for the amounts).
                    Dim t(60) As String
                    ' The list sets every slot except the J0001 slots (indices 0, 10 to 50) and
                    ' the J0017 slots (indices ending in 7). Those slots, and index 60, stay
                    ' Nothing unless the query supplies a value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        t(k) = "0"
                    Next
                    ' Only the first row of the category query is read. The join keys are the same
                    ' for all six copies, so the loop treats that row as the complete set for this
                    ' NENDO, TCD and HCD.
                    If RD2.HasRows = True Then
                        RD2.Read()
                        ' A NULL column is skipped rather than assigned, because converting DBNull
                        ' to String raises an error. Every other value is converted to text on
                        ' assignment.
                        If IsDBNull(RD2("t1_J0001")) = False Then t(0) = RD2("t1_J0001")
                        If IsDBNull(RD2("t1_J0011")) = False Then t(1) = RD2("t1_J0011")
                        If IsDBNull(RD2("t1_J0012")) = False Then t(2) = RD2("t1_J0012")
                        If IsDBNull(RD2("t1_J0013")) = False Then t(3) = RD2("t1_J0013")
                        If IsDBNull(RD2("t1_J0014")) = False Then t(4) = RD2("t1_J0014")
                        If IsDBNull(RD2("t1_J0015")) = False Then t(5) = RD2("t1_J0015")
                        If IsDBNull(RD2("t1_J0016")) = False Then t(6) = RD2("t1_J0016")
                        If IsDBNull(RD2("t1_J0017")) = False Then t(7) = RD2("t1_J0017")
                        If IsDBNull(RD2("t1_J0018")) = False Then t(8) = RD2("t1_J0018")
                        If IsDBNull(RD2("t1_J0019")) = False Then t(9) = RD2("t1_J0019")
                        If IsDBNull(RD2("t2_J0001")) = False Then t(10) = RD2("t2_J0001")
                        If IsDBNull(RD2("t2_J0011")) = False Then t(11) = RD2("t2_J0011")
                        If IsDBNull(RD2("t2_J0012")) = False Then t(12) = RD2("t2_J0012")
                        If IsDBNull(RD2("t2_J0013")) = False Then t(13) = RD2("t2_J0013")
                        If IsDBNull(RD2("t2_J0014")) = False Then t(14) = RD2("t2_J0014")
                        If IsDBNull(RD2("t2_J0015")) = False Then t(15) = RD2("t2_J0015")
                        If IsDBNull(RD2("t2_J0016")) = False Then t(16) = RD2("t2_J0016")
                        If IsDBNull(RD2("t2_J0017")) = False Then t(17) = RD2("t2_J0017")
                        If IsDBNull(RD2("t2_J0018")) = False Then t(18) = RD2("t2_J0018")
                        If IsDBNull(RD2("t2_J0019")) = False Then t(19) = RD2("t2_J0019")
                        If IsDBNull(RD2("t3_J0001")) = False Then t(20) = RD2("t3_J0001")
                        If IsDBNull(RD2("t3_J0011")) = False Then t(21) = RD2("t3_J0011")
                        If IsDBNull(RD2("t3_J0012")) = False Then t(22) = RD2("t3_J0012")
                        If IsDBNull(RD2("t3_J0013")) = False Then t(23) = RD2("t3_J0013")
                        If IsDBNull(RD2("t3_J0014")) = False Then t(24) = RD2("t3_J0014")
                        If IsDBNull(RD2("t3_J0015")) = False Then t(25) = RD2("t3_J0015")
                        If IsDBNull(RD2("t3_J0016")) = False Then t(26) = RD2("t3_J0016")
                        If IsDBNull(RD2("t3_J0017")) = False Then t(27) = RD2("t3_J0017")
                        If IsDBNull(RD2("t3_J0018")) = False Then t(28) = RD2("t3_J0018")
                        If IsDBNull(RD2("t3_J0019")) = False Then t(29) = RD2("t3_J0019")
                        If IsDBNull(RD2("t4_J0001")) = False Then t(30) = RD2("t4_J0001")
                        If IsDBNull(RD2("t4_J0011")) = False Then t(31) = RD2("t4_J0011")
                        If IsDBNull(RD2("t4_J0012")) = False Then t(32) = RD2("t4_J0012")
                        If IsDBNull(RD2("t4_J0013")) = False Then t(33) = RD2("t4_J0013")
                        If IsDBNull(RD2("t4_J0014")) = False Then t(34) = RD2("t4_J0014")
                        If IsDBNull(RD2("t4_J0015")) = False Then t(35) = RD2("t4_J0015")
                        If IsDBNull(RD2("t4_J0016")) = False Then t(36) = RD2("t4_J0016")
                        If IsDBNull(RD2("t4_J0017")) = False Then t(37) = RD2("t4_J0017")
                        If IsDBNull(RD2("t4_J0018")) = False Then t(38) = RD2("t4_J0018")
                        If IsDBNull(RD2("t4_J0019")) = False Then t(39) = RD2("t4_J0019")
                        If IsDBNull(RD2("t5_J0001")) = False Then t(40) = RD2("t5_J0001")
                        If IsDBNull(RD2("t5_J0011")) = False Then t(41) = RD2("t5_J0011")
                        If IsDBNull(RD2("t5_J0012")) = False Then t(42) = RD2("t5_J0012")
                        If IsDBNull(RD2("t5_J0013")) = False Then t(43) = RD2("t5_J0013")
                        If IsDBNull(RD2("t5_J0014")) = False Then t(44) = RD2("t5_J0014")
                        If IsDBNull(RD2("t5_J0015")) = False Then t(45) = RD2("t5_J0015")
                        If IsDBNull(RD2("t5_J0016")) = False Then t(46) = RD2("t5_J0016")
                        If IsDBNull(RD2("t5_J0017")) = False Then t(47) = RD2("t5_J0017")
                        If IsDBNull(RD2("t5_J0018")) = False Then t(48) = RD2("t5_J0018")
                        If IsDBNull(RD2("t5_J0019")) = False Then t(49) = RD2("t5_J0019")
                        If IsDBNull(RD2("t6_J0001")) = False Then t(50) = RD2("t6_J0001")
                        If IsDBNull(RD2("t6_J0011")) = False Then t(51) = RD2("t6_J0011")
                        If IsDBNull(RD2("t6_J0012")) = False Then t(52) = RD2("t6_J0012")
                        If IsDBNull(RD2("t6_J0013")) = False Then t(53) = RD2("t6_J0013")
                        If IsDBNull(RD2("t6_J0014")) = False Then t(54) = RD2("t6_J0014")
                        If IsDBNull(RD2("t6_J0015")) = False Then t(55) = RD2("t6_J0015")
                        If IsDBNull(RD2("t6_J0016")) = False Then t(56) = RD2("t6_J0016")
                        If IsDBNull(RD2("t6_J0017")) = False Then t(57) = RD2("t6_J0017")
                        If IsDBNull(RD2("t6_J0018")) = False Then t(58) = RD2("t6_J0018")
                        If IsDBNull(RD2("t6_J0019")) = False Then t(59) = RD2("t6_J0019")
                    End If
                    ' The slots are regrouped column-first. For column position j (0 for J0001,
                    ' then 1 to 9 for J0011 to J0019) and category k (1 to 6), tN is t(10*(k-1)+j)
                    ' with N = 6*j + k. For example, t43 has j = 7 and k = 1, so it is t(7),
                    ' category 1's J0017; t60 is t(59), category 6's J0019.
                    Dim t1 As String = t(0)
                    Dim t2 As String = t(10)
                    Dim t3 As String = t(20)
                    Dim t4 As String = t(30)
                    Dim t5 As String = t(40)
                    Dim t6 As String = t(50)
                    Dim t7 As String = t(1)
                    Dim t8 As String = t(11)
                    Dim t9 As String = t(21)
                    Dim t10 As String = t(31)
                    Dim t11 As String = t(41)
                    Dim t12 As String = t(51)
                    Dim t13 As String = t(2)
                    Dim t14 As String = t(12)
                    Dim t15 As String = t(22)
                    Dim t16 As String = t(32)
                    Dim t17 As String = t(42)
                    Dim t18 As String = t(52)
                    Dim t19 As String = t(3)
                    Dim t20 As String = t(13)
                    Dim t21 As String = t(23)
                    Dim t22 As String = t(33)
                    Dim t23 As String = t(43)
                    Dim t24 As String = t(53)
                    Dim t25 As String = t(4)
                    Dim t26 As String = t(14)
                    Dim t27 As String = t(24)
                    Dim t28 As String = t(34)
                    Dim t29 As String = t(44)
                    Dim t30 As String = t(54)
                    Dim t31 As String = t(5)
                    Dim t32 As String = t(15)
                    Dim t33 As String = t(25)
                    Dim t34 As String = t(35)
                    Dim t35 As String = t(45)
                    Dim t36 As String = t(55)
                    Dim t37 As String = t(6)
                    Dim t38 As String = t(16)
                    Dim t39 As String = t(26)
                    Dim t40 As String = t(36)
                    Dim t41 As String = t(46)
                    Dim t42 As String = t(56)
                    Dim t43 As String = t(7)
                    Dim t44 As String = t(17)
                    Dim t45 As String = t(27)
                    Dim t46 As String = t(37)
                    Dim t47 As String = t(47)
                    Dim t48 As String = t(57)
                    Dim t49 As String = t(8)
                    Dim t50 As String = t(18)
                    Dim t51 As String = t(28)
                    Dim t52 As String = t(38)
                    Dim t53 As String = t(48)
                    Dim t54 As String = t(58)
                    Dim t55 As String = t(9)
                    Dim t56 As String = t(19)
                    Dim t57 As String = t(29)
                    Dim t58 As String = t(39)
                    Dim t59 As String = t(49)
                    Dim t60 As String = t(59)

                    ' OUTCNT is raised before the row is written. If it starts at 0, the first row
                    ' lands in column 1, and column 0 is never written by this method.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may resize only the last dimension. The field index therefore
                    ' sits in the first dimension, fixed at 0 to 200, and the row number grows in
                    ' the second. A different first bound would fail once the array already holds
                    ' rows.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO. The value is parsed again from its
                    ' text form.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(RD("tb1_NENDO")).ToString("yy")
                    ' Val drops any fraction or text before formatting, so TCD 7 becomes "07" and
                    ' HCD 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(RD("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(RD("tb1_HCD")).ToString("000")
                    ' Field 3 is the fixed text "03" for every row this method writes.
                    JISYFDW(3, OUTCNT) = "03"
                    ' Field 4 is the run date, not a date from the data, so rerunning on another
                    ' day changes it.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The insurer's DIV is looked up by HCD and TCD and written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RD("tb1_HCD") & " and TCD=" & RD("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. Fields 7 to 46, 54 to 76 and 140 to 200 are not
                    ' assigned here.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' The DIV 10 J0001 value is padded on the right until its LenB length reaches
                    ' 10. For example, a LenB of 6 gets 4 spaces. A value with LenB of 10 or more
                    ' is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(RD("tb1_J0001")) < 10, RD("tb1_J0001") & New String(" ", 10 - LenB(RD("tb1_J0001"))), RD("tb1_J0001"))
                    ' Each amount becomes a sign character plus twelve digits: 56 gives
                    ' "0000000000056" and -1234 gives "-000000001234". The format rounds any
                    ' fraction, and a magnitude past twelve digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(RD("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(RD("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RD("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RD("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RD("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RD("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 1.5 becomes 150000 and is
                    ' written as "0000000150000". The same scaling is applied to every category's
                    ' J0017 field below.
                    JISYFDW(83, OUTCNT) = If(RD("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(RD("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(RD("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(RD("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RD("tb1_J0019"))).ToString("000000000000"))

                    ' Fields 48 to 53 hold J0001 of categories 1 to 6, padded like field 47.
                    ' Fields 86 to 94 hold J0011 to J0019 of category 1. Each source takes nine
                    ' fields starting at 77 + 9*k, where k = 0 is the DIV 10 row.
                    JISYFDW(48, OUTCNT) = If(LenB(t1) < 10, t1 & New String(" ", 10 - LenB(t1)), t1)
                    ' A slot not filled because of a missing category row or a NULL column is
                    ' still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(t7 >= 0, "0" & Math.Abs(Decimal.Parse(t7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t7)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(t13 >= 0, "0" & Math.Abs(Decimal.Parse(t13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t13)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t19 >= 0, "0" & Math.Abs(Decimal.Parse(t19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t19)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t25 >= 0, "0" & Math.Abs(Decimal.Parse(t25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t25)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(t31 >= 0, "0" & Math.Abs(Decimal.Parse(t31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t31)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t37 >= 0, "0" & Math.Abs(Decimal.Parse(t37)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t37)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(t43 >= 0, "0" & Math.Abs(Decimal.Parse(t43 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t43 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(t49 >= 0, "0" & Math.Abs(Decimal.Parse(t49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t49)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t55 >= 0, "0" & Math.Abs(Decimal.Parse(t55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t55)).ToString("000000000000"))

                    ' Category 2 starts at 77 + 9*2 = 95, so its J0011 to J0019 fill fields 95 to
                    ' 103.
                    JISYFDW(49, OUTCNT) = If(LenB(t2) < 10, t2 & New String(" ", 10 - LenB(t2)), t2)
                    JISYFDW(95, OUTCNT) = If(t8 >= 0, "0" & Math.Abs(Decimal.Parse(t8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t8)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t14 >= 0, "0" & Math.Abs(Decimal.Parse(t14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t14)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t20 >= 0, "0" & Math.Abs(Decimal.Parse(t20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t20)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(t26 >= 0, "0" & Math.Abs(Decimal.Parse(t26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t26)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t32 >= 0, "0" & Math.Abs(Decimal.Parse(t32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t32)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(t38 >= 0, "0" & Math.Abs(Decimal.Parse(t38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t38)).ToString("000000000000"))
                    ' The J0017 value of category 2 comes from t44, which is t(17), and is scaled
                    ' by 100000 like the other J0017 fields.
                    JISYFDW(101, OUTCNT) = If(t44 >= 0, "0" & Math.Abs(Decimal.Parse(t44 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t44 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(t50 >= 0, "0" & Math.Abs(Decimal.Parse(t50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t50)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(t56 >= 0, "0" & Math.Abs(Decimal.Parse(t56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t56)).ToString("000000000000"))

                    ' Category 3 fills fields 104 to 112 from t9 to t57, in steps of six.
                    JISYFDW(50, OUTCNT) = If(LenB(t3) < 10, t3 & New String(" ", 10 - LenB(t3)), t3)
                    JISYFDW(104, OUTCNT) = If(t9 >= 0, "0" & Math.Abs(Decimal.Parse(t9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t9)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(t15 >= 0, "0" & Math.Abs(Decimal.Parse(t15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t15)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(t21 >= 0, "0" & Math.Abs(Decimal.Parse(t21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t21)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(t27 >= 0, "0" & Math.Abs(Decimal.Parse(t27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t27)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(t33 >= 0, "0" & Math.Abs(Decimal.Parse(t33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t33)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(t39 >= 0, "0" & Math.Abs(Decimal.Parse(t39)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t39)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(t45 >= 0, "0" & Math.Abs(Decimal.Parse(t45 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t45 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(t51 >= 0, "0" & Math.Abs(Decimal.Parse(t51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t51)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(t57 >= 0, "0" & Math.Abs(Decimal.Parse(t57)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t57)).ToString("000000000000"))

                    ' Category 4 fills fields 113 to 121 from t10 to t58, in steps of six.
                    JISYFDW(51, OUTCNT) = If(LenB(t4) < 10, t4 & New String(" ", 10 - LenB(t4)), t4)
                    JISYFDW(113, OUTCNT) = If(t10 >= 0, "0" & Math.Abs(Decimal.Parse(t10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t10)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(t16 >= 0, "0" & Math.Abs(Decimal.Parse(t16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t16)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(t22 >= 0, "0" & Math.Abs(Decimal.Parse(t22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t22)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(t28 >= 0, "0" & Math.Abs(Decimal.Parse(t28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t28)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(t34 >= 0, "0" & Math.Abs(Decimal.Parse(t34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t34)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(t40 >= 0, "0" & Math.Abs(Decimal.Parse(t40)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t40)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(t46 >= 0, "0" & Math.Abs(Decimal.Parse(t46 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t46 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(t52 >= 0, "0" & Math.Abs(Decimal.Parse(t52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t52)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(t58 >= 0, "0" & Math.Abs(Decimal.Parse(t58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t58)).ToString("000000000000"))

                    ' Category 5 fills fields 122 to 130 from t11 to t59, in steps of six.
                    JISYFDW(52, OUTCNT) = If(LenB(t5) < 10, t5 & New String(" ", 10 - LenB(t5)), t5)
                    JISYFDW(122, OUTCNT) = If(t11 >= 0, "0" & Math.Abs(Decimal.Parse(t11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t11)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(t17 >= 0, "0" & Math.Abs(Decimal.Parse(t17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t17)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(t23 >= 0, "0" & Math.Abs(Decimal.Parse(t23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t23)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(t29 >= 0, "0" & Math.Abs(Decimal.Parse(t29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t29)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(t35 >= 0, "0" & Math.Abs(Decimal.Parse(t35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t35)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(t41 >= 0, "0" & Math.Abs(Decimal.Parse(t41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t41)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(t47 >= 0, "0" & Math.Abs(Decimal.Parse(t47 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t47 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(t53 >= 0, "0" & Math.Abs(Decimal.Parse(t53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t53)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(t59 >= 0, "0" & Math.Abs(Decimal.Parse(t59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t59)).ToString("000000000000"))

                    ' Category 6 fills fields 131 to 139 from t12 to t60, the last block of this
                    ' row.
                    JISYFDW(53, OUTCNT) = If(LenB(t6) < 10, t6 & New String(" ", 10 - LenB(t6)), t6)
                    JISYFDW(131, OUTCNT) = If(t12 >= 0, "0" & Math.Abs(Decimal.Parse(t12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t12)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(t18 >= 0, "0" & Math.Abs(Decimal.Parse(t18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t18)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(t24 >= 0, "0" & Math.Abs(Decimal.Parse(t24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t24)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(t30 >= 0, "0" & Math.Abs(Decimal.Parse(t30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t30)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(t36 >= 0, "0" & Math.Abs(Decimal.Parse(t36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t36)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(t42 >= 0, "0" & Math.Abs(Decimal.Parse(t42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t42)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(t48 >= 0, "0" & Math.Abs(Decimal.Parse(t48 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t48 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(t54 >= 0, "0" & Math.Abs(Decimal.Parse(t54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t54)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(t60 >= 0, "0" & Math.Abs(Decimal.Parse(t60)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t60)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The method name is put in front of the message, and the cause is kept as the inner
            ' exception. Rows appended before the failure stay in JISYFDW, and the higher OUTCNT
            ' stays too.
            Throw New Exception("DJOY0804F03 " & ex.Message, ex)
        Finally
            ' The Finally block runs on both success and failure. It disposes the category reader
            ' before the outer reader it was opened within.
            If RD2 IsNot Nothing Then RD2.Dispose()
            If RD IsNot Nothing Then
                RD.Dispose()
            End If
        End Try
        ' This line is reached only when the Try finished without an exception, so True means
        ' every qualifying row was appended.
        DJOY0804F03 = True
    End Function
End Class
