' Converts yearly status records for one prefecture, and optionally one insurer, into fixed-width
' text fields in the shared two-dimensional array JISYFDW, with one column per record.
' DJOY07013F01 first selects the DIV=1 summary rows of JISY08F11C for the year range. For each row
' it runs two more queries: a six-way self-join that fetches the DIV 2 to 7 detail rows for the
' same year, prefecture and insurer, and a lookup of J0151 in JISY08F12C. Every value is then
' formatted and stored in a numbered field slot of the current column, and the shared counter
' OUTCNT tracks the last column filled. Option Strict Off matters here because strings are
' compared with numbers and multiplied by them directly, which relies on late-bound conversion.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ' ０７−０１３（０１３） 介護給付-状況変換処理（老人保健）
    Public Function DJOY07013F01(ByVal g開始年度 As String, ByVal g終了年度 As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rs reads the DIV=1 summary rows and stays open for the whole loop. rs1 is reused for
        ' each per-record query in turn.
        Dim rs As OdbcDataReader = Nothing
        Dim rs1 As OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim strSQL As String = ""

        ' OUTCNT holds the index of the last filled column. Starting at -1 puts the first record
        ' in column 0, so after the loop the number of records written is OUTCNT + 1.
        OUTCNT = -1

        ' Discards any earlier output and leaves 201 field slots (0 to 200) in one column. Only
        ' the last dimension grows later, which is the only dimension ReDim Preserve may change.
        ' If no record is found, column 0 stays unwritten and OUTCNT remains -1.
        ReDim JISYFDW(200, 0)

        ''''''''''''''''''''''''''''''''''''''''''
        '状況データ読込み
        ''''''''''''''''''''''''''''''''''''''''''
        SQLtxt = "Select "
        ' Values are read back later by these aliases (tb1_NENDO, tb1_J0011 and so on), so any
        ' alias change here must match the rs(...) names used in the loop.
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ", tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ", tb1.HCD As tb1_HCD"
        SQLtxt = SQLtxt & ", tb1.NENDO  As tb1_NENDO "
        SQLtxt = SQLtxt & ", tb1.TCD  As tb1_TCD "
        SQLtxt = SQLtxt & ", tb1.J0001 As tb1_J0001"
        SQLtxt = SQLtxt & ", tb1.J0011 As tb1_J0011"
        SQLtxt = SQLtxt & ", tb1.J0012 As tb1_J0012"
        SQLtxt = SQLtxt & ", tb1.J0013 As tb1_J0013"
        SQLtxt = SQLtxt & ", tb1.J0014 As tb1_J0014"
        SQLtxt = SQLtxt & ", tb1.J0015 As tb1_J0015"
        SQLtxt = SQLtxt & ", tb1.J0016 As tb1_J0016"
        SQLtxt = SQLtxt & ", tb1.J0017 As tb1_J0017"
        SQLtxt = SQLtxt & ", tb1.J0018 As tb1_J0018"
        SQLtxt = SQLtxt & ", tb1.J0019 As tb1_J0019"
        SQLtxt = SQLtxt & ", tb1.HCD  As tb1_HCD "
        SQLtxt = SQLtxt & " from JISY08F11C As tb1 "
        ' An empty insurer code selects every insurer in the prefecture; otherwise only that
        ' insurer is selected. Both branches share the other conditions: DIV=1, year within the
        ' inclusive BETWEEN range, the insurer present in 保険者マスタ for the same prefecture, its
        ' 報告マスタ J_FPD equal to 1, and HCD outside the string codes 901 to 914. When 報告マスタ has no
        ' matching row, the subquery yields NULL and the record is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The years go in as quoted literals with each single quote doubled. The prefecture
            ' code passes through Val and is sent as a bare number: "13" gives 13, "13a" also
            ' gives 13, and an empty or non-numeric string gives 0.
            SQLtxt = SQLtxt & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and " _
                            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                            & "  and " _
                            & "  tb1.DIV=1" _
                            & " and " _
                            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and " _
                            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                            & " and " _
                            & "  HCD=tb1.HCD)=1 " _
                            & "and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The insurer code also passes through Val, so "012" is sent as 12 and compared with
            ' tb1.HCD as a number. The exclusion list, by contrast, compares HCD with quoted
            ' strings.
            SQLtxt = SQLtxt & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and " _
                            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                            & "  and " _
                            & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                            & "  and " _
                            & "  tb1.DIV=1" _
                            & " and " _
                            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and " _
                            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                            & " and " _
                            & "  HCD=tb1.HCD)=1 " _
                            & "and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result is set to False first, but any failure in the Try block is rethrown. Callers
        ' therefore see either True at the end or an exception.
        DJOY07013F01 = False
        Try
            rs = dbj.ExecuteSql2(SQLtxt)

            ' With no summary rows the loop is skipped, and the function still returns True with
            ' OUTCNT at -1.
            If rs.HasRows = True Then

                Do Until rs.Read = False
                    ' The year is taken as a DateTime and formatted as yyyy/MM/dd for both
                    ' per-record queries. In .NET, the "/" in that format is replaced by the
                    ' current culture's date separator.
                    Dim 年度 As DateTime = rs("tb1_NENDO")
                    strSQL = ""
                    ' Selects the same ten columns from each of the six joined copies, aliased t1_
                    ' to t6_ so that each copy can be read by name below.
                    strSQL = strSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL = strSQL & " FROM JISY08F11C As t1,JISY08F11C As t2,JISY08F11C As t3,JISY08F11C As t4,JISY08F11C As t5,JISY08F11C As t6"
                    ' Ties all six copies to one year, prefecture and insurer. TCD and HCD are
                    ' taken from the current summary row and appended unquoted.
                    strSQL = strSQL & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                        & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD")
                    ' DIV values 2 through 7 (written 01+1 to 06+1) pick the six detail rows t1 to
                    ' t6, while the outer query reads the DIV=1 row. The self-join is an inner
                    ' join on year, prefecture and insurer. If any one of the six detail rows is
                    ' absent, the query returns no row and every KSAK1 amount slot keeps "0".
                    strSQL = strSQL & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' Disposes the previous reader before opening a new one, so at most one rs1 is
                    ' open beside rs. The last one is disposed in Finally.
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = dbj.ExecuteSql2(strSQL)
                    ' KSAK1 is declared with upper bound 60, but only slots 0 to 59 are used.
                    ' Detail row k (0 to 5, for t1 to t6) fills slots k*10 to k*10+9: its J0001
                    ' goes to slot k*10, then J0011 to J0019 follow. A DBNull amount leaves its
                    ' slot at "0".
                    Dim KSAK1(60) As String
                    ' Only the amount slots, where k0 Mod 10 is 1 to 9, are preset to "0". The
                    ' code slots 0, 10, 20, 30, 40 and 50 stay Nothing unless a non-null J0001 is
                    ' read, and they reach the padding steps below in that state.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then KSAK1(k0) = "0"
                    Next
                    ' Only the first joined row is used; any further rows are ignored.
                    If rs1.HasRows = True AndAlso rs1.Read() Then
                        ' Under late binding each reader value is turned into a String when
                        ' stored, so numbers travel as text until the comparisons and
                        ' Decimal.Parse below turn them back into numbers.
                        If IsDBNull(rs1("t1_J0001")) = False Then KSAK1(0) = rs1("t1_J0001")
                        If IsDBNull(rs1("t1_J0011")) = False Then KSAK1(1) = rs1("t1_J0011")
                        If IsDBNull(rs1("t1_J0012")) = False Then KSAK1(2) = rs1("t1_J0012")
                        If IsDBNull(rs1("t1_J0013")) = False Then KSAK1(3) = rs1("t1_J0013")
                        If IsDBNull(rs1("t1_J0014")) = False Then KSAK1(4) = rs1("t1_J0014")
                        If IsDBNull(rs1("t1_J0015")) = False Then KSAK1(5) = rs1("t1_J0015")
                        If IsDBNull(rs1("t1_J0016")) = False Then KSAK1(6) = rs1("t1_J0016")
                        If IsDBNull(rs1("t1_J0017")) = False Then KSAK1(7) = rs1("t1_J0017")
                        If IsDBNull(rs1("t1_J0018")) = False Then KSAK1(8) = rs1("t1_J0018")
                        If IsDBNull(rs1("t1_J0019")) = False Then KSAK1(9) = rs1("t1_J0019")
                        If IsDBNull(rs1("t2_J0001")) = False Then KSAK1(10) = rs1("t2_J0001")
                        If IsDBNull(rs1("t2_J0011")) = False Then KSAK1(11) = rs1("t2_J0011")
                        If IsDBNull(rs1("t2_J0012")) = False Then KSAK1(12) = rs1("t2_J0012")
                        If IsDBNull(rs1("t2_J0013")) = False Then KSAK1(13) = rs1("t2_J0013")
                        If IsDBNull(rs1("t2_J0014")) = False Then KSAK1(14) = rs1("t2_J0014")
                        If IsDBNull(rs1("t2_J0015")) = False Then KSAK1(15) = rs1("t2_J0015")
                        If IsDBNull(rs1("t2_J0016")) = False Then KSAK1(16) = rs1("t2_J0016")
                        If IsDBNull(rs1("t2_J0017")) = False Then KSAK1(17) = rs1("t2_J0017")
                        If IsDBNull(rs1("t2_J0018")) = False Then KSAK1(18) = rs1("t2_J0018")
                        If IsDBNull(rs1("t2_J0019")) = False Then KSAK1(19) = rs1("t2_J0019")
                        If IsDBNull(rs1("t3_J0001")) = False Then KSAK1(20) = rs1("t3_J0001")
                        If IsDBNull(rs1("t3_J0011")) = False Then KSAK1(21) = rs1("t3_J0011")
                        If IsDBNull(rs1("t3_J0012")) = False Then KSAK1(22) = rs1("t3_J0012")
                        If IsDBNull(rs1("t3_J0013")) = False Then KSAK1(23) = rs1("t3_J0013")
                        If IsDBNull(rs1("t3_J0014")) = False Then KSAK1(24) = rs1("t3_J0014")
                        If IsDBNull(rs1("t3_J0015")) = False Then KSAK1(25) = rs1("t3_J0015")
                        If IsDBNull(rs1("t3_J0016")) = False Then KSAK1(26) = rs1("t3_J0016")
                        If IsDBNull(rs1("t3_J0017")) = False Then KSAK1(27) = rs1("t3_J0017")
                        If IsDBNull(rs1("t3_J0018")) = False Then KSAK1(28) = rs1("t3_J0018")
                        If IsDBNull(rs1("t3_J0019")) = False Then KSAK1(29) = rs1("t3_J0019")
                        If IsDBNull(rs1("t4_J0001")) = False Then KSAK1(30) = rs1("t4_J0001")
                        If IsDBNull(rs1("t4_J0011")) = False Then KSAK1(31) = rs1("t4_J0011")
                        If IsDBNull(rs1("t4_J0012")) = False Then KSAK1(32) = rs1("t4_J0012")
                        If IsDBNull(rs1("t4_J0013")) = False Then KSAK1(33) = rs1("t4_J0013")
                        If IsDBNull(rs1("t4_J0014")) = False Then KSAK1(34) = rs1("t4_J0014")
                        If IsDBNull(rs1("t4_J0015")) = False Then KSAK1(35) = rs1("t4_J0015")
                        If IsDBNull(rs1("t4_J0016")) = False Then KSAK1(36) = rs1("t4_J0016")
                        If IsDBNull(rs1("t4_J0017")) = False Then KSAK1(37) = rs1("t4_J0017")
                        If IsDBNull(rs1("t4_J0018")) = False Then KSAK1(38) = rs1("t4_J0018")
                        If IsDBNull(rs1("t4_J0019")) = False Then KSAK1(39) = rs1("t4_J0019")
                        If IsDBNull(rs1("t5_J0001")) = False Then KSAK1(40) = rs1("t5_J0001")
                        If IsDBNull(rs1("t5_J0011")) = False Then KSAK1(41) = rs1("t5_J0011")
                        If IsDBNull(rs1("t5_J0012")) = False Then KSAK1(42) = rs1("t5_J0012")
                        If IsDBNull(rs1("t5_J0013")) = False Then KSAK1(43) = rs1("t5_J0013")
                        If IsDBNull(rs1("t5_J0014")) = False Then KSAK1(44) = rs1("t5_J0014")
                        If IsDBNull(rs1("t5_J0015")) = False Then KSAK1(45) = rs1("t5_J0015")
                        If IsDBNull(rs1("t5_J0016")) = False Then KSAK1(46) = rs1("t5_J0016")
                        If IsDBNull(rs1("t5_J0017")) = False Then KSAK1(47) = rs1("t5_J0017")
                        If IsDBNull(rs1("t5_J0018")) = False Then KSAK1(48) = rs1("t5_J0018")
                        If IsDBNull(rs1("t5_J0019")) = False Then KSAK1(49) = rs1("t5_J0019")
                        If IsDBNull(rs1("t6_J0001")) = False Then KSAK1(50) = rs1("t6_J0001")
                        If IsDBNull(rs1("t6_J0011")) = False Then KSAK1(51) = rs1("t6_J0011")
                        If IsDBNull(rs1("t6_J0012")) = False Then KSAK1(52) = rs1("t6_J0012")
                        If IsDBNull(rs1("t6_J0013")) = False Then KSAK1(53) = rs1("t6_J0013")
                        If IsDBNull(rs1("t6_J0014")) = False Then KSAK1(54) = rs1("t6_J0014")
                        If IsDBNull(rs1("t6_J0015")) = False Then KSAK1(55) = rs1("t6_J0015")
                        If IsDBNull(rs1("t6_J0016")) = False Then KSAK1(56) = rs1("t6_J0016")
                        If IsDBNull(rs1("t6_J0017")) = False Then KSAK1(57) = rs1("t6_J0017")
                        If IsDBNull(rs1("t6_J0018")) = False Then KSAK1(58) = rs1("t6_J0018")
                        If IsDBNull(rs1("t6_J0019")) = False Then KSAK1(59) = rs1("t6_J0019")
                    End If

                    ' The J0151 lookup has no DIV condition and reads only the first row returned.
                    ' When nothing is found, J0006 stays "0".
                    strSQL = ""
                    strSQL = strSQL & "SELECT t1.J0151 As t1_J0151"
                    strSQL = strSQL & " FROM JISY08F12C As t1"
                    strSQL = strSQL & " WHERE " _
                        & " t1.NENDO='" & 年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD")
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = dbj.ExecuteSql2(strSQL)
                    ' Only element 0 is read or written.
                    Dim TYKENJ0151(1) As String
                    TYKENJ0151(0) = "0"
                    If rs1.HasRows = True AndAlso rs1.Read() Then
                        If IsDBNull(rs1("t1_J0151")) = False Then TYKENJ0151(0) = rs1("t1_J0151")
                    End If

                    ' Copies the slots into named locals. For detail group g from 1 to 5 (t2 to
                    ' t6), J0g01 holds slot 10g and J0g1x holds slot 10g+x. Group 0 (t1) instead
                    ' uses J0001 for slot 0 and J002x for slot x. For example, J0023 is slot 3
                    ' (t1's J0013) and J0313 is slot 33 (t4's J0013).
                    Dim J0006 As String = TYKENJ0151(0)
                    Dim J0001 As String = KSAK1(0)
                    Dim J0101 As String = KSAK1(10)
                    Dim J0201 As String = KSAK1(20)
                    Dim J0301 As String = KSAK1(30)
                    Dim J0401 As String = KSAK1(40)
                    Dim J0501 As String = KSAK1(50)
                    Dim J0021 As String = KSAK1(1)
                    Dim J0111 As String = KSAK1(11)
                    Dim J0211 As String = KSAK1(21)
                    Dim J0311 As String = KSAK1(31)
                    Dim J0411 As String = KSAK1(41)
                    Dim J0511 As String = KSAK1(51)
                    Dim J0022 As String = KSAK1(2)
                    Dim J0112 As String = KSAK1(12)
                    Dim J0212 As String = KSAK1(22)
                    Dim J0312 As String = KSAK1(32)
                    Dim J0412 As String = KSAK1(42)
                    Dim J0512 As String = KSAK1(52)
                    Dim J0023 As String = KSAK1(3)
                    Dim J0113 As String = KSAK1(13)
                    Dim J0213 As String = KSAK1(23)
                    Dim J0313 As String = KSAK1(33)
                    Dim J0413 As String = KSAK1(43)
                    Dim J0513 As String = KSAK1(53)
                    Dim J0024 As String = KSAK1(4)
                    Dim J0114 As String = KSAK1(14)
                    Dim J0214 As String = KSAK1(24)
                    Dim J0314 As String = KSAK1(34)
                    Dim J0414 As String = KSAK1(44)
                    Dim J0514 As String = KSAK1(54)
                    Dim J0025 As String = KSAK1(5)
                    Dim J0115 As String = KSAK1(15)
                    Dim J0215 As String = KSAK1(25)
                    Dim J0315 As String = KSAK1(35)
                    Dim J0415 As String = KSAK1(45)
                    Dim J0515 As String = KSAK1(55)
                    Dim J0026 As String = KSAK1(6)
                    Dim J0116 As String = KSAK1(16)
                    Dim J0216 As String = KSAK1(26)
                    Dim J0316 As String = KSAK1(36)
                    Dim J0416 As String = KSAK1(46)
                    Dim J0516 As String = KSAK1(56)
                    Dim J0027 As String = KSAK1(7)
                    Dim J0117 As String = KSAK1(17)
                    Dim J0217 As String = KSAK1(27)
                    Dim J0317 As String = KSAK1(37)
                    Dim J0417 As String = KSAK1(47)
                    Dim J0517 As String = KSAK1(57)
                    Dim J0028 As String = KSAK1(8)
                    Dim J0118 As String = KSAK1(18)
                    Dim J0218 As String = KSAK1(28)
                    Dim J0318 As String = KSAK1(38)
                    Dim J0418 As String = KSAK1(48)
                    Dim J0518 As String = KSAK1(58)
                    Dim J0029 As String = KSAK1(9)
                    Dim J0119 As String = KSAK1(19)
                    Dim J0219 As String = KSAK1(29)
                    Dim J0319 As String = KSAK1(39)
                    Dim J0419 As String = KSAK1(49)
                    Dim J0519 As String = KSAK1(59)

                    ' Each summary row produces exactly one output column, and even a record
                    ' without detail rows is written.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the earlier columns. It allocates a new array and copies
                    ' them, so each record costs a copy of all previous columns.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year: a NENDO of 2008-04-01 gives "08". Here the
                    ' value is converted to text and parsed again, unlike the direct DateTime cast
                    ' at the top of the loop.
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Fields 1 and 2 zero-pad the codes: TCD 3 becomes "03" and HCD 12 becomes
                    ' "012". A code with more digits than the pattern is written in full.
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"
                    ' Field 4 is the run date, not a stored value, so the same data converted on
                    ' different days gives different output here.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is the insurer's DIV from 保険者マスタ, fetched through Refer2 by HCD and
                    ' TCD, passed through Val, and written as a whole number without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is a filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = "".PadRight(84)

                    ' Every amount field is a sign character ("0" when not negative, "-"
                    ' otherwise) followed by the absolute value padded to 12 digits. J0006 is
                    ' first scaled by 100000000: "0.25" becomes 25000000 and then "0000025000000",
                    ' and "-0.5" becomes "-000050000000". A non-numeric J0006 fails the late-bound
                    ' comparison and the error surfaces through the Catch. Values of 10^12 or more
                    ' print every digit, which makes the field longer.
                    JISYFDW(140, OUTCNT) = If(J0006 >= 0, "0" & Math.Abs(Decimal.Parse(J0006 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0006 * 100000000)).ToString("000000000000"))

                    ' Field 47 is the summary row's J0001 padded with spaces up to a width of 10
                    ' as measured by LenB. If LenB gives 3, seven spaces are appended; values
                    ' already at 10 or more are kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, (rs("tb1_J0001") & "".PadRight(10 - LenB(rs("tb1_J0001")))), rs("tb1_J0001"))
                    ' Fields 77 to 85 take the summary row's J0011 to J0019 in order. "1234"
                    ' becomes "0000000001234". Because the format has no decimal places, a
                    ' fraction is rounded to a whole number: "12.6" becomes "0000000000013".
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is scaled by 100000 before formatting: "1.23456" gives 123456
                    ' and then "0000000123456". The product is a Double that is turned into text
                    ' for Decimal.Parse.
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' Group t1 (DIV 2): its code goes to field 48 and its amounts to fields 86 to
                    ' 94, with J0027 (t1's J0017) scaled by 100000. In general, group g (0 for DIV
                    ' 1 up to 6 for DIV 7) writes its code to field 47+g and its amounts to fields
                    ' 77+9g through 85+9g, so t6 ends at field 139.
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, (J0001 & "".PadRight(10 - LenB(J0001))), J0001)
                    ' When the self-join found no row, every amount here is "0" and is written as
                    ' "0000000000000".
                    JISYFDW(86, OUTCNT) = If(J0021 >= 0, "0" & Math.Abs(Decimal.Parse(J0021)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0021)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(J0022 >= 0, "0" & Math.Abs(Decimal.Parse(J0022)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0022)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(J0023 >= 0, "0" & Math.Abs(Decimal.Parse(J0023)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0023)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(J0024 >= 0, "0" & Math.Abs(Decimal.Parse(J0024)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0024)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(J0025 >= 0, "0" & Math.Abs(Decimal.Parse(J0025)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0025)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(J0026 >= 0, "0" & Math.Abs(Decimal.Parse(J0026)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0026)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(J0027 >= 0, "0" & Math.Abs(Decimal.Parse(J0027 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0027 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(J0028 >= 0, "0" & Math.Abs(Decimal.Parse(J0028)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0028)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(J0029 >= 0, "0" & Math.Abs(Decimal.Parse(J0029)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0029)).ToString("000000000000"))

                    ' Group t2 (DIV 3): code to field 49, amounts to fields 95 to 103, with J0117
                    ' scaled by 100000.
                    JISYFDW(49, OUTCNT) = If(LenB(J0101) < 10, (J0101 & "".PadRight(10 - LenB(J0101))), J0101)
                    JISYFDW(95, OUTCNT) = If(J0111 >= 0, "0" & Math.Abs(Decimal.Parse(J0111)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0111)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(J0112 >= 0, "0" & Math.Abs(Decimal.Parse(J0112)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0112)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(J0113 >= 0, "0" & Math.Abs(Decimal.Parse(J0113)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0113)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(J0114 >= 0, "0" & Math.Abs(Decimal.Parse(J0114)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0114)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(J0115 >= 0, "0" & Math.Abs(Decimal.Parse(J0115)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0115)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(J0116 >= 0, "0" & Math.Abs(Decimal.Parse(J0116)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0116)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(J0117 >= 0, "0" & Math.Abs(Decimal.Parse(J0117 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0117 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(J0118 >= 0, "0" & Math.Abs(Decimal.Parse(J0118)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0118)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(J0119 >= 0, "0" & Math.Abs(Decimal.Parse(J0119)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0119)).ToString("000000000000"))

                    ' Group t3 (DIV 4): code to field 50, amounts to fields 104 to 112, with J0217
                    ' scaled by 100000.
                    JISYFDW(50, OUTCNT) = If(LenB(J0201) < 10, (J0201 & "".PadRight(10 - LenB(J0201))), J0201)
                    JISYFDW(104, OUTCNT) = If(J0211 >= 0, "0" & Math.Abs(Decimal.Parse(J0211)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0211)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(J0212 >= 0, "0" & Math.Abs(Decimal.Parse(J0212)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0212)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(J0213 >= 0, "0" & Math.Abs(Decimal.Parse(J0213)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0213)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(J0214 >= 0, "0" & Math.Abs(Decimal.Parse(J0214)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0214)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(J0215 >= 0, "0" & Math.Abs(Decimal.Parse(J0215)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0215)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(J0216 >= 0, "0" & Math.Abs(Decimal.Parse(J0216)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0216)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(J0217 >= 0, "0" & Math.Abs(Decimal.Parse(J0217 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0217 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(J0218 >= 0, "0" & Math.Abs(Decimal.Parse(J0218)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0218)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(J0219 >= 0, "0" & Math.Abs(Decimal.Parse(J0219)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0219)).ToString("000000000000"))

                    ' Group t4 (DIV 5): code to field 51, amounts to fields 113 to 121, with J0317
                    ' scaled by 100000.
                    JISYFDW(51, OUTCNT) = If(LenB(J0301) < 10, (J0301 & "".PadRight(10 - LenB(J0301))), J0301)
                    JISYFDW(113, OUTCNT) = If(J0311 >= 0, "0" & Math.Abs(Decimal.Parse(J0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0311)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(J0312 >= 0, "0" & Math.Abs(Decimal.Parse(J0312)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0312)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(J0313 >= 0, "0" & Math.Abs(Decimal.Parse(J0313)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0313)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(J0314 >= 0, "0" & Math.Abs(Decimal.Parse(J0314)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0314)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(J0315 >= 0, "0" & Math.Abs(Decimal.Parse(J0315)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0315)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(J0316 >= 0, "0" & Math.Abs(Decimal.Parse(J0316)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0316)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(J0317 >= 0, "0" & Math.Abs(Decimal.Parse(J0317 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0317 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(J0318 >= 0, "0" & Math.Abs(Decimal.Parse(J0318)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0318)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(J0319 >= 0, "0" & Math.Abs(Decimal.Parse(J0319)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0319)).ToString("000000000000"))

                    ' Group t5 (DIV 6): code to field 52, amounts to fields 122 to 130, with J0417
                    ' scaled by 100000.
                    JISYFDW(52, OUTCNT) = If(LenB(J0401) < 10, (J0401 & "".PadRight(10 - LenB(J0401))), J0401)
                    JISYFDW(122, OUTCNT) = If(J0411 >= 0, "0" & Math.Abs(Decimal.Parse(J0411)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0411)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(J0412 >= 0, "0" & Math.Abs(Decimal.Parse(J0412)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0412)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(J0413 >= 0, "0" & Math.Abs(Decimal.Parse(J0413)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0413)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(J0414 >= 0, "0" & Math.Abs(Decimal.Parse(J0414)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0414)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(J0415 >= 0, "0" & Math.Abs(Decimal.Parse(J0415)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0415)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(J0416 >= 0, "0" & Math.Abs(Decimal.Parse(J0416)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0416)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(J0417 >= 0, "0" & Math.Abs(Decimal.Parse(J0417 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0417 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(J0418 >= 0, "0" & Math.Abs(Decimal.Parse(J0418)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0418)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(J0419 >= 0, "0" & Math.Abs(Decimal.Parse(J0419)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0419)).ToString("000000000000"))

                    ' Group t6 (DIV 7): code to field 53, amounts to fields 131 to 139, with J0517
                    ' scaled by 100000. Field 140 holds J0006, and fields 7 to 46, 54 to 76 and
                    ' 141 to 200 are not written by this function.
                    JISYFDW(53, OUTCNT) = If(LenB(J0501) < 10, (J0501 & "".PadRight(10 - LenB(J0501))), J0501)
                    JISYFDW(131, OUTCNT) = If(J0511 >= 0, "0" & Math.Abs(Decimal.Parse(J0511)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0511)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(J0512 >= 0, "0" & Math.Abs(Decimal.Parse(J0512)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0512)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(J0513 >= 0, "0" & Math.Abs(Decimal.Parse(J0513)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0513)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(J0514 >= 0, "0" & Math.Abs(Decimal.Parse(J0514)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0514)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(J0515 >= 0, "0" & Math.Abs(Decimal.Parse(J0515)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0515)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(J0516 >= 0, "0" & Math.Abs(Decimal.Parse(J0516)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0516)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(J0517 >= 0, "0" & Math.Abs(Decimal.Parse(J0517 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0517 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(J0518 >= 0, "0" & Math.Abs(Decimal.Parse(J0518)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0518)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(J0519 >= 0, "0" & Math.Abs(Decimal.Parse(J0519)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0519)).ToString("000000000000"))

                Loop

            End If

        Catch ex As System.Exception
            ' Prefixes the method name and keeps the original as InnerException. JISYFDW and
            ' OUTCNT keep whatever columns were filled before the failure.
            Throw New Exception("DJOY07013F01 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. rs1 holds the last J0151 reader, and rs is the
            ' summary reader.
            If rs1 IsNot Nothing Then rs1.Dispose()
            If Not rs Is Nothing Then
                rs.Dispose()
            End If

        End Try

        ' Reached only when no exception occurred, including the case where no summary rows were
        ' found.
        DJOY07013F01 = True
    End Function

End Class
