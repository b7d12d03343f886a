' Exports the DIV 53 rows of JISY08F21F that fall in a year range for one prefecture code, and
' optionally one insurer code, as fixed-width records appended to the JISYFDW array. DJOY07021FZ11
' first reads these base rows. For each one it runs a second query that fetches the six companion
' rows with DIV 54 to 59 sharing its NENDO, TCD and HCD. Each base row becomes one record at
' column OUTCNT of JISYFDW, holding header fields, ten-unit labels and thirteen-character signed
' amounts. OUTCNT and JISYFDW live outside the method and are only grown here, so records from
' earlier calls stay in place and new ones follow them.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '介護事業状況（２１表）
    Public Function DJOY07021FZ11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rs walks the base rows. rs2 holds the joined companion row for the current base row and
        ' is replaced on each pass of the loop.
        Dim rs As OdbcDataReader = Nothing
        Dim rs2 As OdbcDataReader = Nothing
        Dim SelectSql As String = ""
        Dim SelectSql2 As String = ""

        SelectSql = "Select "
        ' Columns J0011 to J0015 and J0017 to J0019 of the base row feed fields 77 to 84, and
        ' J0001 feeds field 47; J0016 is not read.
        SelectSql &= " tb1.NENDO As tb1_NENDO"
        SelectSql &= ", tb1.TCD As tb1_TCD"
        SelectSql &= ", tb1.HCD As tb1_HCD"
        SelectSql &= ", tb1.J0001 As tb1_J0001"
        SelectSql &= ", tb1.J0011 As tb1_J0011"
        SelectSql &= ", tb1.J0012 As tb1_J0012"
        SelectSql &= ", tb1.J0013 As tb1_J0013"
        SelectSql &= ", tb1.J0014 As tb1_J0014"
        SelectSql &= ", tb1.J0015 As tb1_J0015"
        SelectSql &= ", tb1.J0017 As tb1_J0017"
        SelectSql &= ", tb1.J0018 As tb1_J0018"
        SelectSql &= ", tb1.J0019 As tb1_J0019"
        SelectSql &= ", tb1.NENDO  As tb1_NENDO "
        SelectSql &= ", tb1.TCD  As tb1_TCD "
        SelectSql &= ", tb1.HCD  As tb1_HCD "
        ' Only this table supplies values; the two master tables in the WHERE clause act purely as
        ' filters and add no columns.
        SelectSql &= " from JISY08F21F As tb1 "
        ' An empty insurer code selects every insurer of the prefecture; otherwise only that one.
        ' Both branches keep only rows with DIV 53, a 保険者マスタ entry for the same TCD and HCD, a
        ' 報告マスタ J_FPD of 1, and an HCD outside 901 to 914. A row with no 報告マスタ match gets NULL
        ' from the subquery, fails the =1 test and is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds become quoted literals with single quotes doubled. The prefecture
            ' code goes through Val, so only a number reaches the SQL: "13" gives 13, and text
            ' with no leading digits gives 0.
            SelectSql &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "  and   tb1.DIV=53" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                        & " and   HCD=tb1.HCD)=1" _
                        & " and " _
                        & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" _
                        & " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" _
                        & " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" _
                        & " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                        & " and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, plus an HCD equal to Val of the insurer code, so
            ' "012" becomes 12.
            SelectSql &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                        & "   and   tb1.DIV=53" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                        & " and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907'" _
                        & " and tb1.HCD<>'908' and tb1.HCD<>'909'" _
                        & " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" _
                        & " and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result starts as False, but any exception is rethrown below, so a normal return
        ' always yields True, even when nothing matched and no record was added.
        DJOY07021FZ11 = False
        Try
            rs = dbj.ExecuteSql2(SelectSql)
            ' With no base rows the loop is skipped, and OUTCNT and JISYFDW stay unchanged.
            If rs.HasRows Then
                ' The loop runs until Read returns False. Each pass issues one more query, so a
                ' call runs one query plus one per base row.
                Do Until rs.Read = False
                    Dim prmNENDO As Date
                    ' NENDO is read as a Date so it can be written back into the second query as a
                    ' yyyy/MM/dd literal.
                    prmNENDO = rs("tb1_NENDO")
                    SelectSql2 = ""
                    ' Six aliases of the same table each contribute J0001, J0011 to J0015, J0017,
                    ' J0018 and J0019, nine columns apiece, giving 54 values in block order t1 to
                    ' t6.
                    SelectSql2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SelectSql2 &= " FROM JISY08F21F As t1,JISY08F21F As t2,JISY08F21F As t3,JISY08F21F As t4,JISY08F21F As t5,JISY08F21F As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, so a result row exists only
                    ' when all six companion rows are present. If any one DIV is missing, no row
                    ' comes back and all six blocks keep their start values.
                    SelectSql2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
                                & " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
                                & " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
                                & " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
                                & " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
                                & " AND  t1.NENDO='" & prmNENDO.ToString("yyyy/MM/dd") _
                                & "' AND t1.TCD=" & rs("tb1_TCD") _
                                & " AND t1.HCD=" & rs("tb1_HCD")
                    ' 01+53 to 06+53 evaluate in SQL to DIV 54 to 59, one per alias t1 to t6.
                    SelectSql2 &= " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"
                    ' The previous base row's reader is disposed before a new one opens, so at
                    ' most one second reader is open at a time; the last one is closed in Finally.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(SelectSql2)
                    ' DATA has 55 slots, 0 to 54. Slots 0 to 53 hold the joined columns nine per
                    ' block, with block b (counting from 0) starting at 9*b. For example, t3 J0013
                    ' lands at 18+3 = 21. Slot 54 is never written.
                    Dim DATA(54) As String
                    ' Label slots 0, 9, 18, 27, 36 and 45 and the J0017 slots 6, 15, 24, 33, 42
                    ' and 51 are not in this list, so they start as Nothing rather than "0".
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        DATA(k) = "0"
                    Next
                    ' Only the first joined row is read. When no row matches, or a column is NULL,
                    ' the DATA entry keeps its start value, so a missing amount is written as zero.
                    If rs2.HasRows AndAlso rs2.Read Then
                        If Not IsDBNull(rs2("t1_J0001")) Then : DATA(0) = rs2("t1_J0001") : End If
                        If Not IsDBNull(rs2("t1_J0011")) Then : DATA(1) = rs2("t1_J0011") : End If
                        If Not IsDBNull(rs2("t1_J0012")) Then : DATA(2) = rs2("t1_J0012") : End If
                        If Not IsDBNull(rs2("t1_J0013")) Then : DATA(3) = rs2("t1_J0013") : End If
                        If Not IsDBNull(rs2("t1_J0014")) Then : DATA(4) = rs2("t1_J0014") : End If
                        If Not IsDBNull(rs2("t1_J0015")) Then : DATA(5) = rs2("t1_J0015") : End If
                        If Not IsDBNull(rs2("t1_J0017")) Then : DATA(6) = rs2("t1_J0017") : End If
                        If Not IsDBNull(rs2("t1_J0018")) Then : DATA(7) = rs2("t1_J0018") : End If
                        If Not IsDBNull(rs2("t1_J0019")) Then : DATA(8) = rs2("t1_J0019") : End If

                        If Not IsDBNull(rs2("t2_J0001")) Then : DATA(9) = rs2("t2_J0001") : End If
                        If Not IsDBNull(rs2("t2_J0011")) Then : DATA(10) = rs2("t2_J0011") : End If
                        If Not IsDBNull(rs2("t2_J0012")) Then : DATA(11) = rs2("t2_J0012") : End If
                        If Not IsDBNull(rs2("t2_J0013")) Then : DATA(12) = rs2("t2_J0013") : End If
                        If Not IsDBNull(rs2("t2_J0014")) Then : DATA(13) = rs2("t2_J0014") : End If
                        If Not IsDBNull(rs2("t2_J0015")) Then : DATA(14) = rs2("t2_J0015") : End If
                        If Not IsDBNull(rs2("t2_J0017")) Then : DATA(15) = rs2("t2_J0017") : End If
                        If Not IsDBNull(rs2("t2_J0018")) Then : DATA(16) = rs2("t2_J0018") : End If
                        If Not IsDBNull(rs2("t2_J0019")) Then : DATA(17) = rs2("t2_J0019") : End If

                        If Not IsDBNull(rs2("t3_J0001")) Then : DATA(18) = rs2("t3_J0001") : End If
                        If Not IsDBNull(rs2("t3_J0011")) Then : DATA(19) = rs2("t3_J0011") : End If
                        If Not IsDBNull(rs2("t3_J0012")) Then : DATA(20) = rs2("t3_J0012") : End If
                        If Not IsDBNull(rs2("t3_J0013")) Then : DATA(21) = rs2("t3_J0013") : End If
                        If Not IsDBNull(rs2("t3_J0014")) Then : DATA(22) = rs2("t3_J0014") : End If
                        If Not IsDBNull(rs2("t3_J0015")) Then : DATA(23) = rs2("t3_J0015") : End If
                        If Not IsDBNull(rs2("t3_J0017")) Then : DATA(24) = rs2("t3_J0017") : End If
                        If Not IsDBNull(rs2("t3_J0018")) Then : DATA(25) = rs2("t3_J0018") : End If
                        If Not IsDBNull(rs2("t3_J0019")) Then : DATA(26) = rs2("t3_J0019") : End If

                        If Not IsDBNull(rs2("t4_J0001")) Then : DATA(27) = rs2("t4_J0001") : End If
                        If Not IsDBNull(rs2("t4_J0011")) Then : DATA(28) = rs2("t4_J0011") : End If
                        If Not IsDBNull(rs2("t4_J0012")) Then : DATA(29) = rs2("t4_J0012") : End If
                        If Not IsDBNull(rs2("t4_J0013")) Then : DATA(30) = rs2("t4_J0013") : End If
                        If Not IsDBNull(rs2("t4_J0014")) Then : DATA(31) = rs2("t4_J0014") : End If
                        If Not IsDBNull(rs2("t4_J0015")) Then : DATA(32) = rs2("t4_J0015") : End If
                        If Not IsDBNull(rs2("t4_J0017")) Then : DATA(33) = rs2("t4_J0017") : End If
                        If Not IsDBNull(rs2("t4_J0018")) Then : DATA(34) = rs2("t4_J0018") : End If
                        If Not IsDBNull(rs2("t4_J0019")) Then : DATA(35) = rs2("t4_J0019") : End If

                        If Not IsDBNull(rs2("t5_J0001")) Then : DATA(36) = rs2("t5_J0001") : End If
                        If Not IsDBNull(rs2("t5_J0011")) Then : DATA(37) = rs2("t5_J0011") : End If
                        If Not IsDBNull(rs2("t5_J0012")) Then : DATA(38) = rs2("t5_J0012") : End If
                        If Not IsDBNull(rs2("t5_J0013")) Then : DATA(39) = rs2("t5_J0013") : End If
                        If Not IsDBNull(rs2("t5_J0014")) Then : DATA(40) = rs2("t5_J0014") : End If
                        If Not IsDBNull(rs2("t5_J0015")) Then : DATA(41) = rs2("t5_J0015") : End If
                        If Not IsDBNull(rs2("t5_J0017")) Then : DATA(42) = rs2("t5_J0017") : End If
                        If Not IsDBNull(rs2("t5_J0018")) Then : DATA(43) = rs2("t5_J0018") : End If
                        If Not IsDBNull(rs2("t5_J0019")) Then : DATA(44) = rs2("t5_J0019") : End If

                        If Not IsDBNull(rs2("t6_J0001")) Then : DATA(45) = rs2("t6_J0001") : End If
                        If Not IsDBNull(rs2("t6_J0011")) Then : DATA(46) = rs2("t6_J0011") : End If
                        If Not IsDBNull(rs2("t6_J0012")) Then : DATA(47) = rs2("t6_J0012") : End If
                        If Not IsDBNull(rs2("t6_J0013")) Then : DATA(48) = rs2("t6_J0013") : End If
                        If Not IsDBNull(rs2("t6_J0014")) Then : DATA(49) = rs2("t6_J0014") : End If
                        If Not IsDBNull(rs2("t6_J0015")) Then : DATA(50) = rs2("t6_J0015") : End If
                        If Not IsDBNull(rs2("t6_J0017")) Then : DATA(51) = rs2("t6_J0017") : End If
                        If Not IsDBNull(rs2("t6_J0018")) Then : DATA(52) = rs2("t6_J0018") : End If
                        If Not IsDBNull(rs2("t6_J0019")) Then : DATA(53) = rs2("t6_J0019") : End If
                    End If

                    ' The DATA slots are given names by column. The u_ names without m take J0001
                    ' labels, u_ names ending in m take J0011, d0 names ending in m take J0012 and
                    ' plain d0 names take J0013. The h_ names take J0014 and J0015, g_ names take
                    ' J0017 and J0018, and k_ names take J0019. The suffix (d01, d02, hh, gg, kl,
                    ' kk or 01 to 06) picks block t1 to t6.
                    Dim u_d01, u_d02, u_hh, u_gg, u_kl, u_kk As String
                    Dim u_d01m, u_d02m, u_hhm, u_ggm, u_klm, u_kkm As String
                    Dim d01, d02, d03, d04, d05, d06 As String
                    Dim d01m, d02m, d03m, d04m, d05m, d06m As String

                    u_d01 = DATA(0) : u_d02 = DATA(9) : u_hh = DATA(18) : u_gg = DATA(27) : u_kl = DATA(36) : u_kk = DATA(45)
                    u_d01m = DATA(1) : u_d02m = DATA(10) : u_hhm = DATA(19) : u_ggm = DATA(28) : u_klm = DATA(37) : u_kkm = DATA(46)
                    d01m = DATA(2) : d02m = DATA(11) : d03m = DATA(20) : d04m = DATA(29) : d05m = DATA(38) : d06m = DATA(47)
                    d01 = DATA(3) : d02 = DATA(12) : d03 = DATA(21) : d04 = DATA(30) : d05 = DATA(39) : d06 = DATA(48)
                    Dim h_d01m, h_d02m, h_d03m, h_d04m, h_d05m, h_d06m As String
                    Dim h_d01, h_d02, h_d03, h_d04, h_d05, h_d06 As String

                    h_d01m = DATA(4) : h_d02m = DATA(13) : h_d03m = DATA(22) : h_d04m = DATA(31) : h_d05m = DATA(40) : h_d06m = DATA(49)
                    h_d01 = DATA(5) : h_d02 = DATA(14) : h_d03 = DATA(23) : h_d04 = DATA(32) : h_d05 = DATA(41) : h_d06 = DATA(50)
                    Dim g_d01m, g_d02m, g_d03m, g_d04m, g_d05m, g_d06m As String
                    Dim g_d01, g_d02, g_d03, g_d04, g_d05, g_d06 As String

                    g_d01m = DATA(6) : g_d02m = DATA(15) : g_d03m = DATA(24) : g_d04m = DATA(33) : g_d05m = DATA(42) : g_d06m = DATA(51)
                    g_d01 = DATA(7) : g_d02 = DATA(16) : g_d03 = DATA(25) : g_d04 = DATA(34) : g_d05 = DATA(43) : g_d06 = DATA(52)

                    Dim k_d01m, k_d02m, k_d03m, k_d04m, k_d05m, k_d06m As String

                    k_d01m = DATA(8) : k_d02m = DATA(17) : k_d03m = DATA(26) : k_d04m = DATA(35) : k_d05m = DATA(44) : k_d06m = DATA(53)
                    ' One record is appended per base row. OUTCNT moves to the new index, and
                    ' ReDim Preserve grows only the last dimension, so the field dimension stays 0
                    ' to 200 and earlier records keep their contents.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is written as its two-digit year. TCD and HCD are zero-padded to 2 and
                    ' 3 digits, so a TCD of 7 gives "07" and an HCD of 5 gives "005".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "11" '様式番号
                    ' Today's date in yyMMdd, so the same data exported on different days gives
                    ' records that differ in this field.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' DIV is looked up in 保険者マスタ for this row's HCD and TCD through Refer2, and
                    ' Val turns the result into a number before it is formatted with "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. This method writes no fields 7 to 46 or 54 to 76 of
                    ' the new record.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' The base label is padded on the right with spaces up to 10 as counted by
                    ' LenB; a label already at 10 or more is written unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & New String(" ", 10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    ' Each amount becomes a sign character ("0" for zero or above, "-" below)
                    ' followed by its absolute value in twelve digits: 1234 gives "0000000001234"
                    ' and -56 gives "-000000000056". A value of 10^12 or more prints all its
                    ' digits, so the field grows past 13 characters, and any fraction is rounded
                    ' to a whole number by the format.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as digits: 1.5 becomes 150000 and is written "0000000150000".
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' Fields 48 and 85 to 92 come from the DIV 54 block in the same order as the
                    ' base row: label, then J0011, J0012, J0013, J0014, J0015, J0017 scaled by
                    ' 100000, J0018 and J0019.
                    JISYFDW(48, OUTCNT) = If(LenB(u_d01) < 10, u_d01 & New String(" ", 10 - LenB(u_d01)), u_d01)
                    ' The String amounts are compared with 0 and parsed as Decimal, so a slot
                    ' still holding the prefilled "0" writes "0000000000000".
                    JISYFDW(85, OUTCNT) = If(u_d01m >= 0, "0" & Math.Abs(Decimal.Parse(u_d01m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u_d01m)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(d01m >= 0, "0" & Math.Abs(Decimal.Parse(d01m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d01m)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(d01 >= 0, "0" & Math.Abs(Decimal.Parse(d01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d01)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(h_d01m >= 0, "0" & Math.Abs(Decimal.Parse(h_d01m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d01m)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(h_d01 >= 0, "0" & Math.Abs(Decimal.Parse(h_d01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d01)).ToString("000000000000"))
                    ' The same 100000 scaling used for field 82 applies to the J0017 value of each
                    ' companion block.
                    JISYFDW(90, OUTCNT) = If(g_d01m >= 0, "0" & Math.Abs(Decimal.Parse(g_d01m * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d01m * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(g_d01 >= 0, "0" & Math.Abs(Decimal.Parse(g_d01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d01)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(k_d01m >= 0, "0" & Math.Abs(Decimal.Parse(k_d01m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(k_d01m)).ToString("000000000000"))

                    ' DIV 55 block: label in field 49 and amounts in 93 to 100. Each later block
                    ' moves the label by one field and the amounts by eight.
                    JISYFDW(49, OUTCNT) = If(LenB(u_d02) < 10, u_d02 & New String(" ", 10 - LenB(u_d02)), u_d02)
                    JISYFDW(93, OUTCNT) = If(u_d02m >= 0, "0" & Math.Abs(Decimal.Parse(u_d02m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u_d02m)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(d02m >= 0, "0" & Math.Abs(Decimal.Parse(d02m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d02m)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(d02 >= 0, "0" & Math.Abs(Decimal.Parse(d02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d02)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(h_d02m >= 0, "0" & Math.Abs(Decimal.Parse(h_d02m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d02m)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(h_d02 >= 0, "0" & Math.Abs(Decimal.Parse(h_d02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d02)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(g_d02m >= 0, "0" & Math.Abs(Decimal.Parse(g_d02m * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d02m * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(g_d02 >= 0, "0" & Math.Abs(Decimal.Parse(g_d02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d02)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(k_d02m >= 0, "0" & Math.Abs(Decimal.Parse(k_d02m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(k_d02m)).ToString("000000000000"))

                    ' DIV 56 block: label in field 50 and amounts in 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(u_hh) < 10, u_hh & New String(" ", 10 - LenB(u_hh)), u_hh)
                    JISYFDW(101, OUTCNT) = If(u_hhm >= 0, "0" & Math.Abs(Decimal.Parse(u_hhm)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u_hhm)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(d03m >= 0, "0" & Math.Abs(Decimal.Parse(d03m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d03m)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(d03 >= 0, "0" & Math.Abs(Decimal.Parse(d03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d03)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(h_d03m >= 0, "0" & Math.Abs(Decimal.Parse(h_d03m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d03m)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(h_d03 >= 0, "0" & Math.Abs(Decimal.Parse(h_d03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d03)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(g_d03m >= 0, "0" & Math.Abs(Decimal.Parse(g_d03m * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d03m * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(g_d03 >= 0, "0" & Math.Abs(Decimal.Parse(g_d03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d03)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(k_d03m >= 0, "0" & Math.Abs(Decimal.Parse(k_d03m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(k_d03m)).ToString("000000000000"))

                    ' DIV 57 block: label in field 51 and amounts in 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(u_gg) < 10, u_gg & New String(" ", 10 - LenB(u_gg)), u_gg)
                    JISYFDW(109, OUTCNT) = If(u_ggm >= 0, "0" & Math.Abs(Decimal.Parse(u_ggm)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u_ggm)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(d04m >= 0, "0" & Math.Abs(Decimal.Parse(d04m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d04m)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(d04 >= 0, "0" & Math.Abs(Decimal.Parse(d04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d04)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(h_d04m >= 0, "0" & Math.Abs(Decimal.Parse(h_d04m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d04m)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(h_d04 >= 0, "0" & Math.Abs(Decimal.Parse(h_d04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d04)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(g_d04m >= 0, "0" & Math.Abs(Decimal.Parse(g_d04m * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d04m * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(g_d04 >= 0, "0" & Math.Abs(Decimal.Parse(g_d04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d04)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(k_d04m >= 0, "0" & Math.Abs(Decimal.Parse(k_d04m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(k_d04m)).ToString("000000000000"))

                    ' DIV 58 block: label in field 52 and amounts in 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(u_kl) < 10, u_kl & New String(" ", 10 - LenB(u_kl)), u_kl)
                    JISYFDW(117, OUTCNT) = If(u_klm >= 0, "0" & Math.Abs(Decimal.Parse(u_klm)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u_klm)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(d05m >= 0, "0" & Math.Abs(Decimal.Parse(d05m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d05m)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(d05 >= 0, "0" & Math.Abs(Decimal.Parse(d05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d05)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(h_d05m >= 0, "0" & Math.Abs(Decimal.Parse(h_d05m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d05m)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(h_d05 >= 0, "0" & Math.Abs(Decimal.Parse(h_d05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d05)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(g_d05m >= 0, "0" & Math.Abs(Decimal.Parse(g_d05m * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d05m * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(g_d05 >= 0, "0" & Math.Abs(Decimal.Parse(g_d05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d05)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(k_d05m >= 0, "0" & Math.Abs(Decimal.Parse(k_d05m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(k_d05m)).ToString("000000000000"))

                    ' DIV 59 block: label in field 53 and amounts in 125 to 132, the highest field
                    ' this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(u_kk) < 10, u_kk & New String(" ", 10 - LenB(u_kk)), u_kk)
                    JISYFDW(125, OUTCNT) = If(u_kkm >= 0, "0" & Math.Abs(Decimal.Parse(u_kkm)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u_kkm)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(d06m >= 0, "0" & Math.Abs(Decimal.Parse(d06m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d06m)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(d06 >= 0, "0" & Math.Abs(Decimal.Parse(d06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d06)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(h_d06m >= 0, "0" & Math.Abs(Decimal.Parse(h_d06m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d06m)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(h_d06 >= 0, "0" & Math.Abs(Decimal.Parse(h_d06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(h_d06)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(g_d06m >= 0, "0" & Math.Abs(Decimal.Parse(g_d06m * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d06m * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(g_d06 >= 0, "0" & Math.Abs(Decimal.Parse(g_d06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(g_d06)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(k_d06m >= 0, "0" & Math.Abs(Decimal.Parse(k_d06m)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(k_d06m)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' Any failure, including a parse or conversion error on one row, is rethrown with the
            ' method name before the message and the original as inner exception. Records appended
            ' before the failure, and the raised OUTCNT, remain.
            Throw New Exception("DJOY07021FZ11 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and on error; rs2 is still Nothing when no base
            ' row was read.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        DJOY07021FZ11 = True
    End Function

End Class
