' Builds fixed-width output records from table JISY08F21B for a range of NENDO values and one
' prefecture number, optionally narrowed to one insurer number. An outer query picks the DIV 19
' rows that pass the insurer-master and report-master checks. For each such row, a second query
' self-joins the table six times to fetch the DIV 20 to 25 rows sharing its NENDO, TCD and HCD.
' Each row found becomes one new column of the two-dimensional array JISYFDW, indexed by the
' counter OUTCNT. Because this method never resets OUTCNT or JISYFDW, a later call appends after
' the columns already there instead of starting over.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are quoted and compared to NENDO with an inclusive BETWEEN. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
    ''' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are pasted in as bare, unquoted literals, so they must be numeric text for
    ''' the SQL to parse. The method returns True whenever it finishes; any failure reaches the
    ''' caller as an exception instead.
    ''' </summary>
    Public Function DJOY07026F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the DIV 19 rows. It stays open for the whole loop while the detail queries
        ' run, because every output column reads NENDO, TCD, HCD and the J columns from it.
        Dim RS As OdbcDataReader = Nothing
        ' Detail reader, replaced once per outer row. It is declared at method scope so that
        ' Finally can dispose whichever reader was opened last, even after an exception.
        Dim RS1 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        ' Rebuilt from scratch for each outer row, because its WHERE clause embeds that row's
        ' NENDO, TCD and HCD.
        Dim strSQL2 As String = ""

        ' 抽出対象の取得
        strSQL = "Select "
        ' NENDO, TCD and HCD are read back through these aliases. They key the detail query and
        ' fill header slots 0 to 2 and 5.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"

        ' The row's own J0001 and its amounts J0011 to J0015, J0017, J0018 and J0019 (J0016 is not
        ' selected) fill the first block of the output column: slot 47 and slots 77 to 84.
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
        ' The alias tb1 qualifies every condition below, including the correlated subqueries that
        ' look up the same TCD and HCD.
        strSQL = strSQL & " from JISY08F21B As tb1 "

        ' In VB, comparing a String with "" with = is also True for Nothing. A missing insurer
        ' number therefore also takes this branch and covers every insurer in the prefecture.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Quotes in the year bounds are doubled so they stay inside the SQL literal. A row
            ' qualifies only when its HCD and TCD exist in 保険者マスタ and the scalar subquery on 報告マスタ
            ' returns 1. A missing 報告マスタ row yields NULL, which is not equal to 1, so that row
            ' drops out. HCD values 901 to 914 are excluded by comparison as quoted text.
            strSQL = strSQL & " where " +
                     " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " +
                     "  and " +
                     "  tb1.TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " " +
                     " and " +
                     "  tb1.DIV=19 and " + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " +
                     " tb1.HCD and TCD=tb1.TCD) " +
                     " and " +
                     "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " +
                     " and  " +
                     " HCD=tb1.HCD)=1 and " +
                     " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch adds tb1.HCD equal to the given insurer number, inserted unquoted like
            ' TCD. Otherwise it applies the same year range, DIV 19 rule, master checks and 901 to
            ' 914 exclusions as the branch above.
            strSQL = strSQL & " where " +
                     " tb1.NENDO between '" + Replace(g開始年度, "'", "''") + "' and '" + Replace(g終了年度, "'", "''") + "' " +
                     "  and " +
                     "  tb1.TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " " +
                     "  and " +
                     "  tb1.HCD=" + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " " +
                     "  and " +
                     "  tb1.DIV=19 and " + "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " +
                     " tb1.HCD and TCD=tb1.TCD) " +
                     " and " +
                     "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " +
                     " and  " +
                     " HCD=tb1.HCD)=1 and " +
                     " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        DJOY07026F05 = False

        Try

            ' Sends the finished outer query through the class member dbj.ExecuteSql2 and keeps
            ' the returned reader in RS.
            RS = dbj.ExecuteSql2(strSQL)
            ' With no matching rows, nothing is appended and OUTCNT is unchanged. Otherwise the
            ' loop below runs until Read returns False. Each outer row yields exactly one output
            ' column, whether or not its detail rows exist.
            If RS.HasRows = True Then
                ' レコードデータを取得  

                Do Until RS.Read <> True

                    ' NENDO is converted implicitly to Date. It is then formatted as yyyy/MM/dd
                    ' for the detail key, so 2023-04-01 gives '2023/04/01'. In a .NET custom
                    ' format, / is the current culture's date separator, so the key text follows
                    ' the culture.
                    Dim w捨てる_NENDO As Date = RS("tb1_NENDO")

                    ' The SELECT below returns 54 columns: the same nine columns from each of t1
                    ' to t6, aliased tN_column so that each block can be read by name.
                    strSQL2 = ""

                    'ここから取得データをＦＤＦに設定
                    '科目 明細データ(1～6)
                    strSQL2 = strSQL2 + "SELECT " _
                    + "t1.J0001 As t1_J0001," _
                    + "t1.J0011 As t1_J0011," _
                    + "t1.J0012 As t1_J0012," _
                    + "t1.J0013 As t1_J0013," _
                    + "t1.J0014 As t1_J0014," _
                    + "t1.J0015 As t1_J0015," _
                    + "t1.J0017 As t1_J0017," _
                    + "t1.J0018 As t1_J0018," _
                    + "t1.J0019 As t1_J0019," _
                    + "t2.J0001 As t2_J0001," _
                    + "t2.J0011 As t2_J0011," _
                    + "t2.J0012 As t2_J0012," _
                    + "t2.J0013 As t2_J0013," _
                    + "t2.J0014 As t2_J0014," _
                    + "t2.J0015 As t2_J0015," _
                    + "t2.J0017 As t2_J0017," _
                    + "t2.J0018 As t2_J0018," _
                    + "t2.J0019 As t2_J0019," _
                    + "t3.J0001 As t3_J0001," _
                    + "t3.J0011 As t3_J0011," _
                    + "t3.J0012 As t3_J0012," _
                    + "t3.J0013 As t3_J0013," _
                    + "t3.J0014 As t3_J0014," _
                    + "t3.J0015 As t3_J0015," _
                    + "t3.J0017 As t3_J0017," _
                    + "t3.J0018 As t3_J0018," _
                    + "t3.J0019 As t3_J0019," _
                    + "t4.J0001 As t4_J0001," _
                    + "t4.J0011 As t4_J0011," _
                    + "t4.J0012 As t4_J0012," _
                    + "t4.J0013 As t4_J0013," _
                    + "t4.J0014 As t4_J0014," _
                    + "t4.J0015 As t4_J0015," _
                    + "t4.J0017 As t4_J0017," _
                    + "t4.J0018 As t4_J0018," _
                    + "t4.J0019 As t4_J0019," _
                    + "t5.J0001 As t5_J0001," _
                    + "t5.J0011 As t5_J0011," _
                    + "t5.J0012 As t5_J0012," _
                    + "t5.J0013 As t5_J0013," _
                    + "t5.J0014 As t5_J0014," _
                    + "t5.J0015 As t5_J0015," _
                    + "t5.J0017 As t5_J0017," _
                    + "t5.J0018 As t5_J0018," _
                    + "t5.J0019 As t5_J0019," _
                    + "t6.J0001 As t6_J0001," _
                    + "t6.J0011 As t6_J0011," _
                    + "t6.J0012 As t6_J0012," _
                    + "t6.J0013 As t6_J0013," _
                    + "t6.J0014 As t6_J0014," _
                    + "t6.J0015 As t6_J0015," _
                    + "t6.J0017 As t6_J0017," _
                    + "t6.J0018 As t6_J0018," _
                    + "t6.J0019 As t6_J0019"

                    ' Six aliases of the same table form a self-join. Each alias contributes one
                    ' DIV value to a single result row.
                    strSQL2 = strSQL2 + " FROM " _
                    + "JISY08F21B As t1," _
                    + "JISY08F21B As t2," _
                    + "JISY08F21B As t3," _
                    + "JISY08F21B As t4," _
                    + "JISY08F21B As t5," _
                    + "JISY08F21B As t6"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row's key. All six parts therefore describe the same year,
                    ' prefecture and insurer. TCD and HCD go in as raw values, as in the outer
                    ' query.
                    strSQL2 = strSQL2 _
                    + " WHERE " _
                    + "t1.NENDO = t2.NENDO AND " _
                    + "t1.TCD   = t2.TCD AND " _
                    + "t1.HCD   = t2.HCD AND " _
                    + "t1.NENDO = t3.NENDO AND " _
                    + "t1.TCD   = t3.TCD AND " _
                    + "t1.HCD   = t3.HCD AND " _
                    + "t1.NENDO = t4.NENDO AND " _
                    + "t1.TCD   = t4.TCD AND " _
                    + "t1.HCD   = t4.HCD AND " _
                    + "t1.NENDO = t5.NENDO AND " _
                    + "t1.TCD   = t5.TCD AND " _
                    + "t1.HCD   = t5.HCD AND " _
                    + "t1.NENDO = t6.NENDO AND " _
                    + "t1.TCD   = t6.TCD AND " _
                    + "t1.HCD   = t6.HCD AND " _
                    + " t1.NENDO='" + w捨てる_NENDO.ToString("yyyy/MM/dd") + "'" + " AND " _
                    + "t1.TCD=" & RS("tb1_TCD") & " AND " _
                    + "t1.HCD=" & RS("tb1_HCD")

                    ' The database evaluates these sums, so t1 to t6 require DIV 20, 21, 22, 23,
                    ' 24 and 25 (01+19 is 20, 06+19 is 25). The joins are inner, so if any one of
                    ' the six DIV rows is missing, no row comes back and all six blocks keep their
                    ' defaults.
                    strSQL2 = strSQL2 _
                    + " AND " _
                    + "t1.DIV=" + "01+19 AND " _
                    + "t2.DIV=" + "02+19 AND " _
                    + "t3.DIV=" + "03+19 AND " _
                    + "t4.DIV=" + "04+19 AND " _
                    + "t5.DIV=" + "05+19 AND " _
                    + "t6.DIV=" + "06+19"

                    ' Disposes the reader from the previous outer row before it is replaced. The
                    ' last one is disposed in Finally.
                    If RS1 IsNot Nothing Then RS1.Dispose()
                    RS1 = dbj.ExecuteSql2(strSQL2)

                    ' Dim with bounds allocates a fresh 55-slot array on every pass, so values
                    ' never carry over between outer rows. Slot index is 9 × (alias number − 1) +
                    ' offset. Offset 0 is J0001, offsets 1 to 5 are J0011 to J0015, 6 is J0017, 7
                    ' is J0018 and 8 is J0019. Slot 54 is never written here.
                    Dim wDATA(54) As String
                    ' These are the offsets 1 to 5, 7 and 8 of every block: all amounts except
                    ' J0017. The J0001 and J0017 slots (0, 6, 9, 15, … 45, 51) start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ' The text "0" lets the later CDbl and Decimal.Parse calls read a missing
                        ' amount as zero. A block without detail data then prints 0000000000000.
                        wDATA(k) = "0"
                    Next

                    'データの設定
                    If RS1.HasRows = True Then

                        ' レコードデータを取得
                        RS1.Read()

                        ' Only the first detail row is read, so any further matching rows are
                        ' ignored. A NULL column keeps its default, and other values are converted
                        ' implicitly to String. For example, t3_J0013 lands at 9 × 2 + 3 = 21.
                        If Not IsDBNull(RS1("t1_J0001")) Then wDATA(0) = RS1("t1_J0001")
                        If Not IsDBNull(RS1("t1_J0011")) Then wDATA(1) = RS1("t1_J0011")
                        If Not IsDBNull(RS1("t1_J0012")) Then wDATA(2) = RS1("t1_J0012")
                        If Not IsDBNull(RS1("t1_J0013")) Then wDATA(3) = RS1("t1_J0013")
                        If Not IsDBNull(RS1("t1_J0014")) Then wDATA(4) = RS1("t1_J0014")
                        If Not IsDBNull(RS1("t1_J0015")) Then wDATA(5) = RS1("t1_J0015")
                        If Not IsDBNull(RS1("t1_J0017")) Then wDATA(6) = RS1("t1_J0017")
                        If Not IsDBNull(RS1("t1_J0018")) Then wDATA(7) = RS1("t1_J0018")
                        If Not IsDBNull(RS1("t1_J0019")) Then wDATA(8) = RS1("t1_J0019")
                        ' The t2 (DIV 21) block starts at slot 9 and ends at 17.
                        If Not IsDBNull(RS1("t2_J0001")) Then wDATA(9) = RS1("t2_J0001")
                        If Not IsDBNull(RS1("t2_J0011")) Then wDATA(10) = RS1("t2_J0011")
                        If Not IsDBNull(RS1("t2_J0012")) Then wDATA(11) = RS1("t2_J0012")
                        If Not IsDBNull(RS1("t2_J0013")) Then wDATA(12) = RS1("t2_J0013")
                        If Not IsDBNull(RS1("t2_J0014")) Then wDATA(13) = RS1("t2_J0014")
                        If Not IsDBNull(RS1("t2_J0015")) Then wDATA(14) = RS1("t2_J0015")
                        If Not IsDBNull(RS1("t2_J0017")) Then wDATA(15) = RS1("t2_J0017")
                        If Not IsDBNull(RS1("t2_J0018")) Then wDATA(16) = RS1("t2_J0018")
                        If Not IsDBNull(RS1("t2_J0019")) Then wDATA(17) = RS1("t2_J0019")
                        ' The t3 (DIV 22) block occupies slots 18 to 26.
                        If Not IsDBNull(RS1("t3_J0001")) Then wDATA(18) = RS1("t3_J0001")
                        If Not IsDBNull(RS1("t3_J0011")) Then wDATA(19) = RS1("t3_J0011")
                        If Not IsDBNull(RS1("t3_J0012")) Then wDATA(20) = RS1("t3_J0012")
                        If Not IsDBNull(RS1("t3_J0013")) Then wDATA(21) = RS1("t3_J0013")
                        If Not IsDBNull(RS1("t3_J0014")) Then wDATA(22) = RS1("t3_J0014")
                        If Not IsDBNull(RS1("t3_J0015")) Then wDATA(23) = RS1("t3_J0015")
                        If Not IsDBNull(RS1("t3_J0017")) Then wDATA(24) = RS1("t3_J0017")
                        If Not IsDBNull(RS1("t3_J0018")) Then wDATA(25) = RS1("t3_J0018")
                        If Not IsDBNull(RS1("t3_J0019")) Then wDATA(26) = RS1("t3_J0019")
                        ' The t4 (DIV 23) block occupies slots 27 to 35.
                        If Not IsDBNull(RS1("t4_J0001")) Then wDATA(27) = RS1("t4_J0001")
                        If Not IsDBNull(RS1("t4_J0011")) Then wDATA(28) = RS1("t4_J0011")
                        If Not IsDBNull(RS1("t4_J0012")) Then wDATA(29) = RS1("t4_J0012")
                        If Not IsDBNull(RS1("t4_J0013")) Then wDATA(30) = RS1("t4_J0013")
                        If Not IsDBNull(RS1("t4_J0014")) Then wDATA(31) = RS1("t4_J0014")
                        If Not IsDBNull(RS1("t4_J0015")) Then wDATA(32) = RS1("t4_J0015")
                        If Not IsDBNull(RS1("t4_J0017")) Then wDATA(33) = RS1("t4_J0017")
                        If Not IsDBNull(RS1("t4_J0018")) Then wDATA(34) = RS1("t4_J0018")
                        If Not IsDBNull(RS1("t4_J0019")) Then wDATA(35) = RS1("t4_J0019")
                        ' The t5 (DIV 24) block occupies slots 36 to 44.
                        If Not IsDBNull(RS1("t5_J0001")) Then wDATA(36) = RS1("t5_J0001")
                        If Not IsDBNull(RS1("t5_J0011")) Then wDATA(37) = RS1("t5_J0011")
                        If Not IsDBNull(RS1("t5_J0012")) Then wDATA(38) = RS1("t5_J0012")
                        If Not IsDBNull(RS1("t5_J0013")) Then wDATA(39) = RS1("t5_J0013")
                        If Not IsDBNull(RS1("t5_J0014")) Then wDATA(40) = RS1("t5_J0014")
                        If Not IsDBNull(RS1("t5_J0015")) Then wDATA(41) = RS1("t5_J0015")
                        If Not IsDBNull(RS1("t5_J0017")) Then wDATA(42) = RS1("t5_J0017")
                        If Not IsDBNull(RS1("t5_J0018")) Then wDATA(43) = RS1("t5_J0018")
                        If Not IsDBNull(RS1("t5_J0019")) Then wDATA(44) = RS1("t5_J0019")
                        ' The t6 (DIV 25) block occupies slots 45 to 53, the last slots filled.
                        If Not IsDBNull(RS1("t6_J0001")) Then wDATA(45) = RS1("t6_J0001")
                        If Not IsDBNull(RS1("t6_J0011")) Then wDATA(46) = RS1("t6_J0011")
                        If Not IsDBNull(RS1("t6_J0012")) Then wDATA(47) = RS1("t6_J0012")
                        If Not IsDBNull(RS1("t6_J0013")) Then wDATA(48) = RS1("t6_J0013")
                        If Not IsDBNull(RS1("t6_J0014")) Then wDATA(49) = RS1("t6_J0014")
                        If Not IsDBNull(RS1("t6_J0015")) Then wDATA(50) = RS1("t6_J0015")
                        If Not IsDBNull(RS1("t6_J0017")) Then wDATA(51) = RS1("t6_J0017")
                        If Not IsDBNull(RS1("t6_J0018")) Then wDATA(52) = RS1("t6_J0018")
                        If Not IsDBNull(RS1("t6_J0019")) Then wDATA(53) = RS1("t6_J0019")

                    End If

                    ' データセット
                    Dim dw_t1_J0001 As String = wDATA(0)
                    ' The dw_ locals regroup the array by column. Each group picks every ninth
                    ' slot, here 9, 18, 27, 36 and 45 for J0001 of t2 to t6.
                    Dim dw_t2_J0001 As String = wDATA(9)
                    Dim dw_t3_J0001 As String = wDATA(18)
                    Dim dw_t4_J0001 As String = wDATA(27)
                    Dim dw_t5_J0001 As String = wDATA(36)
                    Dim dw_t6_J0001 As String = wDATA(45)

                    Dim dw_t1_J0011 As String = wDATA(1)
                    Dim dw_t2_J0011 As String = wDATA(10)
                    Dim dw_t3_J0011 As String = wDATA(19)
                    Dim dw_t4_J0011 As String = wDATA(28)
                    Dim dw_t5_J0011 As String = wDATA(37)
                    Dim dw_t6_J0011 As String = wDATA(46)

                    Dim dw_t1_J0012 As String = wDATA(2)
                    Dim dw_t2_J0012 As String = wDATA(11)
                    Dim dw_t3_J0012 As String = wDATA(20)
                    Dim dw_t4_J0012 As String = wDATA(29)
                    Dim dw_t5_J0012 As String = wDATA(38)
                    Dim dw_t6_J0012 As String = wDATA(47)

                    Dim dw_t1_J0013 As String = wDATA(3)
                    Dim dw_t2_J0013 As String = wDATA(12)
                    Dim dw_t3_J0013 As String = wDATA(21)
                    Dim dw_t4_J0013 As String = wDATA(30)
                    Dim dw_t5_J0013 As String = wDATA(39)
                    Dim dw_t6_J0013 As String = wDATA(48)

                    Dim dw_t1_J0014 As String = wDATA(4)
                    Dim dw_t2_J0014 As String = wDATA(13)
                    Dim dw_t3_J0014 As String = wDATA(22)
                    Dim dw_t4_J0014 As String = wDATA(31)
                    Dim dw_t5_J0014 As String = wDATA(40)
                    Dim dw_t6_J0014 As String = wDATA(49)

                    Dim dw_t1_J0015 As String = wDATA(5)
                    Dim dw_t2_J0015 As String = wDATA(14)
                    Dim dw_t3_J0015 As String = wDATA(23)
                    Dim dw_t4_J0015 As String = wDATA(32)
                    Dim dw_t5_J0015 As String = wDATA(41)
                    Dim dw_t6_J0015 As String = wDATA(50)

                    Dim dw_t1_J0017 As String = wDATA(6)
                    Dim dw_t2_J0017 As String = wDATA(15)
                    Dim dw_t3_J0017 As String = wDATA(24)
                    Dim dw_t4_J0017 As String = wDATA(33)
                    Dim dw_t5_J0017 As String = wDATA(42)
                    Dim dw_t6_J0017 As String = wDATA(51)

                    Dim dw_t1_J0018 As String = wDATA(7)
                    Dim dw_t2_J0018 As String = wDATA(16)
                    Dim dw_t3_J0018 As String = wDATA(25)
                    Dim dw_t4_J0018 As String = wDATA(34)
                    Dim dw_t5_J0018 As String = wDATA(43)
                    Dim dw_t6_J0018 As String = wDATA(52)

                    Dim dw_t1_J0019 As String = wDATA(8)
                    Dim dw_t2_J0019 As String = wDATA(17)
                    Dim dw_t3_J0019 As String = wDATA(26)
                    Dim dw_t4_J0019 As String = wDATA(35)
                    Dim dw_t5_J0019 As String = wDATA(44)
                    Dim dw_t6_J0019 As String = wDATA(53)


                    ' The counter advances before any field is written, so every assignment below
                    ' targets the new column OUTCNT.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only resize the last dimension. Field slots stay fixed at
                    ' 0 to 200, the column count grows, and earlier columns keep their contents.
                    ' Below, slot 0 gets NENDO's two-digit year (2023/04/01 gives 23). Slot 1 gets
                    ' TCD padded to two digits (7 gives 07), and slot 2 gets HCD padded to three
                    ' (5 gives 005). Slot 3 gets 05, slot 4 gets today as yyMMdd, slot 5 gets the
                    ' 保険者マスタ DIV found by Refer2, and slot 6 gets 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '診療年月
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(RS("tb1_NENDO"))).ToString("yy")

                    '県番号
                    JISYFDW(1, OUTCNT) = Val(RS("tb1_TCD")).ToString("00")

                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(RS("tb1_HCD")).ToString("000")

                    '様式コード
                    JISYFDW(3, OUTCNT) = "05"

                    ' 作成日
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")

                    '連合会番号
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS("tb1_HCD") & " and TCD=" & RS("tb1_TCD"))).ToString("0")

                    '予備
                    JISYFDW(6, OUTCNT) = StrDup(84, " ")
                    ' 科目 明細データ(1～6)
                    ' ｍｅｉｓａｉ

                    ' 科目コード
                    JISYFDW(47, OUTCNT) = CStr(If(modString.LenB(RS("tb1_J0001")) < 10,
                                                  RS("tb1_J0001") & Space(10 - modString.LenB(RS("tb1_J0001"))),
                                                  RS("tb1_J0001")))

                    ' Slot 47 above holds J0001 padded with trailing spaces to a byte length of 10
                    ' as measured by modString.LenB; longer codes are kept whole. Each amount is a
                    ' sign character, 0 for zero or more and - for a negative, followed by the
                    ' absolute value in twelve digits. So 1234 gives 0000000001234 and -56 gives
                    ' -000000000056. The format rounds to whole numbers, and values of 10^12 or
                    ' more print wider than 13 characters.
                    JISYFDW(77, OUTCNT) = If(RS("tb1_J0011") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0011"))).ToString("000000000000"))
                    ' The comparison with 0 on a raw reader value is late-bound, which Option
                    ' Strict Off permits. The sign is chosen separately from the digits, which
                    ' always come from Math.Abs.
                    JISYFDW(78, OUTCNT) = If(RS("tb1_J0012") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS("tb1_J0013") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS("tb1_J0014") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS("tb1_J0015") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, so five decimal
                    ' places survive as digits. For example, 0.12345 becomes 12345 and prints as
                    ' 0000000012345; anything past the fifth decimal is rounded away.
                    JISYFDW(82, OUTCNT) = If(RS("tb1_J0017") >= 0,
                                             "0" & Math.Abs(Decimal.Parse((RS("tb1_J0017") * 100000))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse((RS("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(RS("tb1_J0018") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0018"))).ToString("000000000000"))
                    ' J0018 and J0019 finish the block at slots 83 and 84, right after J0017 at
                    ' 82.
                    JISYFDW(84, OUTCNT) = If(RS("tb1_J0019") >= 0,
                                             "0" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(RS("tb1_J0019"))).ToString("000000000000"))

                    ' ｍｅｉｓａｉ２
                    ' 科目コード
                    JISYFDW(48, OUTCNT) = If(modString.LenB(dw_t1_J0001) < 10, dw_t1_J0001 & Space(10 - modString.LenB(dw_t1_J0001)), dw_t1_J0001)

                    ' The detail blocks follow one pattern: alias tN puts its code in slot 47+N
                    ' and its amounts in slots 77+8N to 84+8N. Here t1 (DIV 20) uses 48 and 85 to
                    ' 92. The sign test uses CDbl on the text copied from the reader.
                    JISYFDW(85, OUTCNT) = If(CDbl(dw_t1_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t1_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t1_J0011)).ToString("000000000000"))

                    JISYFDW(86, OUTCNT) = If(CDbl(dw_t1_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t1_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t1_J0012)).ToString("000000000000"))

                    JISYFDW(87, OUTCNT) = If(CDbl(dw_t1_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t1_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t1_J0013)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If(CDbl(dw_t1_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t1_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t1_J0014)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If(CDbl(dw_t1_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t1_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t1_J0015)).ToString("000000000000"))

                    ' CDbl turns the text into a Double, which is scaled by 100000 and turned back
                    ' into text for Decimal.Parse. For example, "0.5" becomes 50000 and prints as
                    ' 0000000050000.
                    JISYFDW(90, OUTCNT) = If(CDbl(dw_t1_J0017) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CDbl(dw_t1_J0017) * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CDbl(dw_t1_J0017) * 100000)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(CDbl(dw_t1_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t1_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t1_J0018)).ToString("000000000000"))

                    JISYFDW(92, OUTCNT) = If(CDbl(dw_t1_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t1_J0019)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t1_J0019)).ToString("000000000000"))

                    ' ｍｅｉｓａｉ３
                    ' 科目コード
                    JISYFDW(49, OUTCNT) = If(modString.LenB(dw_t2_J0001) < 10, dw_t2_J0001 & Space(10 - modString.LenB(dw_t2_J0001)), dw_t2_J0001)

                    ' The t2 (DIV 21) block: code in slot 49, amounts in slots 93 to 100, in the
                    ' same column order as the block above.
                    JISYFDW(93, OUTCNT) = If(CDbl(dw_t2_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t2_J0011)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t2_J0011)).ToString("000000000000"))

                    JISYFDW(94, OUTCNT) = If(CDbl(dw_t2_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t2_J0012)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t2_J0012)).ToString("000000000000"))

                    JISYFDW(95, OUTCNT) = If(CDbl(dw_t2_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t2_J0013)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t2_J0013)).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) = If(CDbl(dw_t2_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t2_J0014)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t2_J0014)).ToString("000000000000"))

                    JISYFDW(97, OUTCNT) = If(CDbl(dw_t2_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t2_J0015)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t2_J0015)).ToString("000000000000"))

                    JISYFDW(98, OUTCNT) = If(CDbl(dw_t2_J0017) >= 0,
                                             "0" & Math.Abs(Decimal.Parse(CDbl(dw_t2_J0017) * 100000)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(CDbl(dw_t2_J0017) * 100000)).ToString("000000000000"))

                    JISYFDW(99, OUTCNT) = If(CDbl(dw_t2_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t2_J0018)).ToString("000000000000"),
                                             "-" & Math.Abs(Decimal.Parse(dw_t2_J0018)).ToString("000000000000"))

                    JISYFDW(100, OUTCNT) = If(CDbl(dw_t2_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t2_J0019)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t2_J0019)).ToString("000000000000"))

                    ' ｍｅｉｓａｉ4
                    ' 科目コード
                    JISYFDW(50, OUTCNT) = If(modString.LenB(dw_t3_J0001) < 10, dw_t3_J0001 & Space(10 - modString.LenB(dw_t3_J0001)), dw_t3_J0001)

                    ' The t3 (DIV 22) block: code in slot 50, amounts in slots 101 to 108.
                    JISYFDW(101, OUTCNT) = If(CDbl(dw_t3_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t3_J0011)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t3_J0011)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) = If(CDbl(dw_t3_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t3_J0012)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t3_J0012)).ToString("000000000000"))

                    JISYFDW(103, OUTCNT) = If(CDbl(dw_t3_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t3_J0013)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t3_J0013)).ToString("000000000000"))

                    JISYFDW(104, OUTCNT) = If(CDbl(dw_t3_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t3_J0014)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t3_J0014)).ToString("000000000000"))

                    JISYFDW(105, OUTCNT) = If(CDbl(dw_t3_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t3_J0015)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t3_J0015)).ToString("000000000000"))

                    JISYFDW(106, OUTCNT) = If(CDbl(dw_t3_J0017) >= 0,
                                              "0" & Math.Abs(Decimal.Parse(CDbl(dw_t3_J0017) * 100000)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(CDbl(dw_t3_J0017) * 100000)).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) = If(CDbl(dw_t3_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t3_J0018)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t3_J0018)).ToString("000000000000"))

                    JISYFDW(108, OUTCNT) = If(CDbl(dw_t3_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t3_J0019)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t3_J0019)).ToString("000000000000"))

                    ' ｍｅｉｓａｉ5
                    ' 科目コード
                    JISYFDW(51, OUTCNT) = If(modString.LenB(dw_t4_J0001) < 10, dw_t4_J0001 & Space(10 - modString.LenB(dw_t4_J0001)), dw_t4_J0001)

                    ' The t4 (DIV 23) block: code in slot 51, amounts in slots 109 to 116.
                    JISYFDW(109, OUTCNT) = If(CDbl(dw_t4_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t4_J0011)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t4_J0011)).ToString("000000000000"))

                    JISYFDW(110, OUTCNT) = If(CDbl(dw_t4_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t4_J0012)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t4_J0012)).ToString("000000000000"))

                    JISYFDW(111, OUTCNT) = If(CDbl(dw_t4_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t4_J0013)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t4_J0013)).ToString("000000000000"))

                    JISYFDW(112, OUTCNT) = If(CDbl(dw_t4_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t4_J0014)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t4_J0014)).ToString("000000000000"))

                    JISYFDW(113, OUTCNT) = If(CDbl(dw_t4_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t4_J0015)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t4_J0015)).ToString("000000000000"))

                    JISYFDW(114, OUTCNT) = If(CDbl(dw_t4_J0017) >= 0,
                                              "0" & Math.Abs(Decimal.Parse(CDbl(dw_t4_J0017) * 100000)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(CDbl(dw_t4_J0017) * 100000)).ToString("000000000000"))

                    JISYFDW(115, OUTCNT) = If(CDbl(dw_t4_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t4_J0018)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t4_J0018)).ToString("000000000000"))

                    JISYFDW(116, OUTCNT) = If(CDbl(dw_t4_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t4_J0019)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t4_J0019)).ToString("000000000000"))

                    ' ｍｅｉｓａｉ6
                    ' 科目コード
                    JISYFDW(52, OUTCNT) = If(modString.LenB(dw_t5_J0001) < 10, dw_t5_J0001 & Space(10 - modString.LenB(dw_t5_J0001)), dw_t5_J0001)

                    ' The t5 (DIV 24) block: code in slot 52, amounts in slots 117 to 124.
                    JISYFDW(117, OUTCNT) = If(CDbl(dw_t5_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t5_J0011)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t5_J0011)).ToString("000000000000"))

                    JISYFDW(118, OUTCNT) = If(CDbl(dw_t5_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t5_J0012)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t5_J0012)).ToString("000000000000"))

                    JISYFDW(119, OUTCNT) = If(CDbl(dw_t5_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t5_J0013)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t5_J0013)).ToString("000000000000"))

                    JISYFDW(120, OUTCNT) = If(CDbl(dw_t5_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t5_J0014)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t5_J0014)).ToString("000000000000"))

                    JISYFDW(121, OUTCNT) = If(CDbl(dw_t5_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t5_J0015)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t5_J0015)).ToString("000000000000"))

                    JISYFDW(122, OUTCNT) = If(CDbl(dw_t5_J0017) >= 0,
                                              "0" & Math.Abs(Decimal.Parse(CDbl(dw_t5_J0017) * 100000)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(CDbl(dw_t5_J0017) * 100000)).ToString("000000000000"))

                    JISYFDW(123, OUTCNT) = If(CDbl(dw_t5_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t5_J0018)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t5_J0018)).ToString("000000000000"))

                    JISYFDW(124, OUTCNT) = If(CDbl(dw_t5_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t5_J0019)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t5_J0019)).ToString("000000000000"))

                    ' 科目総合計
                    JISYFDW(53, OUTCNT) = If(modString.LenB(dw_t6_J0001) < 10, dw_t6_J0001 & Space(10 - modString.LenB(dw_t6_J0001)), dw_t6_J0001)

                    ' The t6 (DIV 25) block: code in slot 53, amounts in slots 125 to 132.
                    JISYFDW(125, OUTCNT) = If(CDbl(dw_t6_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t6_J0011)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t6_J0011)).ToString("000000000000"))

                    JISYFDW(126, OUTCNT) = If(CDbl(dw_t6_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t6_J0012)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t6_J0012)).ToString("000000000000"))

                    JISYFDW(127, OUTCNT) = If(CDbl(dw_t6_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t6_J0013)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t6_J0013)).ToString("000000000000"))

                    JISYFDW(128, OUTCNT) = If(CDbl(dw_t6_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t6_J0014)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t6_J0014)).ToString("000000000000"))

                    JISYFDW(129, OUTCNT) = If(CDbl(dw_t6_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t6_J0015)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t6_J0015)).ToString("000000000000"))

                    JISYFDW(130, OUTCNT) = If(CDbl(dw_t6_J0017) >= 0,
                                              "0" & Math.Abs(Decimal.Parse(CDbl(dw_t6_J0017) * 100000)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(CDbl(dw_t6_J0017) * 100000)).ToString("000000000000"))

                    JISYFDW(131, OUTCNT) = If(CDbl(dw_t6_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t6_J0018)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t6_J0018)).ToString("000000000000"))

                    ' This is the last slot written. This method leaves slots 7 to 46, 54 to 76
                    ' and 133 to 200 of the new column untouched, so after ReDim they hold Nothing
                    ' unless other code fills them.
                    JISYFDW(132, OUTCNT) = If(CDbl(dw_t6_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(dw_t6_J0019)).ToString("000000000000"),
                                              "-" & Math.Abs(Decimal.Parse(dw_t6_J0019)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception

            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the method name. Columns appended before the failure stay in JISYFDW, and OUTCNT
            ' keeps its advanced value.
            Throw New Exception("DJOY07026F05 " & ex.Message, ex)

        Finally
            ' Disposing the detail reader before the outer one covers both the normal end and an
            ' exception raised mid-loop.
            If RS1 IsNot Nothing Then RS1.Dispose()

            If RS IsNot Nothing Then RS.Dispose()

        End Try

        ' Every normal exit returns True, even when no rows matched, so the earlier False is never
        ' what the caller receives.
        Return True

    End Function

End Class
