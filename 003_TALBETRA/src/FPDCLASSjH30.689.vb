' Builds one output row per matching header record and appends it to the shared two-dimensional
' array JISYFDW. DJOY07043F03 first queries JISY08F41C for DIV 10 header rows in a year range and
' one prefecture, optionally narrowed to one insurer. For each header it runs a second query
' joining the six DIV 11 to 16 rows that share its year, prefecture and insurer. Header and
' category values are formatted into fixed-width strings at fixed slot positions: text padded with
' spaces, amounts as thirteen-character signed numbers. OUTCNT is shared state that each row
' increments before growing JISYFDW, so repeated calls append rather than replace, and SqlNumber5
' normalises the numeric codes spliced into the header query.
Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    '抽出（　事業ヘッダー　）
    Public Function DJOY07043F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' csql is the header query, built and run once per call; csqla is rebuilt and run once for
        ' each header row that csql returns.
        Dim csql As String
        Dim csqla As String
        ' カーソル13 reads the header rows and カーソル12 the joined category row for the current header.
        ' Both start as Nothing so the Finally block can tell which were opened. カーソル13 stays open
        ' while every inner query runs, so both readers are live at the same time.
        Dim カーソル13 As OdbcDataReader = Nothing
        Dim カーソル12 As OdbcDataReader = Nothing

        csql = ""
        ' Every selected column gets a tb1_ alias, and the loop below reads the header row only
        ' through those aliases (tb1_NENDO, tb1_TCD, tb1_HCD, tb1_J0001, tb1_J0011 to tb1_J0019),
        ' so renaming an alias here means renaming its read as well.
        csql = "Select "
        csql = csql & " tb1.NENDO As tb1_NENDO"
        csql = csql & ", tb1.TCD As tb1_TCD"
        csql = csql & ", tb1.HCD As tb1_HCD"
        csql = csql & ", tb1.J0001 As tb1_J0001"
        csql = csql & ", tb1.J0011 As tb1_J0011"
        csql = csql & ", tb1.J0012 As tb1_J0012"
        csql = csql & ", tb1.J0013 As tb1_J0013"
        csql = csql & ", tb1.J0014 As tb1_J0014"
        csql = csql & ", tb1.J0015 As tb1_J0015"
        csql = csql & ", tb1.J0016 As tb1_J0016"
        csql = csql & ", tb1.J0017 As tb1_J0017"
        csql = csql & ", tb1.J0018 As tb1_J0018"
        csql = csql & ", tb1.J0019 As tb1_J0019"
        csql = csql & ", tb1.NENDO  As tb1_NENDO "
        csql = csql & ", tb1.TCD  As tb1_TCD "
        csql = csql & ", tb1.HCD  As tb1_HCD "
        csql = csql & " from JISY08F41C As tb1 "
        ' An empty insurer code selects every insurer of the prefecture; any other value narrows
        ' the match to that one insurer. Both branches keep the same other filters: year between
        ' the two bounds, DIV 10, a matching row in 保険者マスタ, J_FPD equal to 1 in 報告マスタ, and HCD
        ' outside the strings '901' to '914'. When 報告マスタ has no row for the pair, the subquery
        ' yields NULL, the comparison is not true, and the header is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted as text and compared with BETWEEN, which includes both
            ' ends. The prefecture code is spliced in unquoted after SqlNumber5 reduces it to
            ' plain number text, so "07" is sent as 7.
            csql = csql & " where  tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' "
            ' SqlNumber5 runs here, before the Try, so an empty or non-numeric prefecture code
            ' makes Decimal.Parse throw straight to the caller, without the method-name prefix
            ' that the Catch adds.
            csql = csql & "  and   tb1.TCD=" & SqlNumber5(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString)
            csql = csql & "  and   tb1.DIV=10 and "
            csql = csql & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and "
            csql = csql & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and "
            ' The exclusion lists fourteen quoted HCD values one by one; the same list appears
            ' again in the other branch, so both must be edited together.
            csql = csql & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as the other branch plus an exact insurer match. The insurer code also
            ' passes through SqlNumber5 before the Try, so "012" is compared as 12 and a
            ' non-numeric code throws before any query runs.
            csql = csql & " where  tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' "
            csql = csql & "  and   tb1.TCD=" & SqlNumber5(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " "
            csql = csql & "  and   tb1.HCD=" & SqlNumber5(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & " "
            csql = csql & "  and   tb1.DIV=10 and "
            csql = csql & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and "
            csql = csql & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and "
            csql = csql & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result starts False, but the Catch always rethrows, so a caller never receives
        ' False: a normal exit reaches the True assignment at the end, and any failure leaves as
        ' an exception.
        DJOY07043F03 = False
        Try

            'DB処理　2020/11/17
            カーソル13 = dbj.ExecuteSql2(csql)

            ' With no header rows nothing is appended and OUTCNT is unchanged, yet the method
            ' still returns True.
            If カーソル13.HasRows = True Then
                ' Each header row yields exactly one output row: one inner query, one fill of Jl,
                ' one new column in JISYFDW. Rows arrive in whatever order the database returns
                ' them, since csql has no ORDER BY.
                While カーソル13.Read
                    ' NENDO is converted to Date and later reformatted as yyyy/MM/dd to match
                    ' t1.NENDO in the inner query. The "/" in that custom format is written as the
                    ' current culture's date separator, so the literal follows the machine's
                    ' culture settings.
                    Dim 西暦1 As Date = カーソル13("tb1_NENDO")
                    csqla = ""

                    ' Sixty columns in a fixed order: for each of t1 to t6, J0001 and then J0011
                    ' to J0019. The read below uses only the aliases and puts tn_J0001 into Jl
                    ' slot 10*(n-1) and tn_J001k into slot 10*(n-1)+k, so t3_J0014 lands in slot
                    ' 20+4 = 24.
                    csqla = csqla + "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The same table is listed six times. The WHERE clause ties t2 to t6 to t1 on
                    ' NENDO, TCD and HCD, and it ties t1 to the current header's key.
                    csqla = csqla + " FROM JISY08F41C As t1,JISY08F41C As t2,JISY08F41C As t3,JISY08F41C As t4,JISY08F41C As t5,JISY08F41C As t6"

                    ' t1 is pinned to the header's year, prefecture and insurer taken from カーソル13.
                    ' TCD and HCD are spliced in unquoted straight from the reader values, unlike
                    ' the header query, which routes its codes through SqlNumber5.
                    csqla = csqla + " WHERE t1.NENDO = t2.NENDO" _
                              + " AND t1.TCD   = t2.TCD" _
                              + " AND t1.HCD   = t2.HCD" _
                              + " AND t1.NENDO = t3.NENDO" _
                              + " AND t1.TCD   = t3.TCD" _
                              + " AND t1.HCD   = t3.HCD" _
                              + " AND t1.NENDO = t4.NENDO" _
                              + " AND t1.TCD   = t4.TCD" _
                              + " AND t1.HCD   = t4.HCD" _
                              + " AND t1.NENDO = t5.NENDO" _
                              + " AND t1.TCD   = t5.TCD" _
                              + " AND t1.HCD   = t5.HCD" _
                              + " AND t1.NENDO = t6.NENDO" _
                              + " AND t1.TCD   = t6.TCD" _
                              + " AND t1.HCD   = t6.HCD" _
                              + " AND  t1.NENDO='" & 西暦1.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & カーソル13("tb1_TCD") & " AND t1.HCD=" & カーソル13("tb1_HCD")

                    ' The sums evaluate to DIV 11 through 16, so t1 to t6 are the six category
                    ' rows sharing the header's year, prefecture and insurer. All six are
                    ' inner-joined: if any one of them is missing, the query returns no row and
                    ' every Jl slot keeps its start value.
                    csqla = csqla + " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    'DB処理　2020/11/17
                    If カーソル12 IsNot Nothing Then カーソル12.Dispose()
                    カーソル12 = dbj.ExecuteSql2(csqla)

                    ' Jl has 61 slots, 0 to 60, and the read fills 0 to 59. The start list sets
                    ' "0" at offsets 1 to 6, 8 and 9 of each block of ten. Offset 0 (J0001) and
                    ' offset 7 (J0017) are not in it, so those slots stay Nothing unless a
                    ' non-null column fills them.
                    Dim Jl(60) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        Jl(k) = "0"
                    Next
                    ' Only the first joined row is read. A DBNull column leaves its slot at its
                    ' start value ("0" for the amounts), not an empty string.
                    If カーソル12.HasRows = True Then
                        カーソル12.Read()
                        ' Each non-null column is assigned to a String slot by implicit
                        ' conversion; the formatting further down parses these strings back into
                        ' numbers with CDbl and Decimal.Parse.
                        If IsDBNull(カーソル12("t1_J0001")) = False Then
                            Jl(0) = カーソル12("t1_J0001")
                        End If
                        If IsDBNull(カーソル12("t1_J0011")) = False Then
                            Jl(1) = カーソル12("t1_J0011")
                        End If
                        If IsDBNull(カーソル12("t1_J0012")) = False Then
                            Jl(2) = カーソル12("t1_J0012")
                        End If
                        If IsDBNull(カーソル12("t1_J0013")) = False Then
                            Jl(3) = カーソル12("t1_J0013")
                        End If
                        If IsDBNull(カーソル12("t1_J0014")) = False Then
                            Jl(4) = カーソル12("t1_J0014")
                        End If
                        If IsDBNull(カーソル12("t1_J0015")) = False Then
                            Jl(5) = カーソル12("t1_J0015")
                        End If
                        If IsDBNull(カーソル12("t1_J0016")) = False Then
                            Jl(6) = カーソル12("t1_J0016")
                        End If
                        If IsDBNull(カーソル12("t1_J0017")) = False Then
                            Jl(7) = カーソル12("t1_J0017")
                        End If
                        If IsDBNull(カーソル12("t1_J0018")) = False Then
                            Jl(8) = カーソル12("t1_J0018")
                        End If
                        If IsDBNull(カーソル12("t1_J0019")) = False Then
                            Jl(9) = カーソル12("t1_J0019")
                        End If
                        ' From here each table repeats the same ten columns, shifted ten slots per
                        ' table: t2 fills 10 to 19, t3 20 to 29, and so on.
                        If IsDBNull(カーソル12("t2_J0001")) = False Then
                            Jl(10) = カーソル12("t2_J0001")
                        End If
                        If IsDBNull(カーソル12("t2_J0011")) = False Then
                            Jl(11) = カーソル12("t2_J0011")
                        End If
                        If IsDBNull(カーソル12("t2_J0012")) = False Then
                            Jl(12) = カーソル12("t2_J0012")
                        End If
                        If IsDBNull(カーソル12("t2_J0013")) = False Then
                            Jl(13) = カーソル12("t2_J0013")
                        End If
                        If IsDBNull(カーソル12("t2_J0014")) = False Then
                            Jl(14) = カーソル12("t2_J0014")
                        End If
                        If IsDBNull(カーソル12("t2_J0015")) = False Then
                            Jl(15) = カーソル12("t2_J0015")
                        End If
                        If IsDBNull(カーソル12("t2_J0016")) = False Then
                            Jl(16) = カーソル12("t2_J0016")
                        End If
                        If IsDBNull(カーソル12("t2_J0017")) = False Then
                            Jl(17) = カーソル12("t2_J0017")
                        End If
                        If IsDBNull(カーソル12("t2_J0018")) = False Then
                            Jl(18) = カーソル12("t2_J0018")
                        End If
                        If IsDBNull(カーソル12("t2_J0019")) = False Then
                            Jl(19) = カーソル12("t2_J0019")
                        End If
                        If IsDBNull(カーソル12("t3_J0001")) = False Then
                            Jl(20) = カーソル12("t3_J0001")
                        End If
                        If IsDBNull(カーソル12("t3_J0011")) = False Then
                            Jl(21) = カーソル12("t3_J0011")
                        End If
                        If IsDBNull(カーソル12("t3_J0012")) = False Then
                            Jl(22) = カーソル12("t3_J0012")
                        End If
                        If IsDBNull(カーソル12("t3_J0013")) = False Then
                            Jl(23) = カーソル12("t3_J0013")
                        End If
                        If IsDBNull(カーソル12("t3_J0014")) = False Then
                            Jl(24) = カーソル12("t3_J0014")
                        End If
                        If IsDBNull(カーソル12("t3_J0015")) = False Then
                            Jl(25) = カーソル12("t3_J0015")
                        End If
                        If IsDBNull(カーソル12("t3_J0016")) = False Then
                            Jl(26) = カーソル12("t3_J0016")
                        End If
                        If IsDBNull(カーソル12("t3_J0017")) = False Then
                            Jl(27) = カーソル12("t3_J0017")
                        End If
                        If IsDBNull(カーソル12("t3_J0018")) = False Then
                            Jl(28) = カーソル12("t3_J0018")
                        End If
                        If IsDBNull(カーソル12("t3_J0019")) = False Then
                            Jl(29) = カーソル12("t3_J0019")
                        End If
                        If IsDBNull(カーソル12("t4_J0001")) = False Then
                            Jl(30) = カーソル12("t4_J0001")
                        End If
                        If IsDBNull(カーソル12("t4_J0011")) = False Then
                            Jl(31) = カーソル12("t4_J0011")
                        End If
                        If IsDBNull(カーソル12("t4_J0012")) = False Then
                            Jl(32) = カーソル12("t4_J0012")
                        End If
                        If IsDBNull(カーソル12("t4_J0013")) = False Then
                            Jl(33) = カーソル12("t4_J0013")
                        End If
                        If IsDBNull(カーソル12("t4_J0014")) = False Then
                            Jl(34) = カーソル12("t4_J0014")
                        End If
                        If IsDBNull(カーソル12("t4_J0015")) = False Then
                            Jl(35) = カーソル12("t4_J0015")
                        End If
                        If IsDBNull(カーソル12("t4_J0016")) = False Then
                            Jl(36) = カーソル12("t4_J0016")
                        End If
                        If IsDBNull(カーソル12("t4_J0017")) = False Then
                            Jl(37) = カーソル12("t4_J0017")
                        End If
                        If IsDBNull(カーソル12("t4_J0018")) = False Then
                            Jl(38) = カーソル12("t4_J0018")
                        End If
                        If IsDBNull(カーソル12("t4_J0019")) = False Then
                            Jl(39) = カーソル12("t4_J0019")
                        End If
                        If IsDBNull(カーソル12("t5_J0001")) = False Then
                            Jl(40) = カーソル12("t5_J0001")
                        End If
                        If IsDBNull(カーソル12("t5_J0011")) = False Then
                            Jl(41) = カーソル12("t5_J0011")
                        End If
                        If IsDBNull(カーソル12("t5_J0012")) = False Then
                            Jl(42) = カーソル12("t5_J0012")
                        End If
                        If IsDBNull(カーソル12("t5_J0013")) = False Then
                            Jl(43) = カーソル12("t5_J0013")
                        End If
                        If IsDBNull(カーソル12("t5_J0014")) = False Then
                            Jl(44) = カーソル12("t5_J0014")
                        End If
                        If IsDBNull(カーソル12("t5_J0015")) = False Then
                            Jl(45) = カーソル12("t5_J0015")
                        End If
                        If IsDBNull(カーソル12("t5_J0016")) = False Then
                            Jl(46) = カーソル12("t5_J0016")
                        End If
                        If IsDBNull(カーソル12("t5_J0017")) = False Then
                            Jl(47) = カーソル12("t5_J0017")
                        End If
                        If IsDBNull(カーソル12("t5_J0018")) = False Then
                            Jl(48) = カーソル12("t5_J0018")
                        End If
                        If IsDBNull(カーソル12("t5_J0019")) = False Then
                            Jl(49) = カーソル12("t5_J0019")
                        End If
                        ' t6 is the last block, slots 50 to 59; slot 60 is never written.
                        If IsDBNull(カーソル12("t6_J0001")) = False Then
                            Jl(50) = カーソル12("t6_J0001")
                        End If
                        If IsDBNull(カーソル12("t6_J0011")) = False Then
                            Jl(51) = カーソル12("t6_J0011")
                        End If
                        If IsDBNull(カーソル12("t6_J0012")) = False Then
                            Jl(52) = カーソル12("t6_J0012")
                        End If
                        If IsDBNull(カーソル12("t6_J0013")) = False Then
                            Jl(53) = カーソル12("t6_J0013")
                        End If
                        If IsDBNull(カーソル12("t6_J0014")) = False Then
                            Jl(54) = カーソル12("t6_J0014")
                        End If
                        If IsDBNull(カーソル12("t6_J0015")) = False Then
                            Jl(55) = カーソル12("t6_J0015")
                        End If
                        If IsDBNull(カーソル12("t6_J0016")) = False Then
                            Jl(56) = カーソル12("t6_J0016")
                        End If
                        If IsDBNull(カーソル12("t6_J0017")) = False Then
                            Jl(57) = カーソル12("t6_J0017")
                        End If
                        If IsDBNull(カーソル12("t6_J0018")) = False Then
                            Jl(58) = カーソル12("t6_J0018")
                        End If
                        If IsDBNull(カーソル12("t6_J0019")) = False Then
                            Jl(59) = カーソル12("t6_J0019")
                        End If
                    End If
                    '連続出力　　
                    Dim a2 As String
                    ' The letter picks the table, a to f for t1 to t6, and the digit picks the
                    ' column: 2 is J0001, 1 is J0011, 0 is J0012, and 3 to 9 are J0013 to J0019.
                    ' So c0 holds t3_J0012, which is Jl(22).
                    Dim b2 As String
                    Dim c2 As String
                    Dim d2 As String
                    Dim e2 As String
                    Dim f2 As String
                    Dim a1 As String
                    Dim b1 As String
                    Dim c1 As String
                    Dim d1 As String
                    Dim e1 As String
                    Dim f1 As String
                    Dim a0 As String
                    Dim b0 As String
                    Dim c0 As String
                    Dim d0 As String
                    Dim e0 As String
                    Dim f0 As String
                    Dim a3 As String
                    Dim b3 As String
                    Dim c3 As String
                    Dim d3 As String
                    Dim e3 As String
                    Dim f3 As String
                    Dim a4 As String
                    Dim b4 As String
                    Dim c4 As String
                    Dim d4 As String
                    Dim e4 As String
                    Dim f4 As String
                    ' Each letter's values sit ten slots apart in Jl: a starts at 0, b at 10, and
                    ' f at 50.
                    a2 = Jl(0)
                    b2 = Jl(10)
                    c2 = Jl(20)
                    d2 = Jl(30)
                    e2 = Jl(40)
                    f2 = Jl(50)
                    a1 = Jl(1)
                    b1 = Jl(11)
                    c1 = Jl(21)
                    d1 = Jl(31)
                    e1 = Jl(41)
                    f1 = Jl(51)
                    a0 = Jl(2)
                    b0 = Jl(12)
                    c0 = Jl(22)
                    d0 = Jl(32)
                    e0 = Jl(42)
                    f0 = Jl(52)
                    a3 = Jl(3)
                    b3 = Jl(13)
                    c3 = Jl(23)
                    d3 = Jl(33)
                    e3 = Jl(43)
                    f3 = Jl(53)
                    a4 = Jl(4)
                    b4 = Jl(14)
                    c4 = Jl(24)
                    d4 = Jl(34)
                    e4 = Jl(44)
                    f4 = Jl(54)
                    ' Digits 5 to 9 follow the same scheme, so a5 is Jl(5) and f9 is Jl(59).
                    Dim a5 As String
                    Dim b5 As String
                    Dim c5 As String
                    Dim d5 As String
                    Dim e5 As String
                    Dim f5 As String
                    Dim a6 As String
                    Dim b6 As String
                    Dim c6 As String
                    Dim d6 As String
                    Dim e6 As String
                    Dim f6 As String
                    Dim a7 As String
                    Dim b7 As String
                    Dim c7 As String
                    Dim d7 As String
                    Dim e7 As String
                    Dim f7 As String
                    Dim a8 As String
                    Dim b8 As String
                    Dim c8 As String
                    Dim d8 As String
                    Dim e8 As String
                    Dim f8 As String
                    Dim a9 As String
                    Dim b9 As String
                    Dim c9 As String
                    Dim d9 As String
                    Dim e9 As String
                    Dim f9 As String
                    a5 = Jl(5)
                    b5 = Jl(15)
                    c5 = Jl(25)
                    d5 = Jl(35)
                    e5 = Jl(45)
                    f5 = Jl(55)
                    a6 = Jl(6)
                    b6 = Jl(16)
                    c6 = Jl(26)
                    d6 = Jl(36)
                    e6 = Jl(46)
                    f6 = Jl(56)
                    a7 = Jl(7)
                    b7 = Jl(17)
                    c7 = Jl(27)
                    d7 = Jl(37)
                    e7 = Jl(47)
                    f7 = Jl(57)
                    a8 = Jl(8)
                    b8 = Jl(18)
                    c8 = Jl(28)
                    d8 = Jl(38)
                    e8 = Jl(48)
                    f8 = Jl(58)
                    a9 = Jl(9)
                    b9 = Jl(19)
                    c9 = Jl(29)
                    d9 = Jl(39)
                    e9 = Jl(49)
                    f9 = Jl(59)


                    ' OUTCNT is never reset here. It is incremented before use, so this header's
                    ' row goes into the new last column of JISYFDW, and rows from earlier in this
                    ' call or from a previous call are kept.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the field dimension
                    ' stays at 201 slots (0 to 200) and only the row count grows. The array is
                    ' reallocated once per header row.
                    ReDim Preserve JISYFDW(200, OUTCNT)  '比較用配列作成()   

                    ' NENDO is parsed again with Date.Parse, and only the last two digits of its
                    ' year are kept.
                    JISYFDW(0, OUTCNT) = (Date.Parse(カーソル13("tb1_NENDO")).ToString("yy"))       '区分  2
                    ' Val reads the leading number and the format pads it with zeros: TCD 7 gives
                    ' "07" and HCD 12 gives "012". Longer numbers are not cut.
                    JISYFDW(1, OUTCNT) = Val(カーソル13("tb1_TCD")).ToString("00")           '都道府県番号  2
                    JISYFDW(2, OUTCNT) = Val(カーソル13("tb1_HCD")).ToString("000")         '保険者コード  3
                    ' Slot 3 is the same literal "03" for every row.
                    JISYFDW(3, OUTCNT) = "03"                                    'レコード番号1')  2
                    ' This slot takes today's date from the machine clock, two digits each for
                    ' year, month and day, so the same data written on different days differs
                    ' here.
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")            '作成年月日 6
                    ' Refer2 is given the table, the column DIV and a condition built from the
                    ' header's HCD and TCD. Its result goes through Val and is formatted with "0",
                    ' so it is written with no decimal places.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & カーソル13("tb1_HCD") & " and TCD=" & カーソル13("tb1_TCD"))).ToString("0")  '保険者区分
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' The header's fields sit just before each category run: its J0001 at 47 ahead
                    ' of 48 to 53, and its amounts at 77 to 85 ahead of 86 to 139. Text is padded
                    ' with spaces up to a count of 10 as measured by LenB, so a value with LenB 6
                    ' gets four spaces. A value whose LenB is already 10 or more is kept whole,
                    ' not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(カーソル13("tb1_J0001")) < 10, カーソル13("tb1_J0001") & Space(10 - LenB(カーソル13("tb1_J0001"))), カーソル13("tb1_J0001"))
                    ' Each amount becomes 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value padded to 12
                    ' digits. So 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' twelve-zero format rounds any fraction to a whole number, and a value with
                    ' more than 12 digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(カーソル13("tb1_J0011") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0011")).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(カーソル13("tb1_J0012") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0012")).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(カーソル13("tb1_J0013") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0013")).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(カーソル13("tb1_J0014") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0014")).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(カーソル13("tb1_J0015") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0015")).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(カーソル13("tb1_J0016") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0016")).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, which turns up to
                    ' five decimal places into whole digits: 1.5 becomes 150000, written
                    ' "0000000150000". The same scaling applies to each category's J0017 below.
                    JISYFDW(83, OUTCNT) = If(カーソル13("tb1_J0017") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0017") * 100000).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(カーソル13("tb1_J0018") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0018")).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(カーソル13("tb1_J0019") >= 0, "0" & Decimal.Parse(カーソル13("tb1_J0019")).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(カーソル13("tb1_J0019"))).ToString("000000000000"))

                    ' a2 (t1_J0001) is padded to ten exactly like the header text at slot 47.
                    JISYFDW(48, OUTCNT) = If(LenB(a2) < 10, a2 & Space(10 - LenB(a2)), a2)
                    ' A category value not filled is still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(a1) >= 0, "0" & Decimal.Parse(a1).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a1)).ToString("000000000000"))
                    ' The sign test uses CDbl on the string while the digits come from
                    ' Decimal.Parse, so each amount string is parsed twice; a string that either
                    ' one cannot read throws, and the Catch wraps it.
                    JISYFDW(87, OUTCNT) = If(CDbl(a0) >= 0, "0" & Decimal.Parse(a0).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a0)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(a3) >= 0, "0" & Decimal.Parse(a3).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a3)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(a4) >= 0, "0" & Decimal.Parse(a4).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a4)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(a5) >= 0, "0" & Decimal.Parse(a5).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a5)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(a6) >= 0, "0" & Decimal.Parse(a6).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a6)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(a7) >= 0, "0" & Decimal.Parse(a7 * 100000).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a7 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(a8) >= 0, "0" & Decimal.Parse(a8).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a8)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(a9) >= 0, "0" & Decimal.Parse(a9).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a9)).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(b2) < 10, b2 & Space(10 - LenB(b2)), b2)
                    ' Each category takes nine amount slots in J0011 to J0019 order: t1 uses 86 to
                    ' 94, t2 uses 95 to 103, and so on. So tn_J001k lands at 86 + 9*(n-1) + (k-1),
                    ' and t2_J0011 goes to slot 95.
                    JISYFDW(95, OUTCNT) = If(CDbl(b1) >= 0, "0" & Decimal.Parse(b1).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b1)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(b0) >= 0, "0" & Decimal.Parse(b0).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b0)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(b3) >= 0, "0" & Decimal.Parse(b3).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b3)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(b4) >= 0, "0" & Decimal.Parse(b4).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b4)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(b5) >= 0, "0" & Decimal.Parse(b5).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b5)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(b6) >= 0, "0" & Decimal.Parse(b6).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b6)).ToString("000000000000"))
                    ' As with the header, each category's J0017 is scaled by 100000. Here the
                    ' String is multiplied directly, so it is converted to a number first.
                    JISYFDW(101, OUTCNT) = If(CDbl(b7) >= 0, "0" & Decimal.Parse(b7 * 100000).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b7 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(b8) >= 0, "0" & Decimal.Parse(b8).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b8)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(b9) >= 0, "0" & Decimal.Parse(b9).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b9)).ToString("000000000000"))
                    ' t3 writes its text to slot 50 and its amounts to slots 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(c2) < 10, c2 & Space(10 - LenB(c2)), c2)
                    JISYFDW(104, OUTCNT) = If(CDbl(c1) >= 0, "0" & Decimal.Parse(c1).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c1)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(c0) >= 0, "0" & Decimal.Parse(c0).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c0)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(c3) >= 0, "0" & Decimal.Parse(c3).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(c4) >= 0, "0" & Decimal.Parse(c4).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c4)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(c5) >= 0, "0" & Decimal.Parse(c5).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c5)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(c6) >= 0, "0" & Decimal.Parse(c6).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c6)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(c7) >= 0, "0" & Decimal.Parse(c7 * 100000).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c7 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(c8) >= 0, "0" & Decimal.Parse(c8).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c8)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(c9) >= 0, "0" & Decimal.Parse(c9).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c9)).ToString("000000000000"))
                    ' t4 writes its text to slot 51 and its amounts to slots 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(d2) < 10, d2 & Space(10 - LenB(d2)), d2)
                    JISYFDW(113, OUTCNT) = If(CDbl(d1) >= 0, "0" & Decimal.Parse(d1).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d1)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(d0) >= 0, "0" & Decimal.Parse(d0).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d0)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(d3) >= 0, "0" & Decimal.Parse(d3).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d3)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(d4) >= 0, "0" & Decimal.Parse(d4).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(d5) >= 0, "0" & Decimal.Parse(d5).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d5)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(d6) >= 0, "0" & Decimal.Parse(d6).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d6)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(d7) >= 0, "0" & Decimal.Parse(d7 * 100000).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d7 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(d8) >= 0, "0" & Decimal.Parse(d8).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d8)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(d9) >= 0, "0" & Decimal.Parse(d9).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d9)).ToString("000000000000"))
                    ' t5 writes its text to slot 52 and its amounts to slots 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(e2) < 10, e2 & Space(10 - LenB(e2)), e2)
                    JISYFDW(122, OUTCNT) = If(CDbl(e1) >= 0, "0" & Decimal.Parse(e1).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e1)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(e0) >= 0, "0" & Decimal.Parse(e0).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e0)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(e3) >= 0, "0" & Decimal.Parse(e3).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e3)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(e4) >= 0, "0" & Decimal.Parse(e4).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e4)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(e5) >= 0, "0" & Decimal.Parse(e5).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(e6) >= 0, "0" & Decimal.Parse(e6).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e6)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(e7) >= 0, "0" & Decimal.Parse(e7 * 100000).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e7 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(e8) >= 0, "0" & Decimal.Parse(e8).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e8)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(e9) >= 0, "0" & Decimal.Parse(e9).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e9)).ToString("000000000000"))
                    ' t6 writes its text to slot 53 and its amounts to slots 131 to 139, the
                    ' highest slot this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(f2) < 10, f2 & Space(10 - LenB(f2)), f2)
                    JISYFDW(131, OUTCNT) = If(CDbl(f1) >= 0, "0" & Decimal.Parse(f1).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f1)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(f0) >= 0, "0" & Decimal.Parse(f0).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f0)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(f3) >= 0, "0" & Decimal.Parse(f3).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f3)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(f4) >= 0, "0" & Decimal.Parse(f4).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f4)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(f5) >= 0, "0" & Decimal.Parse(f5).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f5)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(f6) >= 0, "0" & Decimal.Parse(f6).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f6)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(f7) >= 0, "0" & Decimal.Parse(f7 * 100000).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f7 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(f8) >= 0, "0" & Decimal.Parse(f8).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f8)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(f9) >= 0, "0" & Decimal.Parse(f9).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(f9)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' Any failure in the queries or the formatting is rethrown with the method name put in
            ' front of the message, keeping the original exception as InnerException. Rows already
            ' appended, including a partly filled current row, stay in JISYFDW, and OUTCNT keeps
            ' its increments.
            Throw New Exception("DJOY07043F03 " & ex.Message, ex)
        Finally
            ' Only the last inner reader still needs closing here, because each earlier one was
            ' disposed before the next inner query ran; the header reader is closed after it.
            If カーソル12 IsNot Nothing Then カーソル12.Dispose()
            If カーソル13 Is Nothing = False Then
                カーソル13.Dispose()
            End If
        End Try

        ' Reached only when nothing was thrown.
        DJOY07043F03 = True
    End Function

    ''' <summary>
    ''' Turns a code string into number text in the invariant culture. The Float style allows
    ''' surrounding spaces, a leading sign, a decimal point and an exponent but no thousands
    ''' separator, so "012" gives "12", " 7 " gives "7" and "1e2" gives "100". Empty or non-numeric
    ''' text makes Decimal.Parse throw.
    ''' </summary>
    Private Shared Function SqlNumber5(ByVal value As String) As String
        Return Decimal.Parse(value, NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function


End Class
