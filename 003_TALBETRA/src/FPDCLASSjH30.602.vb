' Builds 地財集計 output records: for a year range and a prefecture, and optionally one insurer, it
' reads each totals row (DIV 10) of JISY08F31 whose insurer exists in 保険者マスタ under the same
' prefecture, is flagged J_FPD = 1 in 報告マスタ and is not coded 901 to 914. For each such row it runs
' a second query that joins the same table six times to get the category rows DIV 11 to 16 for the
' same year, prefecture and insurer. Their 60 amount strings are staged in tbjstr. It then appends
' one record to the two-dimensional JISYFDW buffer at index OUTCNT. The record holds a header
' taken from the totals row plus a Refer2 lookup of the insurer class, followed by the totals and
' per-category amounts formatted as fixed-width text. Both queries go through dbj.ExecuteSql2, and
' the method either returns True or rethrows with its name prefixed.
Imports System
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Entity
Imports System.Data.Entity.Spatial
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports Common
Imports System.Web
Imports System.Web.HttpContext
Partial Public Class FPDCLASSjH30
    '============================================================================================================
    '   FPDRECORDS GET SUB "DJOY07031F03" 地財集計 集計
    '============================================================================================================
    Public Function DJOY07031F03(
                                ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the matching DIV 10 rows; it stays open for the whole loop while objDR
        ' is opened once per outer row, and the Finally block disposes both.
        Dim objMDR As OdbcDataReader = Nothing
        ' Inner reader for the six-category join; it is reused across loop iterations, so the
        ' previous one is disposed before each new query.
        Dim objDR As OdbcDataReader = Nothing
        ' Text of the outer query, built once before the loop from the four parameters.
        Dim strSQLc As String = ""
        ' Text of the inner query, rebuilt for every outer row because it embeds that row's year,
        ' prefecture and insurer.
        Dim strSQL As String = ""

        ' Outer query: one row per year, prefecture and insurer holding the DIV 10 totals; the key
        ' columns are read by alias in the loop, both to build the inner query and to fill the
        ' record header.
        strSQLc = "Select "
        ' NENDO feeds the inner query's year filter and the two-digit year at the start of each
        ' record.
        strSQLc &= " tb1.NENDO As tb1_NENDO"
        strSQLc &= ", tb1.TCD As tb1_TCD"
        strSQLc &= ", tb1.HCD As tb1_HCD"
        ' J0001 and J0011 to J0019 of the totals row are written straight from this reader to
        ' fields 47 and 77 to 85.
        strSQLc &= ", tb1.J0001 As tb1_J0001"
        strSQLc &= ", tb1.J0011 As tb1_J0011"
        strSQLc &= ", tb1.J0012 As tb1_J0012"
        strSQLc &= ", tb1.J0013 As tb1_J0013"
        strSQLc &= ", tb1.J0014 As tb1_J0014"
        strSQLc &= ", tb1.J0015 As tb1_J0015"
        strSQLc &= ", tb1.J0016 As tb1_J0016"
        strSQLc &= ", tb1.J0017 As tb1_J0017"
        strSQLc &= ", tb1.J0018 As tb1_J0018"
        strSQLc &= ", tb1.J0019 As tb1_J0019"
        ' Same columns and aliases as the first three, so a lookup by alias gets the same value
        ' whichever of the two it resolves to.
        strSQLc &= ", tb1.NENDO  As tb1_NENDO "
        strSQLc &= ", tb1.TCD  As tb1_TCD "
        strSQLc &= ", tb1.HCD  As tb1_HCD "
        ' This is the only table read for amounts; the outer query limits it to totals rows, and
        ' the inner query reads category rows from the same table.
        strSQLc &= " from JISY08F31 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise the query is
        ' narrowed to that one insurer. The two branches differ only by the HCD filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQLc &= " where "
            ' Both year bounds are inclusive and are quoted as literals, with any single quote
            ' doubled so it stays inside the literal.
            strSQLc &= " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val turns the prefecture number into a number before it is concatenated. For
            ' example, "13" gives 13 and "07" gives 7. A string with leading digits keeps only
            ' those digits, and an empty or non-numeric string gives 0.
            strSQLc &= "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' DIV 10 marks the totals row; the category rows DIV 11 to 16 are fetched separately
            ' for each outer row.
            strSQLc &= "  and   tb1.DIV=10"
            ' Keeps only insurers present in 保険者マスタ under the same prefecture, so the later Refer2
            ' lookup of 保険者マスタ.DIV, keyed on the same HCD and TCD, has a matching row.
            strSQLc &= " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD"
            strSQLc &= " and TCD=tb1.TCD)"
            ' The subquery must return 1 from J_FPD in 報告マスタ for this prefecture and insurer. A
            ' missing 報告マスタ row yields NULL, which fails the comparison and drops the row.
            strSQLc &= " " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" & " "
            strSQLc &= "  and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 to 914 are excluded here and in the single-insurer branch alike.
            strSQLc &= " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQLc &= " where "
            ' Same inclusive, quote-escaped year range as the all-insurer branch.
            strSQLc &= " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            strSQLc &= "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " "
            ' The insurer number goes through Val like the prefecture, so "005" becomes 5. Because
            ' of the 901 to 914 exclusion below, asking for one of those codes returns no rows.
            strSQLc &= "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " "
            strSQLc &= "  and   tb1.DIV=10"
            strSQLc &= " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD"
            strSQLc &= " and TCD=tb1.TCD)"
            strSQLc &= " " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" & " "
            strSQLc &= "  and   HCD=tb1.HCD)=1"
            ' Same exclusion list as the all-insurer branch, so a single-insurer request can never
            ' bypass it.
            strSQLc &= " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The result starts as False, but the Catch always rethrows. The caller therefore sees
        ' either True from the end of the method or an exception, never False.
        DJOY07031F03 = False
        ' Everything from the first query to the last record is inside one Try, so the readers are
        ' disposed by the Finally whatever fails.
        Try
            ' Runs the outer query through the shared dbj helper; its rows drive everything below.
            objMDR = dbj.ExecuteSql2(strSQLc)
            ' With no matching rows nothing is appended, OUTCNT is unchanged and the method still
            ' returns True.
            If objMDR.HasRows Then
                ' One output record per outer row, in the order the database returns them; the
                ' outer query has no ORDER BY, so that order is not fixed by this code.
                While objMDR.Read()

                    ' NENDO is converted implicitly to Date, and a value that cannot convert
                    ' raises an exception that reaches the Catch. It is formatted back with the
                    ' yyyy/MM/dd pattern, where / is the current culture's date separator. For
                    ' example, 1 April 2019 becomes '2019/04/01' under a culture that uses
                    ' slashes.
                    Dim View年度 As Date = objMDR("tb1_NENDO")

                    ' Reset so the previous row's query text does not carry over.
                    strSQL = ""
                    ' Selects the ten amount columns from each of six aliases of the same table,
                    ' 60 columns in all, which are read by alias into tbjstr below.
                    strSQL &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Self-join: t1 to t6 are six rows of JISY08F31 for one year, prefecture and
                    ' insurer, one row per category.
                    strSQL &= " FROM JISY08F31 As t1,JISY08F31 As t2,JISY08F31 As t3,JISY08F31 As t4,JISY08F31 As t5,JISY08F31 As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row. TCD and HCD are appended unquoted, exactly as the outer
                    ' reader returns them. If any one of the six category rows is missing, the
                    ' join returns nothing.
                    strSQL &= " WHERE t1.NENDO = t2.NENDO " _
                        & "AND t1.TCD   = t2.TCD " _
                        & "AND t1.HCD   = t2.HCD " _
                        & "AND t1.NENDO = t3.NENDO " _
                        & "AND t1.TCD   = t3.TCD " _
                        & "AND t1.HCD   = t3.HCD " _
                        & "AND t1.NENDO = t4.NENDO " _
                        & "AND t1.TCD   = t4.TCD " _
                        & "AND t1.HCD   = t4.HCD " _
                        & "AND t1.NENDO = t5.NENDO " _
                        & "AND t1.TCD   = t5.TCD " _
                        & "AND t1.HCD   = t5.HCD " _
                        & "AND t1.NENDO = t6.NENDO " _
                        & "AND t1.TCD   = t6.TCD " _
                        & "AND t1.HCD   = t6.HCD " _
                        & "AND " & " t1.NENDO='" & View年度.ToString("yyyy/MM/dd") & "' " _
                        & "AND " & "t1.TCD=" & objMDR("tb1_TCD") _
                        & " AND " & "t1.HCD=" & objMDR("tb1_HCD")
                    ' The DIV sums evaluate in SQL to 11 to 16, so alias tN is the row with DIV =
                    ' N + 10; for example, t4 matches DIV 14.
                    strSQL &= " AND t1.DIV=01+10" _
                        & " AND t2.DIV=02+10" _
                        & " AND t3.DIV=03+10" _
                        & " AND t4.DIV=04+10" _
                        & " AND t5.DIV=05+10" _
                        & " AND t6.DIV=06+10"

                    ' Disposes the reader from the previous outer row before opening the next; on
                    ' the first pass objDR is still Nothing.
                    If objDR IsNot Nothing Then objDR.Dispose()
                    ' A fresh inner reader for this outer row's key; it is left open until the
                    ' next iteration or the Finally block.
                    objDR = dbj.ExecuteSql2(strSQL)

                    ' tbjstr(60) has 61 slots, 0 to 60. Slots 0 to 59 receive the t1 to t6
                    ' columns, and slot 60 is never written.
                    Dim tbjstr(60) As String
                    ' Presets amounts to "0" for offsets 1 to 6, 8 and 9 in each block of ten.
                    ' Offsets 0 (J0001) and 7 (J0017) are not in the list, so those slots stay
                    ' Nothing until a value is read.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        tbjstr(k) = "0"
                    Next

                    ' Only the first joined row is read, and any further matching rows are
                    ' ignored. With no row, every slot keeps the value set above, so all six
                    ' categories fall back together.
                    If objDR.HasRows AndAlso objDR.Read() Then
                        ' Slot = (table number - 1) * 10 + column position, with J0001 at 0 and
                        ' J0011 to J0019 at 1 to 9. For example, t3_J0014 lands in 20 + 4 = 24. A
                        ' null column leaves its slot at its start value ("0" for an amount).
                        If IsDBNull(objDR("t1_J0001")) = False Then tbjstr(0) = objDR("t1_J0001")
                        If IsDBNull(objDR("t1_J0011")) = False Then tbjstr(1) = objDR("t1_J0011")
                        If IsDBNull(objDR("t1_J0012")) = False Then tbjstr(2) = objDR("t1_J0012")
                        If IsDBNull(objDR("t1_J0013")) = False Then tbjstr(3) = objDR("t1_J0013")
                        If IsDBNull(objDR("t1_J0014")) = False Then tbjstr(4) = objDR("t1_J0014")
                        If IsDBNull(objDR("t1_J0015")) = False Then tbjstr(5) = objDR("t1_J0015")
                        If IsDBNull(objDR("t1_J0016")) = False Then tbjstr(6) = objDR("t1_J0016")
                        If IsDBNull(objDR("t1_J0017")) = False Then tbjstr(7) = objDR("t1_J0017")
                        If IsDBNull(objDR("t1_J0018")) = False Then tbjstr(8) = objDR("t1_J0018")
                        If IsDBNull(objDR("t1_J0019")) = False Then tbjstr(9) = objDR("t1_J0019")
                        If IsDBNull(objDR("t2_J0001")) = False Then tbjstr(10) = objDR("t2_J0001")
                        If IsDBNull(objDR("t2_J0011")) = False Then tbjstr(11) = objDR("t2_J0011")
                        If IsDBNull(objDR("t2_J0012")) = False Then tbjstr(12) = objDR("t2_J0012")
                        If IsDBNull(objDR("t2_J0013")) = False Then tbjstr(13) = objDR("t2_J0013")
                        If IsDBNull(objDR("t2_J0014")) = False Then tbjstr(14) = objDR("t2_J0014")
                        If IsDBNull(objDR("t2_J0015")) = False Then tbjstr(15) = objDR("t2_J0015")
                        If IsDBNull(objDR("t2_J0016")) = False Then tbjstr(16) = objDR("t2_J0016")
                        If IsDBNull(objDR("t2_J0017")) = False Then tbjstr(17) = objDR("t2_J0017")
                        If IsDBNull(objDR("t2_J0018")) = False Then tbjstr(18) = objDR("t2_J0018")
                        If IsDBNull(objDR("t2_J0019")) = False Then tbjstr(19) = objDR("t2_J0019")
                        If IsDBNull(objDR("t3_J0001")) = False Then tbjstr(20) = objDR("t3_J0001")
                        If IsDBNull(objDR("t3_J0011")) = False Then tbjstr(21) = objDR("t3_J0011")
                        If IsDBNull(objDR("t3_J0012")) = False Then tbjstr(22) = objDR("t3_J0012")
                        If IsDBNull(objDR("t3_J0013")) = False Then tbjstr(23) = objDR("t3_J0013")
                        If IsDBNull(objDR("t3_J0014")) = False Then tbjstr(24) = objDR("t3_J0014")
                        If IsDBNull(objDR("t3_J0015")) = False Then tbjstr(25) = objDR("t3_J0015")
                        If IsDBNull(objDR("t3_J0016")) = False Then tbjstr(26) = objDR("t3_J0016")
                        If IsDBNull(objDR("t3_J0017")) = False Then tbjstr(27) = objDR("t3_J0017")
                        If IsDBNull(objDR("t3_J0018")) = False Then tbjstr(28) = objDR("t3_J0018")
                        If IsDBNull(objDR("t3_J0019")) = False Then tbjstr(29) = objDR("t3_J0019")
                        If IsDBNull(objDR("t4_J0001")) = False Then tbjstr(30) = objDR("t4_J0001")
                        If IsDBNull(objDR("t4_J0011")) = False Then tbjstr(31) = objDR("t4_J0011")
                        If IsDBNull(objDR("t4_J0012")) = False Then tbjstr(32) = objDR("t4_J0012")
                        If IsDBNull(objDR("t4_J0013")) = False Then tbjstr(33) = objDR("t4_J0013")
                        If IsDBNull(objDR("t4_J0014")) = False Then tbjstr(34) = objDR("t4_J0014")
                        If IsDBNull(objDR("t4_J0015")) = False Then tbjstr(35) = objDR("t4_J0015")
                        If IsDBNull(objDR("t4_J0016")) = False Then tbjstr(36) = objDR("t4_J0016")
                        If IsDBNull(objDR("t4_J0017")) = False Then tbjstr(37) = objDR("t4_J0017")
                        If IsDBNull(objDR("t4_J0018")) = False Then tbjstr(38) = objDR("t4_J0018")
                        If IsDBNull(objDR("t4_J0019")) = False Then tbjstr(39) = objDR("t4_J0019")
                        If IsDBNull(objDR("t5_J0001")) = False Then tbjstr(40) = objDR("t5_J0001")
                        If IsDBNull(objDR("t5_J0011")) = False Then tbjstr(41) = objDR("t5_J0011")
                        If IsDBNull(objDR("t5_J0012")) = False Then tbjstr(42) = objDR("t5_J0012")
                        If IsDBNull(objDR("t5_J0013")) = False Then tbjstr(43) = objDR("t5_J0013")
                        If IsDBNull(objDR("t5_J0014")) = False Then tbjstr(44) = objDR("t5_J0014")
                        If IsDBNull(objDR("t5_J0015")) = False Then tbjstr(45) = objDR("t5_J0015")
                        If IsDBNull(objDR("t5_J0016")) = False Then tbjstr(46) = objDR("t5_J0016")
                        If IsDBNull(objDR("t5_J0017")) = False Then tbjstr(47) = objDR("t5_J0017")
                        If IsDBNull(objDR("t5_J0018")) = False Then tbjstr(48) = objDR("t5_J0018")
                        If IsDBNull(objDR("t5_J0019")) = False Then tbjstr(49) = objDR("t5_J0019")
                        ' The t6 block ends at slot 59, the highest slot filled from the reader.
                        If IsDBNull(objDR("t6_J0001")) = False Then tbjstr(50) = objDR("t6_J0001")
                        If IsDBNull(objDR("t6_J0011")) = False Then tbjstr(51) = objDR("t6_J0011")
                        If IsDBNull(objDR("t6_J0012")) = False Then tbjstr(52) = objDR("t6_J0012")
                        If IsDBNull(objDR("t6_J0013")) = False Then tbjstr(53) = objDR("t6_J0013")
                        If IsDBNull(objDR("t6_J0014")) = False Then tbjstr(54) = objDR("t6_J0014")
                        If IsDBNull(objDR("t6_J0015")) = False Then tbjstr(55) = objDR("t6_J0015")
                        If IsDBNull(objDR("t6_J0016")) = False Then tbjstr(56) = objDR("t6_J0016")
                        If IsDBNull(objDR("t6_J0017")) = False Then tbjstr(57) = objDR("t6_J0017")
                        If IsDBNull(objDR("t6_J0018")) = False Then tbjstr(58) = objDR("t6_J0018")
                        If IsDBNull(objDR("t6_J0019")) = False Then tbjstr(59) = objDR("t6_J0019")

                    End If
                    ' Suffix _k is category k and reads slots (k-1)*10 to (k-1)*10+9, so _4 reads
                    ' 30 to 39. A null category amount is "0" here and is written as zero.
                    Dim J0001_1 As String = tbjstr(0)       '療養給付費
                    ' The J0001 slots (0, 10, 20, 30, 40, 50) were not preset. Without a value
                    ' from the reader these hold Nothing rather than "0".
                    Dim J0001_2 As String = tbjstr(10)      '療養給付費
                    Dim J0001_3 As String = tbjstr(20)      '療養給付費
                    Dim J0001_4 As String = tbjstr(30)      '療養給付費
                    Dim J0001_5 As String = tbjstr(40)      '療養給付費
                    Dim J0001_6 As String = tbjstr(50)      '療養給付費

                    ' J0011 to J0016, J0018 and J0019 come from preset slots, so each one is
                    ' either the column value or "0".
                    Dim J0011_1 As String = tbjstr(1)       '入院療養費
                    Dim J0011_2 As String = tbjstr(11)      '入院療養費
                    Dim J0011_3 As String = tbjstr(21)      '入院療養費
                    Dim J0011_4 As String = tbjstr(31)      '入院療養費
                    Dim J0011_5 As String = tbjstr(41)      '入院療養費
                    Dim J0011_6 As String = tbjstr(51)      '入院療養費

                    Dim J0012_1 As String = tbjstr(2)       '入院時食事療養費
                    Dim J0012_2 As String = tbjstr(12)      '入院時食事療養費
                    Dim J0012_3 As String = tbjstr(22)      '入院時食事療養費
                    Dim J0012_4 As String = tbjstr(32)      '入院時食事療養費
                    Dim J0012_5 As String = tbjstr(42)      '入院時食事療養費
                    Dim J0012_6 As String = tbjstr(52)      '入院時食事療養費

                    Dim J0013_1 As String = tbjstr(3)       '保険外併用療養費
                    Dim J0013_2 As String = tbjstr(13)      '保険外併用療養費
                    Dim J0013_3 As String = tbjstr(23)      '保険外併用療養費
                    Dim J0013_4 As String = tbjstr(33)      '保険外併用療養費
                    Dim J0013_5 As String = tbjstr(43)      '保険外併用療養費
                    Dim J0013_6 As String = tbjstr(53)      '保険外併用療養費

                    Dim J0014_1 As String = tbjstr(4)       '食事療養標準負担額
                    Dim J0014_2 As String = tbjstr(14)      '食事療養標準負担額
                    Dim J0014_3 As String = tbjstr(24)      '食事療養標準負担額
                    Dim J0014_4 As String = tbjstr(34)      '食事療養標準負担額
                    Dim J0014_5 As String = tbjstr(44)      '食事療養標準負担額
                    Dim J0014_6 As String = tbjstr(54)      '食事療養標準負担額

                    Dim J0015_1 As String = tbjstr(5)       '家族療養費
                    Dim J0015_2 As String = tbjstr(15)      '家族療養費
                    Dim J0015_3 As String = tbjstr(25)      '家族療養費
                    Dim J0015_4 As String = tbjstr(35)      '家族療養費
                    Dim J0015_5 As String = tbjstr(45)      '家族療養費
                    Dim J0015_6 As String = tbjstr(55)      '家族療養費

                    Dim J0016_1 As String = tbjstr(6)       'その他の給付費
                    Dim J0016_2 As String = tbjstr(16)      'その他の給付費
                    Dim J0016_3 As String = tbjstr(26)      'その他の給付費
                    Dim J0016_4 As String = tbjstr(36)      'その他の給付費
                    Dim J0016_5 As String = tbjstr(46)      'その他の給付費
                    Dim J0016_6 As String = tbjstr(56)      'その他の給付費

                    ' The J0017 slots 7, 17, 27, 37, 47 and 57 were not preset. They hold Nothing
                    ' when the join returns no row or the column is null.
                    Dim J0017_1 As String = tbjstr(7)       '出産育児一時金
                    Dim J0017_2 As String = tbjstr(17)      '出産育児一時金
                    Dim J0017_3 As String = tbjstr(27)      '出産育児一時金
                    Dim J0017_4 As String = tbjstr(37)      '出産育児一時金
                    Dim J0017_5 As String = tbjstr(47)      '出産育児一時金
                    Dim J0017_6 As String = tbjstr(57)      '出産育児一時金

                    Dim J0018_1 As String = tbjstr(8)       '葬祭費給付費
                    Dim J0018_2 As String = tbjstr(18)      '葬祭費給付費
                    Dim J0018_3 As String = tbjstr(28)      '葬祭費給付費
                    Dim J0018_4 As String = tbjstr(38)      '葬祭費給付費
                    Dim J0018_5 As String = tbjstr(48)      '葬祭費給付費
                    Dim J0018_6 As String = tbjstr(58)      '葬祭費給付費

                    Dim J0019_1 As String = tbjstr(9)       '訪問看護療養費(家族分を除く)
                    Dim J0019_2 As String = tbjstr(19)      '訪問看護療養費(家族分を除く)
                    Dim J0019_3 As String = tbjstr(29)      '訪問看護療養費(家族分を除く)
                    Dim J0019_4 As String = tbjstr(39)      '訪問看護療養費(家族分を除く)
                    Dim J0019_5 As String = tbjstr(49)      '訪問看護療養費(家族分を除く)
                    ' These 60 strings feed the category fields 48 to 53 and 86 to 139 below; the
                    ' outer row's own totals are read straight from objMDR instead.
                    Dim J0019_6 As String = tbjstr(59)      '訪問看護療養費(家族分を除く)

                    ' OUTCNT is not local, so records from this call are appended after whatever
                    ' earlier calls left, and the new record is written at the incremented index.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only grow the last dimension, so each record keeps 201
                    ' fields (0 to 200) and OUTCNT indexes records. Fields 0 to 6 hold the header
                    ' and fields 47 and 77 to 85 the totals. Fields 48 to 53 hold the J0001 value
                    ' of categories 1 to 6. Category k fills fields 86+9(k-1) to 94+9(k-1) with
                    ' its nine other amounts; for example, category 3 fills 104 to 112. Other
                    ' fields of the record are not set here.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '00   データ種別
                    JISYFDW(0, OUTCNT) = Date.Parse(objMDR("tb1_NENDO")).ToString("yy")                     '00,04 西暦2桁
                    ' The prefecture is written as two digits, so TCD 7 gives "07". The field
                    ' before it is the two-digit year of NENDO; for example, 2019 gives "19".
                    JISYFDW(1, OUTCNT) = Val(objMDR("tb1_TCD")).ToString("00")                              '04,02 都道府県番号
                    ' The insurer is written as three digits, so HCD 5 gives "005". A value above
                    ' 999 prints all its digits; for example, 1234 stays "1234".
                    JISYFDW(2, OUTCNT) = Val(objMDR("tb1_HCD")).ToString("000")                             '06,03 保険者番号
                    ' Fixed record number for this kind of record. Below, each J0001 value is
                    ' right-padded with spaces to 10 bytes as measured by LenB and is kept as is
                    ' if already 10 or more. Every other amount becomes a sign character ("0" for
                    ' zero or more, "-" below zero) plus 12 zero-filled digits of its absolute
                    ' value. So 1234 gives "0000000001234" and -56 gives "-000000000056". J0017 is
                    ' multiplied by 100000 first, so 3 gives "0000000300000".
                    JISYFDW(3, OUTCNT) = "03"                                                               '09,02 地財集計レコード番号
                    '報告年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                      '11,06 報告年月日
                    '保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objMDR("tb1_HCD") & " and TCD=" & objMDR("tb1_TCD"))).ToString("0") '17,01 保険者区分
                    'オリジナル
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                '18,84 オリジナル
                    '療養給付費   46
                    JISYFDW(47, OUTCNT) = If(LenB(objMDR("tb1_J0001")) < 10, objMDR("tb1_J0001") & New String(" ", 10 - LenB(objMDR("tb1_J0001"))), objMDR("tb1_J0001"))
                    '入院療養費   76
                    JISYFDW(77, OUTCNT) =
                        If(objMDR("tb1_J0011") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0011"))).ToString("000000000000"))
                    '入院時食事療養費 77
                    JISYFDW(78, OUTCNT) =
                        If(objMDR("tb1_J0012") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0012"))).ToString("000000000000"))
                    '保険外併用療養費 78
                    JISYFDW(79, OUTCNT) =
                        If(objMDR("tb1_J0013") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0013"))).ToString("000000000000"))
                    '食事療養標準負担額   79
                    JISYFDW(80, OUTCNT) =
                        If(objMDR("tb1_J0014") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0014"))).ToString("000000000000"))
                    '家族療養費   80
                    JISYFDW(81, OUTCNT) =
                        If(objMDR("tb1_J0015") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0015"))).ToString("000000000000"))
                    'その他の給付費   81
                    JISYFDW(82, OUTCNT) =
                        If(objMDR("tb1_J0016") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0016"))).ToString("000000000000"))
                    '出産育児一時金（件）  82
                    JISYFDW(83, OUTCNT) =
                        If(objMDR("tb1_J0017") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0017") * 100000)).ToString("000000000000"))
                    '葬祭費給付費（件）   83
                    JISYFDW(84, OUTCNT) =
                        If(objMDR("tb1_J0018") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0018"))).ToString("000000000000"))
                    '家族分を除く訪問看護療養費（件）   84
                    JISYFDW(85, OUTCNT) =
                        If(objMDR("tb1_J0019") >= 0, "0" & Math.Abs(decimal.Parse(objMDR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(objMDR("tb1_J0019"))).ToString("000000000000"))
                    '一般 **************************************
                    '療養給付費   48
                    JISYFDW(48, OUTCNT) = If(LenB(J0001_1) < 10, J0001_1 & New String(" ", 10 - LenB(J0001_1)), J0001_1)
                    '入院療養費   86
                    JISYFDW(86, OUTCNT) = If(CDbl(J0011_1) >= 0, "0" & Math.Abs(decimal.Parse(J0011_1)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0011_1)).ToString("000000000000"))
                    '入院時食事療養費 87
                    JISYFDW(87, OUTCNT) = If(CDbl(J0012_1) >= 0, "0" & Math.Abs(decimal.Parse(J0012_1)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0012_1)).ToString("000000000000"))
                    '保険外併用療養費 88
                    JISYFDW(88, OUTCNT) = If(CDbl(J0013_1) >= 0, "0" & Math.Abs(decimal.Parse(J0013_1)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0013_1)).ToString("000000000000"))
                    '食事療養標準負担額   89
                    JISYFDW(89, OUTCNT) = If(CDbl(J0014_1) >= 0, "0" & Math.Abs(decimal.Parse(J0014_1)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0014_1)).ToString("000000000000"))
                    '家族療養費   90
                    JISYFDW(90, OUTCNT) = If(CDbl(J0015_1) >= 0, "0" & Math.Abs(decimal.Parse(J0015_1)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0015_1)).ToString("000000000000"))
                    'その他の給付費   91
                    JISYFDW(91, OUTCNT) = If(CDbl(J0016_1) >= 0, "0" & Math.Abs(decimal.Parse(J0016_1)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0016_1)).ToString("000000000000"))
                    '出産育児一時金（件）  92
                    JISYFDW(92, OUTCNT) = If(CDbl(J0017_1) >= 0, "0" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_1) * 100000))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_1) * 100000))).ToString("000000000000"))
                    '葬祭費給付費（件）   93
                    JISYFDW(93, OUTCNT) = If(CDbl(J0018_1) >= 0, "0" & Math.Abs(decimal.Parse(J0018_1)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0018_1)).ToString("000000000000"))
                    '家族分を除く訪問看護療養費（件）   94
                    JISYFDW(94, OUTCNT) = If(CDbl(J0019_1) >= 0, "0" & Math.Abs(decimal.Parse(J0019_1)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0019_1)).ToString("000000000000"))
                    '退職 **************************************
                    '療養給付費   49
                    JISYFDW(49, OUTCNT) = If(LenB(J0001_2) < 10, J0001_2 & New String(" ", 10 - LenB(J0001_2)), J0001_2)
                    '入院療養費   95
                    JISYFDW(95, OUTCNT) = If(CDbl(J0011_2) >= 0, "0" & Math.Abs(decimal.Parse(J0011_2)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0011_2)).ToString("000000000000"))
                    '入院時食事療養費 96
                    JISYFDW(96, OUTCNT) = If(CDbl(J0012_2) >= 0, "0" & Math.Abs(decimal.Parse(J0012_2)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0012_2)).ToString("000000000000"))
                    '保険外併用療養費 97
                    JISYFDW(97, OUTCNT) = If(CDbl(J0013_2) >= 0, "0" & Math.Abs(decimal.Parse(J0013_2)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0013_2)).ToString("000000000000"))
                    '食事療養標準負担額   98
                    JISYFDW(98, OUTCNT) = If(CDbl(J0014_2) >= 0, "0" & Math.Abs(decimal.Parse(J0014_2)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0014_2)).ToString("000000000000"))
                    '家族療養費   99
                    JISYFDW(99, OUTCNT) = If(CDbl(J0015_2) >= 0, "0" & Math.Abs(decimal.Parse(J0015_2)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0015_2)).ToString("000000000000"))
                    'その他の給付費   100
                    JISYFDW(100, OUTCNT) = If(CDbl(J0016_2) >= 0, "0" & Math.Abs(decimal.Parse(J0016_2)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0016_2)).ToString("000000000000"))
                    '出産育児一時金（件）  101
                    JISYFDW(101, OUTCNT) = If(CDbl(J0017_2) >= 0, "0" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_2) * 100000))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_2) * 100000))).ToString("000000000000"))
                    '葬祭費給付費（件）   102
                    JISYFDW(102, OUTCNT) = If(CDbl(J0018_2) >= 0, "0" & Math.Abs(decimal.Parse(J0018_2)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0018_2)).ToString("000000000000"))
                    '家族分を除く訪問看護療養費（件）   103
                    JISYFDW(103, OUTCNT) = If(CDbl(J0019_2) >= 0, "0" & Math.Abs(decimal.Parse(J0019_2)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0019_2)).ToString("000000000000"))
                    '一般退職前期 **************************************
                    '療養給付費   50
                    JISYFDW(50, OUTCNT) = If(LenB(J0001_3) < 10, J0001_3 & New String(" ", 10 - LenB(J0001_3)), J0001_3)
                    '入院療養費   104
                    JISYFDW(104, OUTCNT) = If(CDbl(J0011_3) >= 0, "0" & Math.Abs(decimal.Parse(J0011_3)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0011_3)).ToString("000000000000"))
                    '入院時食事療養費 105
                    JISYFDW(105, OUTCNT) = If(CDbl(J0012_3) >= 0, "0" & Math.Abs(decimal.Parse(J0012_3)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0012_3)).ToString("000000000000"))
                    '保険外併用療養費 106
                    JISYFDW(106, OUTCNT) = If(CDbl(J0013_3) >= 0, "0" & Math.Abs(decimal.Parse(J0013_3)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0013_3)).ToString("000000000000"))
                    '食事療養標準負担額   107
                    JISYFDW(107, OUTCNT) = If(CDbl(J0014_3) >= 0, "0" & Math.Abs(decimal.Parse(J0014_3)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0014_3)).ToString("000000000000"))
                    '家族療養費   108
                    JISYFDW(108, OUTCNT) = If(CDbl(J0015_3) >= 0, "0" & Math.Abs(decimal.Parse(J0015_3)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0015_3)).ToString("000000000000"))
                    'その他の給付費   109
                    JISYFDW(109, OUTCNT) = If(CDbl(J0016_3) >= 0, "0" & Math.Abs(decimal.Parse(J0016_3)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0016_3)).ToString("000000000000"))
                    '出産育児一時金   110
                    JISYFDW(110, OUTCNT) = If(CDbl(J0017_3) >= 0, "0" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_3) * 100000))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_3) * 100000))).ToString("000000000000"))
                    '葬祭費給付費（件）   111
                    JISYFDW(111, OUTCNT) = If(CDbl(J0018_3) >= 0, "0" & Math.Abs(decimal.Parse(J0018_3)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0018_3)).ToString("000000000000"))
                    '家族分を除く訪問看護療養費（件）   112
                    JISYFDW(112, OUTCNT) = If(CDbl(J0019_3) >= 0, "0" & Math.Abs(decimal.Parse(J0019_3)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0019_3)).ToString("000000000000"))
                    '退職前期 **************************************
                    '療養給付費   51
                    JISYFDW(51, OUTCNT) = If(LenB(J0001_4) < 10, J0001_4 & New String(" ", 10 - LenB(J0001_4)), J0001_4)
                    '入院療養費   113
                    JISYFDW(113, OUTCNT) = If(CDbl(J0011_4) >= 0, "0" & Math.Abs(decimal.Parse(J0011_4)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0011_4)).ToString("000000000000"))
                    '入院時食事療養費 114
                    JISYFDW(114, OUTCNT) = If(CDbl(J0012_4) >= 0, "0" & Math.Abs(decimal.Parse(J0012_4)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0012_4)).ToString("000000000000"))
                    '保険外併用療養費 115
                    JISYFDW(115, OUTCNT) = If(CDbl(J0013_4) >= 0, "0" & Math.Abs(decimal.Parse(J0013_4)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0013_4)).ToString("000000000000"))
                    '食事療養標準負担額   116
                    JISYFDW(116, OUTCNT) = If(CDbl(J0014_4) >= 0, "0" & Math.Abs(decimal.Parse(J0014_4)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0014_4)).ToString("000000000000"))
                    '家族療養費   117
                    JISYFDW(117, OUTCNT) = If(CDbl(J0015_4) >= 0, "0" & Math.Abs(decimal.Parse(J0015_4)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0015_4)).ToString("000000000000"))
                    'その他の給付費   118
                    JISYFDW(118, OUTCNT) = If(CDbl(J0016_4) >= 0, "0" & Math.Abs(decimal.Parse(J0016_4)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0016_4)).ToString("000000000000"))
                    '出産育児一時金（件）  119
                    JISYFDW(119, OUTCNT) = If(CDbl(J0017_4) >= 0, "0" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_4) * 100000))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_4) * 100000))).ToString("000000000000"))
                    '葬祭費給付費（件）   120
                    JISYFDW(120, OUTCNT) = If(CDbl(J0018_4) >= 0, "0" & Math.Abs(decimal.Parse(J0018_4)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0018_4)).ToString("000000000000"))
                    '家族分を除く訪問看護療養費（件）   121
                    JISYFDW(121, OUTCNT) = If(CDbl(J0019_4) >= 0, "0" & Math.Abs(decimal.Parse(J0019_4)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0019_4)).ToString("000000000000"))
                    '一般後期 **************************************
                    '療養給付費   52
                    JISYFDW(52, OUTCNT) = If(LenB(J0001_5) < 10, J0001_5 & New String(" ", 10 - LenB(J0001_5)), J0001_5)
                    '入院療養費   122
                    JISYFDW(122, OUTCNT) = If(CDbl(J0011_5) >= 0, "0" & Math.Abs(decimal.Parse(J0011_5)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0011_5)).ToString("000000000000"))
                    '入院時食事療養費 123
                    JISYFDW(123, OUTCNT) = If(CDbl(J0012_5) >= 0, "0" & Math.Abs(decimal.Parse(J0012_5)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0012_5)).ToString("000000000000"))
                    '保険外併用療養費 124
                    JISYFDW(124, OUTCNT) = If(CDbl(J0013_5) >= 0, "0" & Math.Abs(decimal.Parse(J0013_5)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0013_5)).ToString("000000000000"))
                    '食事療養標準負担額   125
                    JISYFDW(125, OUTCNT) = If(CDbl(J0014_5) >= 0, "0" & Math.Abs(decimal.Parse(J0014_5)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0014_5)).ToString("000000000000"))
                    '家族療養費   126
                    JISYFDW(126, OUTCNT) = If(CDbl(J0015_5) >= 0, "0" & Math.Abs(decimal.Parse(J0015_5)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0015_5)).ToString("000000000000"))
                    'その他の給付費   127
                    JISYFDW(127, OUTCNT) = If(CDbl(J0016_5) >= 0, "0" & Math.Abs(decimal.Parse(J0016_5)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0016_5)).ToString("000000000000"))
                    '出産育児一時金（件）  128
                    JISYFDW(128, OUTCNT) = If(CDbl(J0017_5) >= 0, "0" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_5) * 100000))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_5) * 100000))).ToString("000000000000"))
                    '葬祭費給付費（件）   129
                    JISYFDW(129, OUTCNT) = If(CDbl(J0018_5) >= 0, "0" & Math.Abs(decimal.Parse(J0018_5)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0018_5)).ToString("000000000000"))
                    '家族分を除く訪問看護療養費（件）   130
                    JISYFDW(130, OUTCNT) = If(CDbl(J0019_5) >= 0, "0" & Math.Abs(decimal.Parse(J0019_5)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0019_5)).ToString("000000000000"))
                    '退職後期 **************************************
                    '療養給付費   53
                    JISYFDW(53, OUTCNT) = If(LenB(J0001_6) < 10, J0001_6 & New String(" ", 10 - LenB(J0001_6)), J0001_6)
                    '入院療養費   131
                    JISYFDW(131, OUTCNT) = If(CDbl(J0011_6) >= 0, "0" & Math.Abs(decimal.Parse(J0011_6)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0011_6)).ToString("000000000000"))
                    '入院時食事療養費 132
                    JISYFDW(132, OUTCNT) = If(CDbl(J0012_6) >= 0, "0" & Math.Abs(decimal.Parse(J0012_6)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0012_6)).ToString("000000000000"))
                    '保険外併用療養費 133
                    JISYFDW(133, OUTCNT) = If(CDbl(J0013_6) >= 0, "0" & Math.Abs(decimal.Parse(J0013_6)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0013_6)).ToString("000000000000"))
                    '食事療養標準負担額   134
                    JISYFDW(134, OUTCNT) = If(CDbl(J0014_6) >= 0, "0" & Math.Abs(decimal.Parse(J0014_6)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0014_6)).ToString("000000000000"))
                    '家族療養費   135
                    JISYFDW(135, OUTCNT) = If(CDbl(J0015_6) >= 0, "0" & Math.Abs(decimal.Parse(J0015_6)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0015_6)).ToString("000000000000"))
                    'その他の給付費   136
                    JISYFDW(136, OUTCNT) = If(CDbl(J0016_6) >= 0, "0" & Math.Abs(decimal.Parse(J0016_6)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0016_6)).ToString("000000000000"))
                    '出産育児一時金（件）  137
                    JISYFDW(137, OUTCNT) = If(CDbl(J0017_6) >= 0, "0" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_6) * 100000))).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(CStr(CDbl(J0017_6) * 100000))).ToString("000000000000"))
                    '葬祭費給付費（件）   138
                    JISYFDW(138, OUTCNT) = If(CDbl(J0018_6) >= 0, "0" & Math.Abs(decimal.Parse(J0018_6)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0018_6)).ToString("000000000000"))
                    '家族分を除く訪問看護療養費（件）   139
                    JISYFDW(139, OUTCNT) = If(CDbl(J0019_6) >= 0, "0" & Math.Abs(decimal.Parse(J0019_6)).ToString("000000000000"), "-" & Math.Abs(decimal.Parse(J0019_6)).ToString("000000000000"))
                End While
            End If

        Catch ex As Exception
            ' Puts the method name in front of the original message and keeps the original as the
            ' inner exception. Records already appended to JISYFDW and the OUTCNT increment for a
            ' partly filled record are not undone.
            Throw (New Exception("DJOY07031F03 " & ex.Message, ex))
        Finally
            ' Runs on success and on failure; objDR is Nothing if the outer query returned no
            ' rows.
            If objDR IsNot Nothing Then objDR.Dispose()
            ' The outer reader is disposed last, after the inner reader that was opened inside its
            ' loop.
            If objMDR IsNot Nothing Then
                objMDR.Dispose()
            End If
        End Try
        ' Reached only when the Try block finishes without an exception.
        DJOY07031F03 = True
        Exit Function

    End Function

End Class
