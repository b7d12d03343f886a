' Builds one fixed-layout output record for each matching insurer-year in JISY08F41 and stores the
' records as columns of the string array JISYFDW, with OUTCNT holding the index of the last filled
' column. DJOY07041F01 first reads the DIV=1 rows selected by year range, prefecture and optional
' insurer. For each of those rows it runs a self-join that fetches the DIV 2 to 7 rows of the same
' year, prefecture and insurer, and a lookup of J0151 in JISY08F42. Amount columns are written as
' a sign character followed by at least twelve zero-padded digits, and J0001 text is space-padded
' to ten. The two private helpers shape caller input before it is concatenated into the first
' query; Option Strict Off lets the method compare strings with numbers and assign reader values
' to Date and String without explicit conversions.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math
Partial Public Class FPDCLASSjH30

    '**********************************************
    '***  共通出力                              ***
    '**********************************************
    Public Function DJOY07041F01(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '-----------------------------------------------------------------
        '添付表Ⅸ-2-(1)-①　【所見総括　】（別表第20号）
        '-----------------------------------------------------------------
        Dim CDW As OdbcDataReader = Nothing
        ' CDWT is reused for each secondary query and is disposed before every reassignment and
        ' once more in Finally, so at most one of these readers is open at a time alongside CDW.
        Dim CDWT As OdbcDataReader = Nothing
        Dim wsql As String = ""
        Dim wsql2 As String = ""
        ' OUTCNT starts at -1 so that the first row's increment lands on column 0, which the ReDim
        ' just below already creates; if no row matches, OUTCNT stays -1 and JISYFDW keeps one
        ' empty column, so callers must go by OUTCNT, not by the array's upper bound.
        OUTCNT = -1
        ' Slots run from 0 to 200 in the first dimension and records in the second; ReDim Preserve
        ' can grow only the last dimension, which is why each record is a column rather than a
        ' row.
        ReDim JISYFDW(200, 0)

        '****************************
        '処理年月範囲年度内
        '****************************
        wsql = "Select "
        ' Columns are read back by these aliases; for example tb1_J0017 feeds slot 83 and
        ' tb1_J0001 feeds slot 47.
        wsql &= " tb1.NENDO As tb1_NENDO"
        wsql &= ", tb1.TCD As tb1_TCD"
        wsql &= ", tb1.HCD As tb1_HCD"
        wsql &= ", tb1.NENDO " & " As tb1_NENDO "
        wsql &= ", tb1.TCD " & " As tb1_TCD "
        wsql &= ", tb1.J0001 As tb1_J0001"
        wsql &= ", tb1.J0011 As tb1_J0011"
        wsql &= ", tb1.J0012 As tb1_J0012"
        wsql &= ", tb1.J0013 As tb1_J0013"
        wsql &= ", tb1.J0014 As tb1_J0014"
        wsql &= ", tb1.J0015 As tb1_J0015"
        wsql &= ", tb1.J0016 As tb1_J0016"
        wsql &= ", tb1.J0017 As tb1_J0017"
        wsql &= ", tb1.J0018 As tb1_J0018"
        wsql &= ", tb1.J0019 As tb1_J0019"
        wsql &= ", tb1.HCD " & " As tb1_HCD "
        wsql &= " from JISY08F41 As tb1 "
        ' In VB an empty or Nothing string compares equal to "", so either value selects every
        ' insurer of the prefecture; the two branches differ only in the extra tb1.HCD filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Besides the year range and the prefecture, a row is kept only if its HCD/TCD pair
            ' exists in 保険者マスタ, the matching 報告マスタ row has J_FPD=1, and HCD is none of the listed
            ' values 901 to 914.
            wsql &= " where " & " tb1.NENDO between '" & DJOY07041SqlText(g開始年度) & "' and '" & DJOY07041SqlText(g終了年度) & "' " & "  and " & "  tb1.TCD=" & DJOY07041SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and " & "  tb1.DIV=1" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter with the insurer narrowed; the number goes through DJOY07041SqlNumber,
            ' so "013" and "13" both become 13 and a non-numeric value becomes 0.
            wsql &= " where " & " tb1.NENDO between '" & DJOY07041SqlText(g開始年度) & "' and '" & DJOY07041SqlText(g終了年度) & "' " & "  and " & "  tb1.TCD=" & DJOY07041SqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and " & "  tb1.HCD=" & DJOY07041SqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and " & "  tb1.DIV=1" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1" & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        Dim kk As Boolean = False
        Try

            ' The main reader is read forward once, and all per-row work, including both secondary
            ' queries, happens while it stays open.
            CDW = dbj.ExecuteSql2(wsql)
            If CDW.HasRows Then
                ' Each outer row produces exactly one column in JISYFDW, in the order the reader
                ' returns rows; the query has no ORDER BY.
                While CDW.Read()
                    '給付算定年月:仮保存　翌月
                    Dim wW年度 As Date = CDW("tb1_NENDO")
                    '月以外
                    Dim c1 As String() = New String(60) {}
                    ' Indices whose last digit is 1 to 9 hold amounts and start at "0"; indices 0,
                    ' 10, 20, 30, 40 and 50 hold J0001 text and start as Nothing.
                    For k As Integer = 0 To 59
                        If k Mod 10 <> 0 Then c1(k) = "0"
                    Next

                    wsql2 = ""
                    wsql2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases t1 to t6 are the same table joined on NENDO, TCD and HCD,
                    ' one alias per DIV, so a single result row carries all six sections side by
                    ' side.
                    wsql2 &= " FROM JISY08F41 As t1," & "JISY08F41 As t2," & "JISY08F41 As t3," & "JISY08F41 As t4," & "JISY08F41 As t5," & "JISY08F41 As t6"
                    ' The inner row is tied to the current outer row by its NENDO, TCD and HCD.
                    wsql2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & wW年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & CDW("tb1_TCD") & " AND t1.HCD=" & CDW("tb1_HCD")
                    ' The SQL evaluates 01+1 and the others, giving t1 DIV 2 up to t6 DIV 7; if
                    ' any one of these six DIV rows is missing, the inner join returns nothing at
                    ' all.
                    wsql2 &= " AND t1.DIV=" & "01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"
                    ' Disposing before reassigning closes the reader left by the previous query
                    ' before the next one is opened.
                    If CDWT IsNot Nothing Then CDWT.Dispose()
                    CDWT = dbj.ExecuteSql2(wsql2)
                    ' Any amount that is NULL stays "0" in c1, and every amount does when the
                    ' join finds no row.
                    If CDWT.HasRows AndAlso CDWT.Read() Then
                        ' c1 is laid out as 10 × (DIV - 2) + offset, with offset 0 for J0001 and 1
                        ' to 9 for J0011 to J0019; for example DIV 4 J0017 comes from t3 and lands
                        ' in c1(27).
                        If IsDBNull(CDWT("t1_J0001")) = False Then c1(0) = CDWT("t1_J0001")
                        If IsDBNull(CDWT("t1_J0011")) = False Then c1(1) = CDWT("t1_J0011")
                        If IsDBNull(CDWT("t1_J0012")) = False Then c1(2) = CDWT("t1_J0012")
                        If IsDBNull(CDWT("t1_J0013")) = False Then c1(3) = CDWT("t1_J0013")
                        If IsDBNull(CDWT("t1_J0014")) = False Then c1(4) = CDWT("t1_J0014")
                        If IsDBNull(CDWT("t1_J0015")) = False Then c1(5) = CDWT("t1_J0015")
                        If IsDBNull(CDWT("t1_J0016")) = False Then c1(6) = CDWT("t1_J0016")
                        If IsDBNull(CDWT("t1_J0017")) = False Then c1(7) = CDWT("t1_J0017")
                        If IsDBNull(CDWT("t1_J0018")) = False Then c1(8) = CDWT("t1_J0018")
                        If IsDBNull(CDWT("t1_J0019")) = False Then c1(9) = CDWT("t1_J0019")

                        ' t2 is DIV 3 and fills indices 10 to 19; the later blocks continue the
                        ' same pattern up to t6, DIV 7, at 50 to 59.
                        If IsDBNull(CDWT("t2_J0001")) = False Then c1(10) = CDWT("t2_J0001")
                        If IsDBNull(CDWT("t2_J0011")) = False Then c1(11) = CDWT("t2_J0011")
                        If IsDBNull(CDWT("t2_J0012")) = False Then c1(12) = CDWT("t2_J0012")
                        If IsDBNull(CDWT("t2_J0013")) = False Then c1(13) = CDWT("t2_J0013")
                        If IsDBNull(CDWT("t2_J0014")) = False Then c1(14) = CDWT("t2_J0014")
                        If IsDBNull(CDWT("t2_J0015")) = False Then c1(15) = CDWT("t2_J0015")
                        If IsDBNull(CDWT("t2_J0016")) = False Then c1(16) = CDWT("t2_J0016")
                        If IsDBNull(CDWT("t2_J0017")) = False Then c1(17) = CDWT("t2_J0017")
                        If IsDBNull(CDWT("t2_J0018")) = False Then c1(18) = CDWT("t2_J0018")
                        If IsDBNull(CDWT("t2_J0019")) = False Then c1(19) = CDWT("t2_J0019")

                        If IsDBNull(CDWT("t3_J0001")) = False Then c1(20) = CDWT("t3_J0001")
                        If IsDBNull(CDWT("t3_J0011")) = False Then c1(21) = CDWT("t3_J0011")
                        If IsDBNull(CDWT("t3_J0012")) = False Then c1(22) = CDWT("t3_J0012")
                        If IsDBNull(CDWT("t3_J0013")) = False Then c1(23) = CDWT("t3_J0013")
                        If IsDBNull(CDWT("t3_J0014")) = False Then c1(24) = CDWT("t3_J0014")
                        If IsDBNull(CDWT("t3_J0015")) = False Then c1(25) = CDWT("t3_J0015")
                        If IsDBNull(CDWT("t3_J0016")) = False Then c1(26) = CDWT("t3_J0016")
                        If IsDBNull(CDWT("t3_J0017")) = False Then c1(27) = CDWT("t3_J0017")
                        If IsDBNull(CDWT("t3_J0018")) = False Then c1(28) = CDWT("t3_J0018")
                        If IsDBNull(CDWT("t3_J0019")) = False Then c1(29) = CDWT("t3_J0019")

                        If IsDBNull(CDWT("t4_J0001")) = False Then c1(30) = CDWT("t4_J0001")
                        If IsDBNull(CDWT("t4_J0011")) = False Then c1(31) = CDWT("t4_J0011")
                        If IsDBNull(CDWT("t4_J0012")) = False Then c1(32) = CDWT("t4_J0012")
                        If IsDBNull(CDWT("t4_J0013")) = False Then c1(33) = CDWT("t4_J0013")
                        If IsDBNull(CDWT("t4_J0014")) = False Then c1(34) = CDWT("t4_J0014")
                        If IsDBNull(CDWT("t4_J0015")) = False Then c1(35) = CDWT("t4_J0015")
                        If IsDBNull(CDWT("t4_J0016")) = False Then c1(36) = CDWT("t4_J0016")
                        If IsDBNull(CDWT("t4_J0017")) = False Then c1(37) = CDWT("t4_J0017")
                        If IsDBNull(CDWT("t4_J0018")) = False Then c1(38) = CDWT("t4_J0018")
                        If IsDBNull(CDWT("t4_J0019")) = False Then c1(39) = CDWT("t4_J0019")

                        If IsDBNull(CDWT("t5_J0001")) = False Then c1(40) = CDWT("t5_J0001")
                        If IsDBNull(CDWT("t5_J0011")) = False Then c1(41) = CDWT("t5_J0011")
                        If IsDBNull(CDWT("t5_J0012")) = False Then c1(42) = CDWT("t5_J0012")
                        If IsDBNull(CDWT("t5_J0013")) = False Then c1(43) = CDWT("t5_J0013")
                        If IsDBNull(CDWT("t5_J0014")) = False Then c1(44) = CDWT("t5_J0014")
                        If IsDBNull(CDWT("t5_J0015")) = False Then c1(45) = CDWT("t5_J0015")
                        If IsDBNull(CDWT("t5_J0016")) = False Then c1(46) = CDWT("t5_J0016")
                        If IsDBNull(CDWT("t5_J0017")) = False Then c1(47) = CDWT("t5_J0017")
                        If IsDBNull(CDWT("t5_J0018")) = False Then c1(48) = CDWT("t5_J0018")
                        If IsDBNull(CDWT("t5_J0019")) = False Then c1(49) = CDWT("t5_J0019")

                        If IsDBNull(CDWT("t6_J0001")) = False Then c1(50) = CDWT("t6_J0001")
                        If IsDBNull(CDWT("t6_J0011")) = False Then c1(51) = CDWT("t6_J0011")
                        If IsDBNull(CDWT("t6_J0012")) = False Then c1(52) = CDWT("t6_J0012")
                        If IsDBNull(CDWT("t6_J0013")) = False Then c1(53) = CDWT("t6_J0013")
                        If IsDBNull(CDWT("t6_J0014")) = False Then c1(54) = CDWT("t6_J0014")
                        If IsDBNull(CDWT("t6_J0015")) = False Then c1(55) = CDWT("t6_J0015")
                        If IsDBNull(CDWT("t6_J0016")) = False Then c1(56) = CDWT("t6_J0016")
                        If IsDBNull(CDWT("t6_J0017")) = False Then c1(57) = CDWT("t6_J0017")
                        If IsDBNull(CDWT("t6_J0018")) = False Then c1(58) = CDWT("t6_J0018")
                        If IsDBNull(CDWT("t6_J0019")) = False Then c1(59) = CDWT("t6_J0019")

                    End If

                    '契約状況　スキーマー
                    wsql2 = ""
                    ' JISY08F42 is matched on the same year, prefecture and insurer; only the
                    ' first row read is used if several match.
                    wsql2 &= "SELECT t1.J0151 As t1_J0151"
                    wsql2 &= " FROM JISY08F42 As t1"
                    wsql2 &= " WHERE  t1.NENDO='" & wW年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & CDW("tb1_TCD") & " AND t1.HCD=" & CDW("tb1_HCD")
                    ' Closes the join reader before the JISY08F42 query reuses the variable.
                    If CDWT IsNot Nothing Then CDWT.Dispose()
                    CDWT = dbj.ExecuteSql2(wsql2)
                    ' Only c7(0) is used. If there is no JISY08F42 row or J0151 is NULL, it stays
                    ' "0" and is still passed to slot 140.
                    Dim c7 As String() = New String(1) {}
                    c7(0) = "0"
                    If CDWT.HasRows AndAlso CDWT.Read() Then
                        If IsDBNull(CDWT("t1_J0151")) = False Then c7(0) = CDWT("t1_J0151")
                    End If

                    '読込み
                    Dim wDAST01F01 As String = c7(0)

                    ' The wDAST02F variables regroup c1 by column instead of by DIV: wDAST02F(n)
                    ' takes c1(10 × ((n-1) Mod 6) + (n-1) \ 6), so F01 to F06 are J0001 of DIV 2
                    ' to 7, F07 to F12 are J0011 of DIV 2 to 7, and so on; F45 is c1(27), DIV 4
                    ' J0017.
                    Dim wDAST02F01 As String = c1(0)
                    Dim wDAST02F02 As String = c1(10)
                    Dim wDAST02F03 As String = c1(20)
                    Dim wDAST02F04 As String = c1(30)
                    Dim wDAST02F05 As String = c1(40)
                    Dim wDAST02F06 As String = c1(50)

                    Dim wDAST02F07 As String = c1(1)
                    Dim wDAST02F08 As String = c1(11)
                    Dim wDAST02F09 As String = c1(21)
                    Dim wDAST02F10 As String = c1(31)
                    Dim wDAST02F11 As String = c1(41)
                    Dim wDAST02F12 As String = c1(51)

                    Dim wDAST02F13 As String = c1(2)
                    Dim wDAST02F14 As String = c1(12)
                    Dim wDAST02F15 As String = c1(22)
                    Dim wDAST02F16 As String = c1(32)
                    Dim wDAST02F17 As String = c1(42)
                    Dim wDAST02F18 As String = c1(52)

                    Dim wDAST02F19 As String = c1(3)
                    Dim wDAST02F20 As String = c1(13)
                    Dim wDAST02F21 As String = c1(23)
                    Dim wDAST02F22 As String = c1(33)
                    Dim wDAST02F23 As String = c1(43)
                    Dim wDAST02F24 As String = c1(53)

                    Dim wDAST02F25 As String = c1(4)
                    Dim wDAST02F26 As String = c1(14)
                    Dim wDAST02F27 As String = c1(24)
                    Dim wDAST02F28 As String = c1(34)
                    Dim wDAST02F29 As String = c1(44)
                    Dim wDAST02F30 As String = c1(54)

                    Dim wDAST02F31 As String = c1(5)
                    Dim wDAST02F32 As String = c1(15)
                    Dim wDAST02F33 As String = c1(25)
                    Dim wDAST02F34 As String = c1(35)
                    Dim wDAST02F35 As String = c1(45)
                    Dim wDAST02F36 As String = c1(55)

                    Dim wDAST02F37 As String = c1(6)
                    Dim wDAST02F38 As String = c1(16)
                    Dim wDAST02F39 As String = c1(26)
                    Dim wDAST02F40 As String = c1(36)
                    Dim wDAST02F41 As String = c1(46)
                    Dim wDAST02F42 As String = c1(56)

                    Dim wDAST02F43 As String = c1(7)
                    Dim wDAST02F44 As String = c1(17)
                    Dim wDAST02F45 As String = c1(27)
                    Dim wDAST02F46 As String = c1(37)
                    Dim wDAST02F47 As String = c1(47)
                    Dim wDAST02F48 As String = c1(57)

                    Dim wDAST02F49 As String = c1(8)
                    Dim wDAST02F50 As String = c1(18)
                    Dim wDAST02F51 As String = c1(28)
                    Dim wDAST02F52 As String = c1(38)
                    Dim wDAST02F53 As String = c1(48)
                    Dim wDAST02F54 As String = c1(58)

                    Dim wDAST02F55 As String = c1(9)
                    Dim wDAST02F56 As String = c1(19)
                    Dim wDAST02F57 As String = c1(29)
                    Dim wDAST02F58 As String = c1(39)
                    Dim wDAST02F59 As String = c1(49)
                    Dim wDAST02F60 As String = c1(59)

                    '***********************
                    '     出力用1
                    '***********************
                    OUTCNT += 1
                    ' Preserve keeps every earlier column; the new column's slots start as
                    ' Nothing, and slots this method never assigns (7 to 46, 54 to 76 and 141 to
                    ' 200) stay that way.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is parsed again from the reader value and cut to a two-digit year, so
                    ' a date in 2021 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(CDW("tb1_NENDO")).ToString("yy")                     '年度
                    ' Val takes the leading number of the value before padding to two digits; 1
                    ' gives "01" and 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(CDW("tb1_TCD")).ToString("00")                               '都道府県番号
                    ' HCD is padded to three digits, so 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(CDW("tb1_HCD")).ToString("000")                              '保険者番号
                    JISYFDW(3, OUTCNT) = "01"                                                             '施設区分
                    ' This slot holds the run date rather than data, so running on another day
                    ' changes it.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                    '処理年月日
                    ' The condition is built from the current HCD and TCD; Val turns whatever
                    ' Refer2 returns into a number, so an empty or non-numeric result is written
                    ' as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & CDW("tb1_HCD") & " and TCD=" & CDW("tb1_TCD"))).ToString("0")         '種別区分番号

                    ' Slot 6 is fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' The >= 0 test converts the string to a number under Option Strict Off; the
                    ' value is scaled by 100000000 and written as "0" or "-" plus at least twelve
                    ' digits, e.g. "0.05" gives 5000000 and "0000005000000", "-0.05" gives
                    ' "-000005000000", and the default "0" gives "0000000000000".
                    JISYFDW(140, OUTCNT) = If(wDAST01F01 >= 0, "0" & Abs(Decimal.Parse((wDAST01F01 * 100000000))).ToString("000000000000"), "-" & Abs(Decimal.Parse((wDAST01F01 * 100000000))).ToString("000000000000"))   '事業所負担平均金額

                    ' LenB measures the text and spaces fill it out to 10; a value already 10 or
                    ' longer passes through unchanged, not truncated, so "AB" becomes "AB" plus 8
                    ' spaces.
                    JISYFDW(47, OUTCNT) = If(LenB(CDW("tb1_J0001")) < 10, CDW("tb1_J0001") & Space(10 - LenB(CDW("tb1_J0001"))), CDW("tb1_J0001"))

                    ' Slots 77 to 85 are DIV 1's J0011 to J0019 in order, and each following block
                    ' of nine belongs to the next DIV, so DIV d starts at 77 + 9 × (d - 1), ending
                    ' with DIV 7 at 131 to 139; 42 is written "0000000000042" and -42
                    ' "-000000000042".
                    JISYFDW(77, OUTCNT) = If(CDW("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0011"))).ToString("000000000000"))          '有給休暇取得状況(日数)
                    JISYFDW(78, OUTCNT) = If(CDW("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0012"))).ToString("000000000000"))          '最長継続勤務期間　≧3年
                    JISYFDW(79, OUTCNT) = If(CDW("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0013"))).ToString("000000000000"))          '最長継続勤務期間　≧5年
                    JISYFDW(80, OUTCNT) = If(CDW("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0014"))).ToString("000000000000"))          '最長継続勤務期間　≧7年
                    JISYFDW(81, OUTCNT) = If(CDW("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0015"))).ToString("000000000000"))          '最長継続勤務期間　≧10年
                    JISYFDW(82, OUTCNT) = If(CDW("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0016"))).ToString("000000000000"))          '最長継続勤務期間　≧15年
                    ' J0017 alone is scaled by 100000 before formatting, here and in every later
                    ' block; 1.5 becomes 150000 and is written "0000000150000".
                    JISYFDW(83, OUTCNT) = If(CDW("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0017") * 100000)).ToString("000000000000"))   '事業主からの寄付金額
                    JISYFDW(84, OUTCNT) = If(CDW("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0018"))).ToString("000000000000"))          '他の保険者からの移換金有
                    JISYFDW(85, OUTCNT) = If(CDW("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(CDW("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CDW("tb1_J0019"))).ToString("000000000000"))          '他の保険者への移換金有


                    ' Slot 48 is DIV 2's J0001; slots 47 to 53 hold J0001 for DIV 1 to 7 in order,
                    ' padded the same way as slot 47.
                    JISYFDW(48, OUTCNT) = If(LenB(wDAST02F01) < 10, wDAST02F01 & Space(10 - LenB(wDAST02F01)), wDAST02F01)

                    ' DIV 2 block, slots 86 to 94, taken from the regrouped variables whose c1
                    ' indices are 1 to 9.
                    JISYFDW(86, OUTCNT) = If(wDAST02F07 >= 0, "0" & Abs(Decimal.Parse(wDAST02F07)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F07)).ToString("000000000000"))          '有給休暇取得状況(日数)
                    JISYFDW(87, OUTCNT) = If(wDAST02F13 >= 0, "0" & Abs(Decimal.Parse(wDAST02F13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F13)).ToString("000000000000"))          '最長継続勤務期間　≧3年
                    JISYFDW(88, OUTCNT) = If(wDAST02F19 >= 0, "0" & Abs(Decimal.Parse(wDAST02F19)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F19)).ToString("000000000000"))          '最長継続勤務期間　≧5年
                    JISYFDW(89, OUTCNT) = If(wDAST02F25 >= 0, "0" & Abs(Decimal.Parse(wDAST02F25)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F25)).ToString("000000000000"))          '最長継続勤務期間　≧7年
                    JISYFDW(90, OUTCNT) = If(wDAST02F31 >= 0, "0" & Abs(Decimal.Parse(wDAST02F31)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F31)).ToString("000000000000"))          '最長継続勤務期間　≧10年
                    JISYFDW(91, OUTCNT) = If(wDAST02F37 >= 0, "0" & Abs(Decimal.Parse(wDAST02F37)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F37)).ToString("000000000000"))          '最長継続勤務期間　≧15年
                    JISYFDW(92, OUTCNT) = If(wDAST02F43 >= 0, "0" & Abs(Decimal.Parse(wDAST02F43 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F43 * 100000)).ToString("000000000000"))   '事業主からの寄付金額
                    JISYFDW(93, OUTCNT) = If(wDAST02F49 >= 0, "0" & Abs(Decimal.Parse(wDAST02F49)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F49)).ToString("000000000000"))          '他の保険者からの移換金有
                    JISYFDW(94, OUTCNT) = If(wDAST02F55 >= 0, "0" & Abs(Decimal.Parse(wDAST02F55)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F55)).ToString("000000000000"))          '他の保険者への移換金有


                    ' DIV 3 J0001; its amounts fill slots 95 to 103 from c1 indices 11 to 19.
                    JISYFDW(49, OUTCNT) = If(LenB(wDAST02F02) < 10, wDAST02F02 & Space(10 - LenB(wDAST02F02)), wDAST02F02)

                    JISYFDW(95, OUTCNT) = If(wDAST02F08 >= 0, "0" & Abs(Decimal.Parse(wDAST02F08)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F08)).ToString("000000000000"))          '有給休暇取得状況(日数)
                    JISYFDW(96, OUTCNT) = If(wDAST02F14 >= 0, "0" & Abs(Decimal.Parse(wDAST02F14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F14)).ToString("000000000000"))          '最長継続勤務期間　≧3年
                    JISYFDW(97, OUTCNT) = If(wDAST02F20 >= 0, "0" & Abs(Decimal.Parse(wDAST02F20)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F20)).ToString("000000000000"))          '最長継続勤務期間　≧5年
                    JISYFDW(98, OUTCNT) = If(wDAST02F26 >= 0, "0" & Abs(Decimal.Parse(wDAST02F26)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F26)).ToString("000000000000"))          '最長継続勤務期間　≧7年
                    JISYFDW(99, OUTCNT) = If(wDAST02F32 >= 0, "0" & Abs(Decimal.Parse(wDAST02F32)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F32)).ToString("000000000000"))          '最長継続勤務期間　≧10年
                    JISYFDW(100, OUTCNT) = If(wDAST02F38 >= 0, "0" & Abs(Decimal.Parse(wDAST02F38)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F38)).ToString("000000000000"))           '最長継続勤務期間　≧15年
                    JISYFDW(101, OUTCNT) = If(wDAST02F44 >= 0, "0" & Abs(Decimal.Parse(wDAST02F44 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F44 * 100000)).ToString("000000000000"))    '事業主からの寄付金額
                    JISYFDW(102, OUTCNT) = If(wDAST02F50 >= 0, "0" & Abs(Decimal.Parse(wDAST02F50)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F50)).ToString("000000000000"))           '他の保険者からの移換金有
                    JISYFDW(103, OUTCNT) = If(wDAST02F56 >= 0, "0" & Abs(Decimal.Parse(wDAST02F56)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F56)).ToString("000000000000"))           '他の保険者への移換金有


                    ' DIV 4 J0001; its amounts fill slots 104 to 112 from c1 indices 21 to 29, so
                    ' slot 110 receives the traced value c1(27) scaled by 100000.
                    JISYFDW(50, OUTCNT) = If(LenB(wDAST02F03) < 10, wDAST02F03 & Space(10 - LenB(wDAST02F03)), wDAST02F03)

                    JISYFDW(104, OUTCNT) = If(wDAST02F09 >= 0, "0" & Abs(Decimal.Parse(wDAST02F09)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F09)).ToString("000000000000"))          '有給休暇取得状況(日数)
                    JISYFDW(105, OUTCNT) = If(wDAST02F15 >= 0, "0" & Abs(Decimal.Parse(wDAST02F15)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F15)).ToString("000000000000"))          '最長継続勤務期間　≧3年
                    JISYFDW(106, OUTCNT) = If(wDAST02F21 >= 0, "0" & Abs(Decimal.Parse(wDAST02F21)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F21)).ToString("000000000000"))          '最長継続勤務期間　≧5年
                    JISYFDW(107, OUTCNT) = If(wDAST02F27 >= 0, "0" & Abs(Decimal.Parse(wDAST02F27)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F27)).ToString("000000000000"))          '最長継続勤務期間　≧7年
                    JISYFDW(108, OUTCNT) = If(wDAST02F33 >= 0, "0" & Abs(Decimal.Parse(wDAST02F33)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F33)).ToString("000000000000"))          '最長継続勤務期間　≧10年
                    JISYFDW(109, OUTCNT) = If(wDAST02F39 >= 0, "0" & Abs(Decimal.Parse(wDAST02F39)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F39)).ToString("000000000000"))          '最長継続勤務期間　≧15年
                    JISYFDW(110, OUTCNT) = If(wDAST02F45 >= 0, "0" & Abs(Decimal.Parse(wDAST02F45 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F45 * 100000)).ToString("000000000000"))   '事業主からの寄付金額
                    JISYFDW(111, OUTCNT) = If(wDAST02F51 >= 0, "0" & Abs(Decimal.Parse(wDAST02F51)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F51)).ToString("000000000000"))          '他の保険者からの移換金有
                    JISYFDW(112, OUTCNT) = If(wDAST02F57 >= 0, "0" & Abs(Decimal.Parse(wDAST02F57)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F57)).ToString("000000000000"))          '他の保険者への移換金有


                    ' DIV 5 J0001; its amounts fill slots 113 to 121 from c1 indices 31 to 39.
                    JISYFDW(51, OUTCNT) = If(LenB(wDAST02F04) < 10, wDAST02F04 & Space(10 - LenB(wDAST02F04)), wDAST02F04)

                    JISYFDW(113, OUTCNT) = If(wDAST02F10 >= 0, "0" & Abs(Decimal.Parse(wDAST02F10)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F10)).ToString("000000000000"))          '有給休暇取得状況(日数)
                    JISYFDW(114, OUTCNT) = If(wDAST02F16 >= 0, "0" & Abs(Decimal.Parse(wDAST02F16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F16)).ToString("000000000000"))          '最長継続勤務期間　≧3年
                    JISYFDW(115, OUTCNT) = If(wDAST02F22 >= 0, "0" & Abs(Decimal.Parse(wDAST02F22)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F22)).ToString("000000000000"))          '最長継続勤務期間　≧5年
                    JISYFDW(116, OUTCNT) = If(wDAST02F28 >= 0, "0" & Abs(Decimal.Parse(wDAST02F28)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F28)).ToString("000000000000"))          '最長継続勤務期間　≧7年
                    JISYFDW(117, OUTCNT) = If(wDAST02F34 >= 0, "0" & Abs(Decimal.Parse(wDAST02F34)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F34)).ToString("000000000000"))          '最長継続勤務期間　≧10年
                    JISYFDW(118, OUTCNT) = If(wDAST02F40 >= 0, "0" & Abs(Decimal.Parse(wDAST02F40)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F40)).ToString("000000000000"))          '最長継続勤務期間　≧15年
                    JISYFDW(119, OUTCNT) = If(wDAST02F46 >= 0, "0" & Abs(Decimal.Parse(wDAST02F46 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F46 * 100000)).ToString("000000000000"))    '事業主からの寄付金額
                    JISYFDW(120, OUTCNT) = If(wDAST02F52 >= 0, "0" & Abs(Decimal.Parse(wDAST02F52)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F52)).ToString("000000000000"))          '他の保険者からの移換金有
                    JISYFDW(121, OUTCNT) = If(wDAST02F58 >= 0, "0" & Abs(Decimal.Parse(wDAST02F58)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F58)).ToString("000000000000"))          '他の保険者への移換金有


                    ' DIV 6 J0001; its amounts fill slots 122 to 130 from c1 indices 41 to 49.
                    JISYFDW(52, OUTCNT) = If(LenB(wDAST02F05) < 10, wDAST02F05 & Space(10 - LenB(wDAST02F05)), wDAST02F05)

                    JISYFDW(122, OUTCNT) = If(wDAST02F11 >= 0, "0" & Abs(Decimal.Parse(wDAST02F11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F11)).ToString("000000000000"))          '有給休暇取得状況(日数)
                    JISYFDW(123, OUTCNT) = If(wDAST02F17 >= 0, "0" & Abs(Decimal.Parse(wDAST02F17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F17)).ToString("000000000000"))          '最長継続勤務期間　≧3年
                    JISYFDW(124, OUTCNT) = If(wDAST02F23 >= 0, "0" & Abs(Decimal.Parse(wDAST02F23)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F23)).ToString("000000000000"))          '最長継続勤務期間　≧5年
                    JISYFDW(125, OUTCNT) = If(wDAST02F29 >= 0, "0" & Abs(Decimal.Parse(wDAST02F29)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F29)).ToString("000000000000"))          '最長継続勤務期間　≧7年
                    JISYFDW(126, OUTCNT) = If(wDAST02F35 >= 0, "0" & Abs(Decimal.Parse(wDAST02F35)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F35)).ToString("000000000000"))          '最長継続勤務期間　≧10年
                    JISYFDW(127, OUTCNT) = If(wDAST02F41 >= 0, "0" & Abs(Decimal.Parse(wDAST02F41)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F41)).ToString("000000000000"))          '最長継続勤務期間　≧15年
                    JISYFDW(128, OUTCNT) = If(wDAST02F47 >= 0, "0" & Abs(Decimal.Parse(wDAST02F47 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F47 * 100000)).ToString("000000000000"))    '事業主からの寄付金額
                    JISYFDW(129, OUTCNT) = If(wDAST02F53 >= 0, "0" & Abs(Decimal.Parse(wDAST02F53)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F53)).ToString("000000000000"))          '他の保険者からの移換金有
                    JISYFDW(130, OUTCNT) = If(wDAST02F59 >= 0, "0" & Abs(Decimal.Parse(wDAST02F59)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F59)).ToString("000000000000"))          '他の保険者への移換金有

                    ' DIV 7 J0001, the last of slots 47 to 53; its amounts fill slots 131 to 139
                    ' from c1 indices 51 to 59.
                    JISYFDW(53, OUTCNT) = If(LenB(wDAST02F06) < 10, wDAST02F06 & Space(10 - LenB(wDAST02F06)), wDAST02F06)

                    JISYFDW(131, OUTCNT) = If(wDAST02F12 >= 0, "0" & Abs(Decimal.Parse(wDAST02F12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F12)).ToString("000000000000"))          '有給休暇取得状況(日数)
                    JISYFDW(132, OUTCNT) = If(wDAST02F18 >= 0, "0" & Abs(Decimal.Parse(wDAST02F18)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F18)).ToString("000000000000"))          '最長継続勤務期間　≧3年
                    JISYFDW(133, OUTCNT) = If(wDAST02F24 >= 0, "0" & Abs(Decimal.Parse(wDAST02F24)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F24)).ToString("000000000000"))          '最長継続勤務期間　≧5年
                    JISYFDW(134, OUTCNT) = If(wDAST02F30 >= 0, "0" & Abs(Decimal.Parse(wDAST02F30)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F30)).ToString("000000000000"))          '最長継続勤務期間　≧7年
                    JISYFDW(135, OUTCNT) = If(wDAST02F36 >= 0, "0" & Abs(Decimal.Parse(wDAST02F36)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F36)).ToString("000000000000"))          '最長継続勤務期間　≧10年
                    JISYFDW(136, OUTCNT) = If(wDAST02F42 >= 0, "0" & Abs(Decimal.Parse(wDAST02F42)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F42)).ToString("000000000000"))          '最長継続勤務期間　≧15年
                    JISYFDW(137, OUTCNT) = If(wDAST02F48 >= 0, "0" & Abs(Decimal.Parse(wDAST02F48 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F48 * 100000)).ToString("000000000000"))    '事業主からの寄付金額
                    JISYFDW(138, OUTCNT) = If(wDAST02F54 >= 0, "0" & Abs(Decimal.Parse(wDAST02F54)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F54)).ToString("000000000000"))          '他の保険者からの移換金有
                    ' Last amount slot of the record; after it the loop moves to the next outer
                    ' row and a new column.
                    JISYFDW(139, OUTCNT) = If(wDAST02F60 >= 0, "0" & Abs(Decimal.Parse(wDAST02F60)).ToString("000000000000"), "-" & Abs(Decimal.Parse(wDAST02F60)).ToString("000000000000"))          '他の保険者への移換金有

                End While
            End If

        Catch ex As Exception
            ' Wrapping prefixes the method name and keeps the original as InnerException; columns
            ' already written stay in JISYFDW and OUTCNT, and the column being filled may be only
            ' partly set.
            Throw New Exception("DJOY07041F01 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure, closing whichever secondary reader is still open and
            ' then the main reader.
            If CDWT IsNot Nothing Then CDWT.Dispose()

            If Not (CDW Is Nothing) Then
                CDW.Dispose()
            End If
        End Try
        ' Reached only when the Try block completes, so the method returns True whenever it
        ' returns at all; any failure arrives as an exception instead.
        kk = True
        Return kk
    End Function

    ''' <summary>
    ''' Doubles each single quote so that the value stays one SQL string literal inside '...';
    ''' Nothing is treated as "", and "a'b" becomes "a''b".
    ''' </summary>
    Private Shared Function DJOY07041SqlText(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Val reads the leading number of the text, so "13" and "13x" give "13" while "" or "x" give
    ''' "0"; the invariant culture keeps the decimal point as "." whatever the machine's locale.
    ''' </summary>
    Private Shared Function DJOY07041SqlNumber(ByVal value As String) As String
        Return Val(If(value, "")).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
