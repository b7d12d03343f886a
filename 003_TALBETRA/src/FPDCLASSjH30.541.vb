' Builds fixed-width output records for a range of years from the tables JISY08F21C and
' JISY08F22C, and stores them in the class-level fields JISYFDW and OUTCNT. The method resets both
' fields. It then walks each DIV 1 row of JISY08F21C that matches the year range, the prefecture
' and the optional insurer. For each such row it runs two more queries: a six-way self-join that
' fetches the DIV 2 to DIV 7 rows with the same key, and a lookup of J0151 in JISY08F22C. Each
' outer row becomes one column of JISYFDW, where the first index is a field slot (0 to 200) and
' the second is the record number. Counts are padded to ten characters, and amounts are written as
' a sign character followed by twelve digits. OUTCNT ends as the index of the last column written,
' and any failure is rethrown after both readers are disposed.
Partial Public Class FPDCLASSjH30
    ''************************************************************************************************
    ''　機能：月報テーブルデータ出力
    ''  戻値：True=OK、False=NG
    ''************************************************************************************************
    Public Function DJOY07022F01(ByVal g開始年度 As String, ByVal g終了年度 As String,
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rdc walks the outer DIV 1 rows for the whole method and stays open while rdc1 runs the
        ' per-row queries; both readers are disposed in the Finally block.
        Dim rdc As Odbc.OdbcDataReader = Nothing
        ' rdc1 is reused for both inner queries of every outer row; the previous reader is
        ' disposed before each reuse, so at most one inner reader is held at a time.
        Dim rdc1 As Odbc.OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

        ' Starting at -1 makes the first increment in the loop yield column 0; when the outer
        ' query returns no rows it stays -1, which means zero records.
        OUTCNT = -1
        ' Discards any records from an earlier call. Field slots are the first dimension and
        ' records the second, because ReDim Preserve below can only resize the last dimension;
        ' with no matching rows the single column 0 remains, all Nothing.
        ReDim JISYFDW(200, 0)

        ' The outer query picks DIV 1 rows; its columns feed fields 0 to 2, 47 and 77 to 85 of
        ' each record, and its NENDO, TCD and HCD key both inner queries.
        strSQL = "Select "                                      '事務費調整レセプトのある対象のレコード
        strSQL += " tb1.NENDO As tb1_NENDO" '年度
        strSQL += ", tb1.TCD As tb1_TCD" '都道府県
        strSQL += ", tb1.HCD As tb1_HCD" '保険者番号
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.J0001 As tb1_J0001" 'レセプト件数 療養給付費
        strSQL += ", tb1.J0011 As tb1_J0011" '費用額(決定額) 療養給付費
        strSQL += ", tb1.J0012 As tb1_J0012" '費用額(支給額) 療養給付費
        strSQL += ", tb1.J0013 As tb1_J0013" '費用額(査定額) 療養給付費
        strSQL += ", tb1.J0014 As tb1_J0014" '費用額(返戻額) 療養給付費
        strSQL += ", tb1.J0015 As tb1_J0015" '給付額(決定額) 療養給付費
        strSQL += ", tb1.J0016 As tb1_J0016" '給付額(支給額) 療養給付費
        strSQL += ", tb1.J0017 As tb1_J0017" '日数(給付対象日数) 療養給付費
        strSQL += ", tb1.J0018 As tb1_J0018" '一部負担額(決定額) 療養給付費
        strSQL += ", tb1.J0019 As tb1_J0019" '一部負担額(支給額) 療養給付費
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY08F21C As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture; any other
        ' value narrows the query to that one HCD, and the other filters stay the same.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds go in as quoted text with each single quote doubled, so they stay
            ' inside the literals. TCD passes through Val, so "13" becomes 13 and non-numeric text
            ' becomes 0. A row must also exist in 保険者マスタ for the same HCD and TCD. It must have
            ' J_FPD = 1 in 報告マスタ; a missing 報告マスタ row yields NULL, which drops the row. Its HCD
            ' must lie outside the fourteen listed codes 901 to 914.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=1" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =" & " " & " tb1.HCD" & " and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & " " & "  and " & " " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filters as above plus tb1.HCD equal to Val of the insurer number, so "012" and
            ' "12" both select HCD 12.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.DIV=1" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =" & " " & " tb1.HCD" & " and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & " " & "  and " & " " & " HCD=tb1.HCD)=1" & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07022F01 = False
        Try

            ' The outer reader is read forward once, and each row read adds one record.
            rdc = dbj.ExecuteSql2(strSQL)
            ' When no row matches, the loop is skipped, OUTCNT stays -1 and the method still
            ' returns True.
            If rdc.HasRows = True Then
                While rdc.Read
                    Dim WORK_DATE As Date
                    ' NENDO is converted to a Date so it can be written back as the yyyy/MM/dd
                    ' literal used by both inner queries; the "/" in that pattern is replaced by
                    ' the current culture's date separator.
                    WORK_DATE = rdc("tb1_NENDO")

                    ' The first inner query gathers, in a single result row, the J0001 and J0011
                    ' to J0019 columns of the six companion DIV rows, aliased with a tN_ prefix so
                    ' each can be read by name.
                    strSQL1 = ""
                    strSQL1 += "SELECT " &
                        "t1.J0001 As t1_J0001," &
                        "t1.J0011 As t1_J0011," &
                        "t1.J0012 As t1_J0012," &
                        "t1.J0013 As t1_J0013," &
                        "t1.J0014 As t1_J0014," &
                        "t1.J0015 As t1_J0015," &
                        "t1.J0016 As t1_J0016," &
                        "t1.J0017 As t1_J0017," &
                        "t1.J0018 As t1_J0018," &
                        "t1.J0019 As t1_J0019," &
                        "t2.J0001 As t2_J0001," &
                        "t2.J0011 As t2_J0011," &
                        "t2.J0012 As t2_J0012," &
                        "t2.J0013 As t2_J0013," &
                        "t2.J0014 As t2_J0014," &
                        "t2.J0015 As t2_J0015," &
                        "t2.J0016 As t2_J0016," &
                        "t2.J0017 As t2_J0017," &
                        "t2.J0018 As t2_J0018," &
                        "t2.J0019 As t2_J0019," &
                        "t3.J0001 As t3_J0001," &
                        "t3.J0011 As t3_J0011," &
                        "t3.J0012 As t3_J0012," &
                        "t3.J0013 As t3_J0013," &
                        "t3.J0014 As t3_J0014," &
                        "t3.J0015 As t3_J0015," &
                        "t3.J0016 As t3_J0016," &
                        "t3.J0017 As t3_J0017," &
                        "t3.J0018 As t3_J0018," &
                        "t3.J0019 As t3_J0019," &
                        "t4.J0001 As t4_J0001," &
                        "t4.J0011 As t4_J0011," &
                        "t4.J0012 As t4_J0012," &
                        "t4.J0013 As t4_J0013," &
                        "t4.J0014 As t4_J0014," &
                        "t4.J0015 As t4_J0015," &
                        "t4.J0016 As t4_J0016," &
                        "t4.J0017 As t4_J0017," &
                        "t4.J0018 As t4_J0018," &
                        "t4.J0019 As t4_J0019," &
                        "t5.J0001 As t5_J0001," &
                        "t5.J0011 As t5_J0011," &
                        "t5.J0012 As t5_J0012," &
                        "t5.J0013 As t5_J0013," &
                        "t5.J0014 As t5_J0014," &
                        "t5.J0015 As t5_J0015," &
                        "t5.J0016 As t5_J0016," &
                        "t5.J0017 As t5_J0017," &
                        "t5.J0018 As t5_J0018," &
                        "t5.J0019 As t5_J0019," &
                        "t6.J0001 As t6_J0001," &
                        "t6.J0011 As t6_J0011," &
                        "t6.J0012 As t6_J0012," &
                        "t6.J0013 As t6_J0013," &
                        "t6.J0014 As t6_J0014," &
                        "t6.J0015 As t6_J0015," &
                        "t6.J0016 As t6_J0016," &
                        "t6.J0017 As t6_J0017," &
                        "t6.J0018 As t6_J0018," &
                        "t6.J0019 As t6_J0019"

                    ' All six aliases read JISY08F21C, the same table as the outer query, so an
                    ' outer DIV 1 row and its six companion rows come from one table.
                    strSQL1 += " FROM JISY08F21C As t1,JISY08F21C As t2,JISY08F21C As t3,JISY08F21C As t4,JISY08F21C As t5,JISY08F21C As t6"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' outer row. TCD and HCD are appended unquoted as the reader returns them,
                    ' while NENDO is quoted text.
                    strSQL1 = strSQL1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                               " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                               " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                               " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                               " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                               " AND  t1.NENDO='" & WORK_DATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rdc("tb1_TCD") & " AND t1.HCD=" & rdc("tb1_HCD")
                    ' The database evaluates 01+1 through 06+1, so t1 to t6 are the DIV 2 to DIV 7
                    ' rows for the same year, prefecture and insurer, while the outer record is
                    ' DIV 1. If any one of the six rows is absent, the inner join returns no row
                    ' and every JISY amount entry keeps "0".
                    strSQL1 += " AND t1.DIV=01+1" & " AND t2.DIV=02+1" & " AND t3.DIV=03+1" & " AND t4.DIV=04+1" & " AND t5.DIV=05+1" & " AND t6.DIV=06+1"
                    ' Releases the reader left from the prior row's J0151 lookup (nothing on the
                    ' first pass) before the variable is reused.
                    If rdc1 IsNot Nothing Then rdc1.Dispose()
                    ' This reader is consumed at most one row deep below.
                    rdc1 = dbj.ExecuteSql2(strSQL1)

                    ' Sixty values are stored in six blocks of ten. Block k (t1 = 0) starts at
                    ' 10*k and holds J0001, then J0011 to J0019, so t3_J0015 lands at 20 + 5 = 25.
                    ' Index 60 is never filled, and a NULL amount leaves its slot at "0".
                    Dim JISY(60) As String
                    ' Example: k0 = 25 gives 25 Mod 10 = 5, so slot 25 becomes "0"; k0 = 20 gives
                    ' 0 and is skipped. The six J0001 slots (0, 10, 20, 30, 40, 50) therefore stay
                    ' Nothing unless the joined row supplies a non-NULL value.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then JISY(k0) = "0"
                    Next
                    ' Only the first joined row is read, and any further rows are ignored. HasRows
                    ' short-circuits Read when nothing matched, leaving every slot at its default.
                    If rdc1.HasRows AndAlso rdc1.Read() Then
                        ' Each non-NULL column is converted to String on assignment; a NULL skips
                        ' the assignment, so the default set by the loop above survives.
                        If Not IsDBNull(rdc1("t1_J0001")) Then JISY(0) = rdc1("t1_J0001")
                        If Not IsDBNull(rdc1("t1_J0011")) Then JISY(1) = rdc1("t1_J0011")
                        If Not IsDBNull(rdc1("t1_J0012")) Then JISY(2) = rdc1("t1_J0012")
                        If Not IsDBNull(rdc1("t1_J0013")) Then JISY(3) = rdc1("t1_J0013")
                        If Not IsDBNull(rdc1("t1_J0014")) Then JISY(4) = rdc1("t1_J0014")
                        If Not IsDBNull(rdc1("t1_J0015")) Then JISY(5) = rdc1("t1_J0015")
                        If Not IsDBNull(rdc1("t1_J0016")) Then JISY(6) = rdc1("t1_J0016")
                        If Not IsDBNull(rdc1("t1_J0017")) Then JISY(7) = rdc1("t1_J0017")
                        If Not IsDBNull(rdc1("t1_J0018")) Then JISY(8) = rdc1("t1_J0018")
                        If Not IsDBNull(rdc1("t1_J0019")) Then JISY(9) = rdc1("t1_J0019")

                        If Not IsDBNull(rdc1("t2_J0001")) Then JISY(10) = rdc1("t2_J0001")
                        If Not IsDBNull(rdc1("t2_J0011")) Then JISY(11) = rdc1("t2_J0011")
                        If Not IsDBNull(rdc1("t2_J0012")) Then JISY(12) = rdc1("t2_J0012")
                        If Not IsDBNull(rdc1("t2_J0013")) Then JISY(13) = rdc1("t2_J0013")
                        If Not IsDBNull(rdc1("t2_J0014")) Then JISY(14) = rdc1("t2_J0014")
                        If Not IsDBNull(rdc1("t2_J0015")) Then JISY(15) = rdc1("t2_J0015")
                        If Not IsDBNull(rdc1("t2_J0016")) Then JISY(16) = rdc1("t2_J0016")
                        If Not IsDBNull(rdc1("t2_J0017")) Then JISY(17) = rdc1("t2_J0017")
                        If Not IsDBNull(rdc1("t2_J0018")) Then JISY(18) = rdc1("t2_J0018")
                        If Not IsDBNull(rdc1("t2_J0019")) Then JISY(19) = rdc1("t2_J0019")

                        ' The t3 block starts at 20, so its J0001 goes to slot 20 and its J0019 to
                        ' slot 29.
                        If Not IsDBNull(rdc1("t3_J0001")) Then JISY(20) = rdc1("t3_J0001")
                        If Not IsDBNull(rdc1("t3_J0011")) Then JISY(21) = rdc1("t3_J0011")
                        If Not IsDBNull(rdc1("t3_J0012")) Then JISY(22) = rdc1("t3_J0012")
                        If Not IsDBNull(rdc1("t3_J0013")) Then JISY(23) = rdc1("t3_J0013")
                        If Not IsDBNull(rdc1("t3_J0014")) Then JISY(24) = rdc1("t3_J0014")
                        If Not IsDBNull(rdc1("t3_J0015")) Then JISY(25) = rdc1("t3_J0015")
                        If Not IsDBNull(rdc1("t3_J0016")) Then JISY(26) = rdc1("t3_J0016")
                        If Not IsDBNull(rdc1("t3_J0017")) Then JISY(27) = rdc1("t3_J0017")
                        If Not IsDBNull(rdc1("t3_J0018")) Then JISY(28) = rdc1("t3_J0018")
                        If Not IsDBNull(rdc1("t3_J0019")) Then JISY(29) = rdc1("t3_J0019")

                        If Not IsDBNull(rdc1("t4_J0001")) Then JISY(30) = rdc1("t4_J0001")
                        If Not IsDBNull(rdc1("t4_J0011")) Then JISY(31) = rdc1("t4_J0011")
                        If Not IsDBNull(rdc1("t4_J0012")) Then JISY(32) = rdc1("t4_J0012")
                        If Not IsDBNull(rdc1("t4_J0013")) Then JISY(33) = rdc1("t4_J0013")
                        If Not IsDBNull(rdc1("t4_J0014")) Then JISY(34) = rdc1("t4_J0014")
                        If Not IsDBNull(rdc1("t4_J0015")) Then JISY(35) = rdc1("t4_J0015")
                        If Not IsDBNull(rdc1("t4_J0016")) Then JISY(36) = rdc1("t4_J0016")
                        If Not IsDBNull(rdc1("t4_J0017")) Then JISY(37) = rdc1("t4_J0017")
                        If Not IsDBNull(rdc1("t4_J0018")) Then JISY(38) = rdc1("t4_J0018")
                        If Not IsDBNull(rdc1("t4_J0019")) Then JISY(39) = rdc1("t4_J0019")

                        If Not IsDBNull(rdc1("t5_J0001")) Then JISY(40) = rdc1("t5_J0001")
                        If Not IsDBNull(rdc1("t5_J0011")) Then JISY(41) = rdc1("t5_J0011")
                        If Not IsDBNull(rdc1("t5_J0012")) Then JISY(42) = rdc1("t5_J0012")
                        If Not IsDBNull(rdc1("t5_J0013")) Then JISY(43) = rdc1("t5_J0013")
                        If Not IsDBNull(rdc1("t5_J0014")) Then JISY(44) = rdc1("t5_J0014")
                        If Not IsDBNull(rdc1("t5_J0015")) Then JISY(45) = rdc1("t5_J0015")
                        If Not IsDBNull(rdc1("t5_J0016")) Then JISY(46) = rdc1("t5_J0016")
                        If Not IsDBNull(rdc1("t5_J0017")) Then JISY(47) = rdc1("t5_J0017")
                        If Not IsDBNull(rdc1("t5_J0018")) Then JISY(48) = rdc1("t5_J0018")
                        If Not IsDBNull(rdc1("t5_J0019")) Then JISY(49) = rdc1("t5_J0019")

                        If Not IsDBNull(rdc1("t6_J0001")) Then JISY(50) = rdc1("t6_J0001")
                        If Not IsDBNull(rdc1("t6_J0011")) Then JISY(51) = rdc1("t6_J0011")
                        If Not IsDBNull(rdc1("t6_J0012")) Then JISY(52) = rdc1("t6_J0012")
                        If Not IsDBNull(rdc1("t6_J0013")) Then JISY(53) = rdc1("t6_J0013")
                        If Not IsDBNull(rdc1("t6_J0014")) Then JISY(54) = rdc1("t6_J0014")
                        If Not IsDBNull(rdc1("t6_J0015")) Then JISY(55) = rdc1("t6_J0015")
                        If Not IsDBNull(rdc1("t6_J0016")) Then JISY(56) = rdc1("t6_J0016")
                        If Not IsDBNull(rdc1("t6_J0017")) Then JISY(57) = rdc1("t6_J0017")
                        If Not IsDBNull(rdc1("t6_J0018")) Then JISY(58) = rdc1("t6_J0018")
                        If Not IsDBNull(rdc1("t6_J0019")) Then JISY(59) = rdc1("t6_J0019")

                    End If

                    ' The second inner query reads J0151 from JISY08F22C for the same year,
                    ' prefecture and insurer, with no DIV condition.
                    strSQL1 = ""
                    strSQL1 += "SELECT " &
                        "t1.J0151 As t1_J0151"

                    strSQL1 += " FROM JISY08F22C As t1"

                    strSQL1 = strSQL1 & " WHERE " &
                               " t1.NENDO='" & WORK_DATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rdc("tb1_TCD") & " AND t1.HCD=" & rdc("tb1_HCD")
                    ' Releases the join reader before the J0151 lookup reuses rdc1.
                    If rdc1 IsNot Nothing Then rdc1.Dispose()
                    rdc1 = dbj.ExecuteSql2(strSQL1)

                    Dim JISY2(1) As String
                    JISY2(0) = "0"
                    ' Only the first matching row counts; with no row, JISY2(0) keeps "0".
                    If rdc1.HasRows AndAlso rdc1.Read() Then
                        If Not IsDBNull(rdc1("t1_J0151")) Then JISY2(0) = rdc1("t1_J0151")
                    End If

                    ' Only JISY2(0) is ever read; a NULL or missing J0151 leaves it at "0".
                    Dim t1_J0151 As String = JISY2(0)
                    ' The named copies follow the block layout: tN_J0001 is JISY(10*(N-1)) and
                    ' tN_J001m is JISY(10*(N-1)+m) for m from 1 to 9, e.g. t4_J0013 = JISY(30+3) =
                    ' JISY(33).
                    Dim t1_J0001 As String = JISY(0)
                    Dim t2_J0001 As String = JISY(10)
                    Dim t3_J0001 As String = JISY(20)
                    Dim t4_J0001 As String = JISY(30)
                    Dim t5_J0001 As String = JISY(40)
                    Dim t6_J0001 As String = JISY(50)
                    Dim t1_J0011 As String = JISY(1)
                    Dim t2_J0011 As String = JISY(11)
                    Dim t3_J0011 As String = JISY(21)
                    Dim t4_J0011 As String = JISY(31)
                    Dim t5_J0011 As String = JISY(41)
                    Dim t6_J0011 As String = JISY(51)
                    Dim t1_J0012 As String = JISY(2)
                    Dim t2_J0012 As String = JISY(12)
                    Dim t3_J0012 As String = JISY(22)
                    Dim t4_J0012 As String = JISY(32)
                    Dim t5_J0012 As String = JISY(42)
                    Dim t6_J0012 As String = JISY(52)
                    Dim t1_J0013 As String = JISY(3)
                    Dim t2_J0013 As String = JISY(13)
                    Dim t3_J0013 As String = JISY(23)
                    Dim t4_J0013 As String = JISY(33)
                    Dim t5_J0013 As String = JISY(43)
                    Dim t6_J0013 As String = JISY(53)
                    Dim t1_J0014 As String = JISY(4)
                    Dim t2_J0014 As String = JISY(14)
                    Dim t3_J0014 As String = JISY(24)
                    Dim t4_J0014 As String = JISY(34)
                    Dim t5_J0014 As String = JISY(44)
                    Dim t6_J0014 As String = JISY(54)
                    Dim t1_J0015 As String = JISY(5)
                    Dim t2_J0015 As String = JISY(15)
                    Dim t3_J0015 As String = JISY(25)
                    Dim t4_J0015 As String = JISY(35)
                    Dim t5_J0015 As String = JISY(45)
                    Dim t6_J0015 As String = JISY(55)
                    Dim t1_J0016 As String = JISY(6)
                    Dim t2_J0016 As String = JISY(16)
                    Dim t3_J0016 As String = JISY(26)
                    Dim t4_J0016 As String = JISY(36)
                    Dim t5_J0016 As String = JISY(46)
                    Dim t6_J0016 As String = JISY(56)
                    Dim t1_J0017 As String = JISY(7)
                    Dim t2_J0017 As String = JISY(17)
                    Dim t3_J0017 As String = JISY(27)
                    Dim t4_J0017 As String = JISY(37)
                    Dim t5_J0017 As String = JISY(47)
                    Dim t6_J0017 As String = JISY(57)
                    Dim t1_J0018 As String = JISY(8)
                    Dim t2_J0018 As String = JISY(18)
                    Dim t3_J0018 As String = JISY(28)
                    Dim t4_J0018 As String = JISY(38)
                    Dim t5_J0018 As String = JISY(48)
                    Dim t6_J0018 As String = JISY(58)
                    Dim t1_J0019 As String = JISY(9)
                    Dim t2_J0019 As String = JISY(19)
                    Dim t3_J0019 As String = JISY(29)
                    Dim t4_J0019 As String = JISY(39)
                    Dim t5_J0019 As String = JISY(49)
                    Dim t6_J0019 As String = JISY(59)

                    ' Each outer row adds one record column; the first pass moves OUTCNT from -1
                    ' to 0.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the earlier columns while adding the new one. New slots start
                    ' as Nothing, so the fields this method never writes (7 to 46, 54 to 76 and
                    ' 141 to 200) stay Nothing in every column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of NENDO, parsed again from the reader value;
                    ' a NENDO of 2021-04-01 gives "21".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rdc("tb1_NENDO")).ToString("yy")
                    ' Val followed by the "00" pattern pads the prefecture to two digits, e.g. 7
                    ' becomes "07"; the pattern only pads, so 100 would print three digits.
                    JISYFDW(1, OUTCNT) = Val(rdc("tb1_TCD")).ToString("00")
                    ' The insurer number is padded to three digits the same way, e.g. 45 becomes
                    ' "045".
                    JISYFDW(2, OUTCNT) = Val(rdc("tb1_HCD")).ToString("000")
                    ' Field 3 is the fixed text "01" for every record.
                    JISYFDW(3, OUTCNT) = "01"
                    ' Field 4 is the run date as yyMMdd, so identical data produces different
                    ' output on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 is called with 保険者マスタ, DIV and a condition on this row's HCD and TCD.
                    ' Val turns its result into a number, and the "0" pattern writes it without
                    ' padding, e.g. 2 becomes "2".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rdc("tb1_HCD") & " and TCD=" & rdc("tb1_TCD"))).ToString("0")
                    ' Field 6 is a run of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' J0151 is multiplied by 100000000 before formatting. For example, "1.25"
                    ' becomes 125000000 and is written "0" & "000125000000", while "-0.5" becomes
                    ' "-" & "000050000000". The comparison with 0 converts the string to a number
                    ' to choose the sign character. The twelve-zero pattern only pads, so a scaled
                    ' magnitude of 10^12 or more yields more than twelve digits.
                    JISYFDW(140, OUTCNT) = If(t1_J0151 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0151 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0151 * 100000000)).ToString("000000000000"))
                    ' Count fields are padded on the right with spaces until LenB reaches 10, so a
                    ' value whose LenB is 3 gets seven spaces. A value whose LenB is 10 or more is
                    ' written unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rdc("tb1_J0001")) < 10, rdc("tb1_J0001") & New String(" "c, 10 - LenB(rdc("tb1_J0001"))), rdc("tb1_J0001"))
                    ' Each amount field is a sign character ("0" for zero or positive, "-" for
                    ' negative) followed by the absolute value padded to twelve digits. For
                    ' example, 1500 becomes "0000000001500" and -20 becomes "-000000000020".
                    ' Fields 77 to 85 hold the DIV 1 row's J0011 to J0019.
                    JISYFDW(77, OUTCNT) = If(rdc("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rdc("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rdc("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rdc("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rdc("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rdc("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0016"))).ToString("000000000000"))
                    ' Only the J0017 columns are multiplied by 100000 first. For example, 12.5
                    ' becomes 1250000 and is written "0000001250000", so five decimal places
                    ' survive as whole digits; any finer fraction is rounded away by the integer
                    ' pattern.
                    JISYFDW(83, OUTCNT) = If(rdc("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rdc("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rdc("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rdc("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rdc("tb1_J0019"))).ToString("000000000000"))

                    ' Block layout for the joined rows: block k (t1 = 0) writes its count to field
                    ' 48 + k and its nine amounts to fields 86 + 9k through 94 + 9k. So t1 uses 48
                    ' and 86 to 94, and t6 (k = 5) ends at 139.
                    JISYFDW(48, OUTCNT) = If(LenB(t1_J0001) < 10, t1_J0001 & New String(" "c, 10 - LenB(t1_J0001)), t1_J0001)
                    ' With no joined row these amounts stay "0" and come out as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(t1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(t1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(t1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t1_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0016)).ToString("000000000000"))
                    ' J0017 gets the same 100000 scaling as field 83.
                    JISYFDW(92, OUTCNT) = If(t1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(t1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0019)).ToString("000000000000"))

                    ' Block t2 (k = 1) writes its count to field 49 and its amounts to fields 95
                    ' to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(t2_J0001) < 10, t2_J0001 & New String(" "c, 10 - LenB(t2_J0001)), t2_J0001)
                    JISYFDW(95, OUTCNT) = If(t2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0011)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0012)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0013)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(t2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0014)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0015)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(t2_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0016)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(t2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(t2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0018)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(t2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0019)).ToString("000000000000"))

                    ' Block t3 (k = 2) writes its count to field 50 and its amounts to fields 104
                    ' to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(t3_J0001) < 10, t3_J0001 & New String(" "c, 10 - LenB(t3_J0001)), t3_J0001)
                    JISYFDW(104, OUTCNT) = If(t3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0011)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(t3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0012)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(t3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0013)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(t3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0014)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(t3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0015)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(t3_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0016)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(t3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(t3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0018)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(t3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0019)).ToString("000000000000"))

                    ' Block t4 (k = 3) writes its count to field 51 and its amounts to fields 113
                    ' to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(t4_J0001) < 10, t4_J0001 & New String(" "c, 10 - LenB(t4_J0001)), t4_J0001)
                    JISYFDW(113, OUTCNT) = If(t4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0011)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(t4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0012)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(t4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0013)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(t4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0014)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(t4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0015)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(t4_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0016)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(t4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(t4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0018)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(t4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0019)).ToString("000000000000"))

                    ' Block t5 (k = 4) writes its count to field 52 and its amounts to fields 122
                    ' to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(t5_J0001) < 10, t5_J0001 & New String(" "c, 10 - LenB(t5_J0001)), t5_J0001)
                    JISYFDW(122, OUTCNT) = If(t5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0011)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(t5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0012)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(t5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0013)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(t5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0014)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(t5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0015)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(t5_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0016)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(t5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(t5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0018)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(t5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0019)).ToString("000000000000"))

                    ' Block t6 (k = 5) writes its count to field 53 and its amounts to fields 131
                    ' to 139, just before field 140, which already holds J0151.
                    JISYFDW(53, OUTCNT) = If(LenB(t6_J0001) < 10, t6_J0001 & New String(" "c, 10 - LenB(t6_J0001)), t6_J0001)
                    JISYFDW(131, OUTCNT) = If(t6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0011)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(t6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0012)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(t6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0013)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(t6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0014)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(t6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0015)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(t6_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0016)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(t6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(t6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0018)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(t6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0019)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' Wraps any failure, including a failed inner query or a parse of non-numeric text,
            ' with the method name in front and the original as InnerException. Records written
            ' before the failure remain in JISYFDW and OUTCNT.
            Throw New Exception("DJOY07022F01 " & ex.Message, ex)
        Finally
            ' Disposal runs on success and on failure, and the inner reader is released before the
            ' outer one.
            If rdc1 IsNot Nothing Then rdc1.Dispose()
            If rdc IsNot Nothing Then
                rdc.Dispose()
            End If
        End Try
        ' Reached only when the Try block completes, since the Catch always rethrows; a caller
        ' therefore receives either True or an exception.
        DJOY07022F01 = True
    End Function


End Class
