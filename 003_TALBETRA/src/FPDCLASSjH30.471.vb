' Builds fixed-width output records from JISY08F11A and appends them to the shared JISYFDW array.
' A first ODBC query selects the DIV 23 rows for a NENDO range and a TCD (and optionally one HCD)
' that pass checks against 保険者マスタ and 報告マスタ. For each such row, a second query self-joins
' JISY08F11A six times to fetch the DIV 24 to 29 rows with the same NENDO, TCD and HCD. Values
' from both queries are collected into string slots and written as padded text and signed
' zero-filled numbers into a new index of JISYFDW, chosen by the shared counter OUTCNT. Callers
' see the results through JISYFDW and OUTCNT, not through the Boolean return.
Imports System.IO.StringReader
Imports System.IO.StreamReader
Imports System.IO.FileStream
Imports System.Data.Odbc
Imports System.Web.HttpContext

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once every selected row has been processed, including when no row matches. A
    ''' failure is never reported as False; it comes back as a wrapped exception. g開始年度 and g終了年度
    ''' bound NENDO inclusively and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ fixes TCD. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every
    ''' qualifying HCD for that TCD.
    ''' </summary>
    Public Function DJOY07015F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dr1 walks the DIV 23 rows and dr2 holds the joined DIV 24 to 29 row for the current one;
        ' both are released in the Finally block.
        Dim dr1 As OdbcDataReader = Nothing
        Dim dr2 As OdbcDataReader = Nothing
        ' strSQL is the outer query built once; strSQL3 is rebuilt for every outer row.
        Dim strSQL As String = ""
        Dim strSQL3 As String = ""

        ' Columns get a tb1_ alias because every later dr1(...) lookup uses these alias names, so
        ' renaming an alias means changing those lookups too.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        ' J0001 is later written as space-padded text; J0011 to J0019 are written as signed
        ' numeric fields.
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        ' The same table is read again in the inner query with DIV values 24 to 29.
        strSQL &= " from JISY08F11A As tb1 "

        ' With no HCD given, the filter below leaves HCD open, so every qualifying HCD for the TCD
        ' is returned.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL string
            ' literals, while TCD is appended as a bare literal and must be numeric text. The
            ' remaining conditions keep DIV 23 rows whose HCD/TCD pair exists in 保険者マスタ, whose
            ' 報告マスタ row has J_FPD = 1, and whose HCD is none of '901' to '914'. A missing 報告マスタ
            ' row makes the subquery NULL, so that row is excluded.
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                                                    & "  and   tb1.DIV=23" _
                                                                    & " and " _
                                                                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =" _
                                                                    & "  tb1.HCD and TCD=tb1.TCD)" _
                                                                    & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                                                                    & "   and   HCD=tb1.HCD)=1 and" _
                                                                    & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as the branch above plus an exact HCD match, with HCD also appended as a
            ' bare literal.
            strSQL &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                   & "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                                                                   & "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                                                                   & "   and   tb1.DIV=23" _
                                                                   & " and " _
                                                                   & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =" _
                                                                   & "  tb1.HCD and TCD=tb1.TCD)" _
                                                                   & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                                                                   & "   and   HCD=tb1.HCD)=1" _
                                                                   & " and" _
                    & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result starts False and is set to True only after the Try block completes.
        DJOY07015F05 = False
        Try
            ' HasRows guards the loop, so an empty outer result leaves JISYFDW and OUTCNT
            ' untouched and the function still returns True.
            dr1 = dbj.ExecuteSql2(strSQL)
            If dr1.HasRows Then
                Do While dr1.Read

                    ' NENDO is converted to Date so it can be rewritten as yyyy/MM/dd for the
                    ' inner query's key; in a custom format the slash is replaced by the current
                    ' culture's date separator.
                    Dim wNENDO As Date = dr1("tb1_NENDO")
                    ' Cleared on every iteration so the inner query never carries text from the
                    ' previous outer row.
                    strSQL3 = ""

                    ' Six copies of JISY08F11A, aliased t1 to t6, each contribute J0001 and J0011
                    ' to J0019; the tN_ prefixes keep the sixty columns distinct in dr2.
                    strSQL3 &= "SELECT " &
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

                    ' All six aliases name the same table; the DIV condition further down makes
                    ' each one a different row.
                    strSQL3 &= " FROM JISY08F11A As t1,JISY08F11A As t2,JISY08F11A As t3,JISY08F11A As t4,JISY08F11A As t5,JISY08F11A As t6"
                    ' Every alias is tied to t1's NENDO, TCD and HCD, so the join yields a row
                    ' only when all six DIV rows exist for that key. If any one of them is
                    ' missing, dr2 is empty and every slot keeps its default.
                    strSQL3 &= " WHERE " _
                                    & "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND " _
               & "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND " _
               & "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND " _
               & "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND " _
               & "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " _
                                    & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" _
                                    & dr1("tb1_TCD") _
                                    & " AND t1.HCD=" _
                                    & dr1("tb1_HCD")
                    ' The DIV sums are evaluated by the database: t1 gets 24, t2 25, up to t6 with
                    ' 29, the six values that follow the outer query's 23.
                    strSQL3 &= " AND t1.DIV=01+23 AND t2.DIV=02+23 AND t3.DIV=03+23 AND t4.DIV=04+23 AND t5.DIV=05+23 AND t6.DIV=06+23"

                    ' dr2 is reused for every outer row, so the previous reader is disposed before
                    ' the next query replaces it; the last one is disposed in Finally.
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(strSQL3)
                    ' ws has slots 0 to 60. Slot 10*(n-1)+k holds table tn's column, with k = 0
                    ' for J0001 and k = 1 to 9 for J0011 to J0019. Slot 60 is never filled.
                    Dim ws(60) As String
                    ' Numeric slots start as "0", so the later >= 0 test and Decimal.Parse still
                    ' see a number when the join returns no row or a column is NULL. Slots ending
                    ' in 0 (J0001) and 7 (J0017) are not in this list and keep Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ws(k) = "0"
                    Next
                    ' Only the first joined row is read; any further rows for the same key are
                    ' ignored.
                    If dr2.HasRows AndAlso dr2.Read() Then
                        '1.総合等事業対象者（非該当）
                        '2.総合等事業対象者（相当）
                        '3.総合等事業対象者（基本チェックリスト用紙記入）
                        '4.総合等事業対象者（基本チェックリスト聞き取り）
                        '5.総合等事業（訪問型サービス）
                        '6.ｻｰﾋﾞｽ等事業対象者（要支援等介護予防のためのｻｰﾋﾞｽ）
                        If Not IsDBNull(dr2("t1_J0001")) Then
                            ' Each non-NULL value replaces its default through an implicit
                            ' conversion to String; t1 fills ws(0) to ws(9).
                            ws(0) = dr2("t1_J0001")
                        End If
                        If Not IsDBNull(dr2("t1_J0011")) Then
                            ws(1) = dr2("t1_J0011")
                        End If
                        If Not IsDBNull(dr2("t1_J0012")) Then
                            ws(2) = dr2("t1_J0012")
                        End If
                        If Not IsDBNull(dr2("t1_J0013")) Then
                            ws(3) = dr2("t1_J0013")
                        End If
                        If Not IsDBNull(dr2("t1_J0014")) Then
                            ws(4) = dr2("t1_J0014")
                        End If
                        If Not IsDBNull(dr2("t1_J0015")) Then
                            ws(5) = dr2("t1_J0015")
                        End If
                        If Not IsDBNull(dr2("t1_J0016")) Then
                            ws(6) = dr2("t1_J0016")
                        End If
                        If Not IsDBNull(dr2("t1_J0017")) Then
                            ws(7) = dr2("t1_J0017")
                        End If
                        If Not IsDBNull(dr2("t1_J0018")) Then
                            ws(8) = dr2("t1_J0018")
                        End If
                        If Not IsDBNull(dr2("t1_J0019")) Then
                            ws(9) = dr2("t1_J0019")
                        End If

                        ' t2 (DIV 25) fills ws(10) to ws(19) under the same 10*(n-1)+k layout.
                        If Not IsDBNull(dr2("t2_J0001")) Then
                            ws(10) = dr2("t2_J0001")
                        End If
                        If Not IsDBNull(dr2("t2_J0011")) Then
                            ws(11) = dr2("t2_J0011")
                        End If
                        If Not IsDBNull(dr2("t2_J0012")) Then
                            ws(12) = dr2("t2_J0012")
                        End If
                        If Not IsDBNull(dr2("t2_J0013")) Then
                            ws(13) = dr2("t2_J0013")
                        End If
                        If Not IsDBNull(dr2("t2_J0014")) Then
                            ws(14) = dr2("t2_J0014")
                        End If
                        If Not IsDBNull(dr2("t2_J0015")) Then
                            ws(15) = dr2("t2_J0015")
                        End If
                        If Not IsDBNull(dr2("t2_J0016")) Then
                            ws(16) = dr2("t2_J0016")
                        End If
                        If Not IsDBNull(dr2("t2_J0017")) Then
                            ws(17) = dr2("t2_J0017")
                        End If
                        If Not IsDBNull(dr2("t2_J0018")) Then
                            ws(18) = dr2("t2_J0018")
                        End If
                        If Not IsDBNull(dr2("t2_J0019")) Then
                            ws(19) = dr2("t2_J0019")
                        End If

                        ' t3 (DIV 26) fills ws(20) to ws(29).
                        If Not IsDBNull(dr2("t3_J0001")) Then
                            ws(20) = dr2("t3_J0001")
                        End If
                        If Not IsDBNull(dr2("t3_J0011")) Then
                            ws(21) = dr2("t3_J0011")
                        End If
                        If Not IsDBNull(dr2("t3_J0012")) Then
                            ws(22) = dr2("t3_J0012")
                        End If
                        If Not IsDBNull(dr2("t3_J0013")) Then
                            ws(23) = dr2("t3_J0013")
                        End If
                        If Not IsDBNull(dr2("t3_J0014")) Then
                            ws(24) = dr2("t3_J0014")
                        End If
                        If Not IsDBNull(dr2("t3_J0015")) Then
                            ws(25) = dr2("t3_J0015")
                        End If
                        If Not IsDBNull(dr2("t3_J0016")) Then
                            ws(26) = dr2("t3_J0016")
                        End If
                        If Not IsDBNull(dr2("t3_J0017")) Then
                            ws(27) = dr2("t3_J0017")
                        End If
                        If Not IsDBNull(dr2("t3_J0018")) Then
                            ws(28) = dr2("t3_J0018")
                        End If
                        If Not IsDBNull(dr2("t3_J0019")) Then
                            ws(29) = dr2("t3_J0019")
                        End If

                        ' t4 (DIV 27) fills ws(30) to ws(39).
                        If Not IsDBNull(dr2("t4_J0001")) Then
                            ws(30) = dr2("t4_J0001")
                        End If
                        If Not IsDBNull(dr2("t4_J0011")) Then
                            ws(31) = dr2("t4_J0011")
                        End If
                        If Not IsDBNull(dr2("t4_J0012")) Then
                            ws(32) = dr2("t4_J0012")
                        End If
                        If Not IsDBNull(dr2("t4_J0013")) Then
                            ws(33) = dr2("t4_J0013")
                        End If
                        If Not IsDBNull(dr2("t4_J0014")) Then
                            ws(34) = dr2("t4_J0014")
                        End If
                        If Not IsDBNull(dr2("t4_J0015")) Then
                            ws(35) = dr2("t4_J0015")
                        End If
                        If Not IsDBNull(dr2("t4_J0016")) Then
                            ws(36) = dr2("t4_J0016")
                        End If
                        If Not IsDBNull(dr2("t4_J0017")) Then
                            ws(37) = dr2("t4_J0017")
                        End If
                        If Not IsDBNull(dr2("t4_J0018")) Then
                            ws(38) = dr2("t4_J0018")
                        End If
                        If Not IsDBNull(dr2("t4_J0019")) Then
                            ws(39) = dr2("t4_J0019")
                        End If

                        ' t5 (DIV 28) fills ws(40) to ws(49).
                        If Not IsDBNull(dr2("t5_J0001")) Then
                            ws(40) = dr2("t5_J0001")
                        End If
                        If Not IsDBNull(dr2("t5_J0011")) Then
                            ws(41) = dr2("t5_J0011")
                        End If
                        If Not IsDBNull(dr2("t5_J0012")) Then
                            ws(42) = dr2("t5_J0012")
                        End If
                        If Not IsDBNull(dr2("t5_J0013")) Then
                            ws(43) = dr2("t5_J0013")
                        End If
                        If Not IsDBNull(dr2("t5_J0014")) Then
                            ws(44) = dr2("t5_J0014")
                        End If
                        If Not IsDBNull(dr2("t5_J0015")) Then
                            ws(45) = dr2("t5_J0015")
                        End If
                        If Not IsDBNull(dr2("t5_J0016")) Then
                            ws(46) = dr2("t5_J0016")
                        End If
                        If Not IsDBNull(dr2("t5_J0017")) Then
                            ws(47) = dr2("t5_J0017")
                        End If
                        If Not IsDBNull(dr2("t5_J0018")) Then
                            ws(48) = dr2("t5_J0018")
                        End If
                        If Not IsDBNull(dr2("t5_J0019")) Then
                            ws(49) = dr2("t5_J0019")
                        End If

                        ' t6 (DIV 29) fills ws(50) to ws(59), the last slots read from dr2.
                        If Not IsDBNull(dr2("t6_J0001")) Then
                            ws(50) = dr2("t6_J0001")
                        End If
                        If Not IsDBNull(dr2("t6_J0011")) Then
                            ws(51) = dr2("t6_J0011")
                        End If
                        If Not IsDBNull(dr2("t6_J0012")) Then
                            ws(52) = dr2("t6_J0012")
                        End If
                        If Not IsDBNull(dr2("t6_J0013")) Then
                            ws(53) = dr2("t6_J0013")
                        End If
                        If Not IsDBNull(dr2("t6_J0014")) Then
                            ws(54) = dr2("t6_J0014")
                        End If
                        If Not IsDBNull(dr2("t6_J0015")) Then
                            ws(55) = dr2("t6_J0015")
                        End If
                        If Not IsDBNull(dr2("t6_J0016")) Then
                            ws(56) = dr2("t6_J0016")
                        End If
                        If Not IsDBNull(dr2("t6_J0017")) Then
                            ws(57) = dr2("t6_J0017")
                        End If
                        If Not IsDBNull(dr2("t6_J0018")) Then
                            ws(58) = dr2("t6_J0018")
                        End If
                        If Not IsDBNull(dr2("t6_J0019")) Then
                            ws(59) = dr2("t6_J0019")
                        End If
                    End If

                    ' The locals rename slots for the formatting step. ws1 to ws6 are J0001 of t1
                    ' to t6, and wsJN is column J001J of table tN. For example, ws11 = ws(1) is
                    ' t1's J0011, and ws12 = ws(11) is t2's J0011.
                    Dim ws1 As String = ws(0)
                    Dim ws2 As String = ws(10)
                    Dim ws3 As String = ws(20)
                    Dim ws4 As String = ws(30)
                    Dim ws5 As String = ws(40)
                    Dim ws6 As String = ws(50)
                    ' ws11 to ws16 gather J0011 across the six tables, so the slot index steps by
                    ' 10 from one to the next.
                    Dim ws11 As String = ws(1)
                    Dim ws12 As String = ws(11)
                    Dim ws13 As String = ws(21)
                    Dim ws14 As String = ws(31)
                    Dim ws15 As String = ws(41)
                    Dim ws16 As String = ws(51)
                    Dim ws21 As String = ws(2)
                    Dim ws22 As String = ws(12)
                    Dim ws23 As String = ws(22)
                    Dim ws24 As String = ws(32)
                    Dim ws25 As String = ws(42)
                    Dim ws26 As String = ws(52)
                    Dim ws31 As String = ws(3)
                    Dim ws32 As String = ws(13)
                    Dim ws33 As String = ws(23)
                    Dim ws34 As String = ws(33)
                    Dim ws35 As String = ws(43)
                    Dim ws36 As String = ws(53)
                    Dim ws41 As String = ws(4)
                    Dim ws42 As String = ws(14)
                    Dim ws43 As String = ws(24)
                    Dim ws44 As String = ws(34)
                    Dim ws45 As String = ws(44)
                    Dim ws46 As String = ws(54)
                    Dim ws51 As String = ws(5)
                    Dim ws52 As String = ws(15)
                    Dim ws53 As String = ws(25)
                    Dim ws54 As String = ws(35)
                    Dim ws55 As String = ws(45)
                    Dim ws56 As String = ws(55)
                    Dim ws61 As String = ws(6)
                    Dim ws62 As String = ws(16)
                    Dim ws63 As String = ws(26)
                    Dim ws64 As String = ws(36)
                    Dim ws65 As String = ws(46)
                    Dim ws66 As String = ws(56)
                    ' ws71 to ws76 carry J0017, which is scaled by 100000 when formatted and has
                    ' no "0" default slot.
                    Dim ws71 As String = ws(7)
                    Dim ws72 As String = ws(17)
                    Dim ws73 As String = ws(27)
                    Dim ws74 As String = ws(37)
                    Dim ws75 As String = ws(47)
                    Dim ws76 As String = ws(57)
                    Dim ws81 As String = ws(8)
                    Dim ws82 As String = ws(18)
                    Dim ws83 As String = ws(28)
                    Dim ws84 As String = ws(38)
                    Dim ws85 As String = ws(48)
                    Dim ws86 As String = ws(58)
                    Dim ws91 As String = ws(9)
                    Dim ws92 As String = ws(19)
                    Dim ws93 As String = ws(29)
                    Dim ws94 As String = ws(39)
                    Dim ws95 As String = ws(49)
                    Dim ws96 As String = ws(59)
                    ' OUTCNT is kept outside this method and is incremented before use, so the new
                    ' record occupies index OUTCNT. Records written earlier, including those from
                    ' previous calls, are kept.
                    OUTCNT += 1

                    ' ReDim Preserve may change only the last dimension, so the first bound must
                    ' stay 200 wherever else JISYFDW is sized. Each record has fields 0 to 200, of
                    ' which this method fills 0 to 6 and 47 to 139.
                    ReDim Preserve JISYFDW(200, OUTCNT)     '③

                    ' The last two digits of NENDO's year. The value is parsed from its string
                    ' form, so the parse follows the current culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
                    ' Val followed by the "00" format gives a two-digit TCD; 7 becomes "07", and a
                    ' value of 100 or more keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(dr1("tb1_TCD")).ToString("00")
                    ' Three-digit HCD; 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(dr1("tb1_HCD")).ToString("000")
                    ' Constant field written for every record this method produces.
                    JISYFDW(3, OUTCNT) = "05"
                    ' The run date, not NENDO, so the same data formatted on different days
                    ' differs in this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV of the matching 保険者マスタ row, looked up through Refer2 with HCD and TCD
                    ' inserted unquoted. Val turns an empty or non-numeric result into 0, and the
                    ' "0" format writes 0 to 9 as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")
                    ' An 84-space filler occupies field 6 as one value.
                    JISYFDW(6, OUTCNT) = New String(" ", 84) 'SPACE(84)
                    ' J0001 of the DIV 23 row, right-padded with spaces until LenB reports 10. A
                    ' value whose LenB is already 10 or more passes through unchanged, so the
                    ' field is not cut to 10.
                    JISYFDW(47, OUTCNT) = If(LenB(dr1("tb1_J0001")) < 10, dr1("tb1_J0001") & New String(" ", 10 - LenB(dr1("tb1_J0001"))), dr1("tb1_J0001"))
                    ' Signed 13-character field: a sign character ("0" for zero or positive, "-"
                    ' for negative) followed by the absolute value padded to 12 digits. For
                    ' example, 1234 gives "0000000001234" and -5 gives "-000000000005". The format
                    ' has no decimal places, so any fraction is rounded into the integer digits.
                    ' Fields 77 to 85 hold J0011 to J0019 of the DIV 23 row.
                    JISYFDW(77, OUTCNT) = If(dr1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as integer digits; 0.12345 becomes 12345 and is written as
                    ' "0000000012345".
                    JISYFDW(83, OUTCNT) = If(dr1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dr1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"))

                    ' Fields 48 to 53 take J0001 of t1 to t6 with the same 10-wide LenB padding as
                    ' field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(ws1) < 10, ws1 & New String(" ", 10 - LenB(ws1)), ws1)
                    ' Fields 86 to 94 hold t1's J0011 to J0019. Column J001J of block g goes to 77
                    ' + 9*g + (J-1), with g = 0 for the DIV 23 row and 1 to 6 for t1 to t6. For
                    ' example, t2's J0013 lands at 77 + 18 + 2 = 97. The string slot is converted
                    ' to a number for the >= 0 test.
                    JISYFDW(86, OUTCNT) = If(ws11 >= 0, "0" & Math.Abs(Decimal.Parse(ws11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws11)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(ws21 >= 0, "0" & Math.Abs(Decimal.Parse(ws21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws21)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(ws31 >= 0, "0" & Math.Abs(Decimal.Parse(ws31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws31)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(ws41 >= 0, "0" & Math.Abs(Decimal.Parse(ws41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws41)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(ws51 >= 0, "0" & Math.Abs(Decimal.Parse(ws51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws51)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(ws61 >= 0, "0" & Math.Abs(Decimal.Parse(ws61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws61)).ToString("000000000000"))
                    ' t1's J0017 is scaled like field 83, and the multiplication converts the
                    ' string slot to a number first.
                    JISYFDW(92, OUTCNT) = If(ws71 >= 0, "0" & Math.Abs(Decimal.Parse(ws71 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws71 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(ws81 >= 0, "0" & Math.Abs(Decimal.Parse(ws81)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws81)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(ws91 >= 0, "0" & Math.Abs(Decimal.Parse(ws91)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws91)).ToString("000000000000"))
                    ' t2 block: text field 49, numeric fields 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(ws2) < 10, ws2 & New String(" ", 10 - LenB(ws2)), ws2)
                    JISYFDW(95, OUTCNT) = If(ws12 >= 0, "0" & Math.Abs(Decimal.Parse(ws12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws12)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(ws22 >= 0, "0" & Math.Abs(Decimal.Parse(ws22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws22)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(ws32 >= 0, "0" & Math.Abs(Decimal.Parse(ws32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws32)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(ws42 >= 0, "0" & Math.Abs(Decimal.Parse(ws42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws42)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(ws52 >= 0, "0" & Math.Abs(Decimal.Parse(ws52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws52)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(ws62 >= 0, "0" & Math.Abs(Decimal.Parse(ws62)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws62)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(ws72 >= 0, "0" & Math.Abs(Decimal.Parse(ws72 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws72 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(ws82 >= 0, "0" & Math.Abs(Decimal.Parse(ws82)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws82)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(ws92 >= 0, "0" & Math.Abs(Decimal.Parse(ws92)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws92)).ToString("000000000000"))
                    ' t3 block: text field 50, numeric fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(ws3) < 10, ws3 & New String(" ", 10 - LenB(ws3)), ws3)
                    JISYFDW(104, OUTCNT) = If(ws13 >= 0, "0" & Math.Abs(Decimal.Parse(ws13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws13)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(ws23 >= 0, "0" & Math.Abs(Decimal.Parse(ws23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws23)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(ws33 >= 0, "0" & Math.Abs(Decimal.Parse(ws33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws33)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(ws43 >= 0, "0" & Math.Abs(Decimal.Parse(ws43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws43)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(ws53 >= 0, "0" & Math.Abs(Decimal.Parse(ws53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws53)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(ws63 >= 0, "0" & Math.Abs(Decimal.Parse(ws63)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws63)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(ws73 >= 0, "0" & Math.Abs(Decimal.Parse(ws73 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws73 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(ws83 >= 0, "0" & Math.Abs(Decimal.Parse(ws83)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws83)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(ws93 >= 0, "0" & Math.Abs(Decimal.Parse(ws93)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws93)).ToString("000000000000"))
                    ' t4 block: text field 51, numeric fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(ws4) < 10, ws4 & New String(" ", 10 - LenB(ws4)), ws4)
                    JISYFDW(113, OUTCNT) = If(ws14 >= 0, "0" & Math.Abs(Decimal.Parse(ws14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws14)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(ws24 >= 0, "0" & Math.Abs(Decimal.Parse(ws24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws24)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(ws34 >= 0, "0" & Math.Abs(Decimal.Parse(ws34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws34)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(ws44 >= 0, "0" & Math.Abs(Decimal.Parse(ws44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws44)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(ws54 >= 0, "0" & Math.Abs(Decimal.Parse(ws54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws54)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(ws64 >= 0, "0" & Math.Abs(Decimal.Parse(ws64)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws64)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(ws74 >= 0, "0" & Math.Abs(Decimal.Parse(ws74 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws74 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(ws84 >= 0, "0" & Math.Abs(Decimal.Parse(ws84)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws84)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(ws94 >= 0, "0" & Math.Abs(Decimal.Parse(ws94)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws94)).ToString("000000000000"))
                    ' t5 block: text field 52, numeric fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(ws5) < 10, ws5 & New String(" ", 10 - LenB(ws5)), ws5)
                    JISYFDW(122, OUTCNT) = If(ws15 >= 0, "0" & Math.Abs(Decimal.Parse(ws15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws15)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(ws25 >= 0, "0" & Math.Abs(Decimal.Parse(ws25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws25)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(ws35 >= 0, "0" & Math.Abs(Decimal.Parse(ws35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws35)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(ws45 >= 0, "0" & Math.Abs(Decimal.Parse(ws45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws45)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(ws55 >= 0, "0" & Math.Abs(Decimal.Parse(ws55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws55)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(ws65 >= 0, "0" & Math.Abs(Decimal.Parse(ws65)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws65)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(ws75 >= 0, "0" & Math.Abs(Decimal.Parse(ws75 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws75 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(ws85 >= 0, "0" & Math.Abs(Decimal.Parse(ws85)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws85)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(ws95 >= 0, "0" & Math.Abs(Decimal.Parse(ws95)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws95)).ToString("000000000000"))
                    ' t6 block: text field 53, numeric fields 131 to 139.
                    JISYFDW(53, OUTCNT) = If(LenB(ws6) < 10, ws6 & New String(" ", 10 - LenB(ws6)), ws6)
                    JISYFDW(131, OUTCNT) = If(ws16 >= 0, "0" & Math.Abs(Decimal.Parse(ws16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws16)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(ws26 >= 0, "0" & Math.Abs(Decimal.Parse(ws26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws26)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(ws36 >= 0, "0" & Math.Abs(Decimal.Parse(ws36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws36)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(ws46 >= 0, "0" & Math.Abs(Decimal.Parse(ws46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws46)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(ws56 >= 0, "0" & Math.Abs(Decimal.Parse(ws56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws56)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(ws66 >= 0, "0" & Math.Abs(Decimal.Parse(ws66)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws66)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(ws76 >= 0, "0" & Math.Abs(Decimal.Parse(ws76 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws76 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(ws86 >= 0, "0" & Math.Abs(Decimal.Parse(ws86)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws86)).ToString("000000000000"))
                    ' Field 139 is the last one written. Fields 7 to 46 and 140 to 200 are not
                    ' assigned here, so for a newly added index they keep the array's default
                    ' value.
                    JISYFDW(139, OUTCNT) = If(ws96 >= 0, "0" & Math.Abs(Decimal.Parse(ws96)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ws96)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' Any failure, including a conversion error in a single record, ends the whole loop.
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException. Records already appended stay in JISYFDW, and so do the OUTCNT
            ' increment and the fields already written for the record that failed.
            Throw New Exception("DJOY07015F05 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. Either reader can still be Nothing if the failure
            ' came before it was opened, hence the checks.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If Not dr1 Is Nothing Then
                dr1.Dispose()
            End If
        End Try


        ' Reached only when no exception left the Try block, whether or not any record was
        ' appended.
        DJOY07015F05 = True

    End Function

End Class
