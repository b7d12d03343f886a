' Builds report records from JISY08F21A and JISY08F22A into the shared two-dimensional array
' JISYFDW, with one column per matching DIV 1 row and OUTCNT holding the index of the last filled
' column. DJOY07025F01 first runs one filtered query for the DIV 1 rows. For each of those rows it
' runs a six-way self-join that fetches the DIV 2 to 7 rows with the same NENDO, TCD and HCD, then
' a one-column lookup of J0151 in JISY08F22A. Values pass through the local arrays strYear and
' strYear2 into named locals. From there they go into JISYFDW as space-padded text or as
' sign-prefixed twelve-digit amounts. NumericCode4 screens the gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' codes before they are written unquoted into the SQL, and every call resets JISYFDW and OUTCNT
' before filling them.
Option Explicit On

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Fills JISYFDW from the DIV 1 rows of JISY08F21A whose NENDO lies between g開始年度 and g終了年度 for
    ''' one TCD, optionally narrowed to one HCD. A bad code rejected by NumericCode4 escapes as its
    ''' own ArgumentException before any query runs. Any failure inside the query loop is rethrown,
    ''' wrapped, with the function name in front. So the call either returns True or throws.
    ''' </summary>
    Public Function DJOY07025F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs walks the DIV 1 rows and stays open for the whole loop, while rs2 is reused for both
        ' per-row queries and replaced each time.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rs2 As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        ' OUTCNT is the index of the last filled JISYFDW column; -1 means nothing has been
        ' written, and it stays -1 after a call that matched no rows.
        OUTCNT = -1
        ' Resets the output to fields 0 to 200 for a single record column. That empty column 0
        ' exists even when no row matches, so callers go by OUTCNT and not by the array bound.
        ReDim JISYFDW(200, 0)

        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "

        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' Both branches share the same filter apart from the extra HCD match, so a change to one
        ' WHERE clause has to be made in the other as well.
        strSQL = strSQL & " from JISY08F21A As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD of the TCD. Any other value, even one of only
        ' spaces, takes the Else branch and goes through NumericCode4, which rejects blanks.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where "

            ' The NENDO bounds go in as quoted literals with each single quote doubled, so a quote
            ' in the input stays inside the literal; how these strings compare with NENDO is left
            ' to the database.
            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  "

            ' TCD is written without quotes, so NumericCode4 must run first. It lets only a
            ' trimmed digit string through, for example " 13" becomes 13.
            strSQL = strSQL & " and  " & " tb1.TCD=" & NumericCode4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " "
            ' Only DIV 1 rows drive the loop; the DIV 2 to 7 rows with the same key are fetched
            ' later, one query per driving row.
            strSQL = strSQL & " and " & "  tb1.DIV=1"
            strSQL = strSQL & " and "
            strSQL = strSQL & "  EXISTS"
            ' The HCD and TCD pair must exist in 保険者マスタ. If the pair has no row in 報告マスタ, the
            ' J_FPD subquery yields NULL, the comparison with 1 is not true, and the row is left
            ' out.
            strSQL = strSQL & "(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD " & "and TCD=tb1.TCD)" & " "
            strSQL = strSQL & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1"
            strSQL = strSQL & " and "
            ' HCD codes 901 through 914 are excluded in both branches. So asking for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' 905 returns no rows, and OUTCNT stays -1.
            strSQL = strSQL & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            strSQL = strSQL & " where "

            strSQL = strSQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  "

            strSQL = strSQL & " and   tb1.TCD=" & NumericCode4(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & "  "
            ' The extra HCD match is screened by NumericCode4 in the same way as TCD and is also
            ' written without quotes.
            strSQL = strSQL & " and   tb1.HCD=" & NumericCode4(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & "  "
            strSQL = strSQL & " and " & "  tb1.DIV=1"
            strSQL = strSQL & " and "
            strSQL = strSQL & "  EXISTS"
            strSQL = strSQL & "(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " tb1.HCD " & "and TCD=tb1.TCD)" & " "
            strSQL = strSQL & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1"
            strSQL = strSQL & " and "
            strSQL = strSQL & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        DJOY07025F01 = False
        Try
            ' rs stays open while rs2 is executed and read for every driving row.
            rs = dbj.ExecuteSql2(strSQL)
            ' With no matching rows the loop is skipped, the call still returns True, and OUTCNT
            ' stays -1.
            If rs.HasRows = True Then
                While rs.Read = True
                    ' nendo holds the row's NENDO as a Date so that the later queries can match it
                    ' with a yyyy/MM/dd literal. In a .NET custom format the slash stands for the
                    ' current culture's date separator, so the literal follows that culture.
                    Dim nendo As Date = rs("tb1_NENDO")

                    strSQL2 = ""
                    ' Selects J0001 and J0011 to J0019 from each of the six aliases, prefixed t1_
                    ' to t6_. That gives 60 columns, each mapped to one of strYear slots 0 to 59.
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' Six aliases of JISY08F21A, one per DIV value from 2 to 7, tied together by
                    ' the NENDO, TCD and HCD equalities that follow.
                    strSQL2 = strSQL2 & " FROM JISY08F21A As t1,JISY08F21A As t2,JISY08F21A As t3,JISY08F21A As t4,JISY08F21A As t5,JISY08F21A As t6"
                    strSQL2 = strSQL2 & " WHERE "
                    ' Each of the six aliases must find its row. If any DIV from 2 to 7 is missing
                    ' for this year and insurer, the join returns no row and every slot in strYear
                    ' keeps its start value.
                    strSQL2 = strSQL2 & "t1.NENDO = t2.NENDO"
                    strSQL2 = strSQL2 & " AND t1.TCD   = t2.TCD"
                    strSQL2 = strSQL2 & " AND t1.HCD   = t2.HCD"
                    strSQL2 = strSQL2 & " AND t1.NENDO = t3.NENDO"
                    strSQL2 = strSQL2 & " AND t1.TCD   = t3.TCD"
                    strSQL2 = strSQL2 & " AND t1.HCD   = t3.HCD"
                    strSQL2 = strSQL2 & " AND t1.NENDO = t4.NENDO"
                    strSQL2 = strSQL2 & " AND t1.TCD   = t4.TCD"
                    strSQL2 = strSQL2 & " AND t1.HCD   = t4.HCD"
                    strSQL2 = strSQL2 & " AND t1.NENDO = t5.NENDO"
                    strSQL2 = strSQL2 & " AND t1.TCD   = t5.TCD"
                    strSQL2 = strSQL2 & " AND t1.HCD   = t5.HCD"
                    strSQL2 = strSQL2 & " AND t1.NENDO = t6.NENDO"
                    strSQL2 = strSQL2 & " AND t1.TCD   = t6.TCD"
                    strSQL2 = strSQL2 & " AND t1.HCD   = t6.HCD"
                    strSQL2 = strSQL2 & " AND "
                    ' The key of the current driving row is attached to t1 only; t2 to t6 follow
                    ' it through the equalities above.
                    strSQL2 = strSQL2 & " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "'"
                    ' TCD and HCD are copied from rs without quotes, as in the main query.
                    strSQL2 = strSQL2 & " AND t1.TCD=" & rs("tb1_TCD")
                    strSQL2 = strSQL2 & " AND t1.HCD=" & rs("tb1_HCD")
                    ' Each DIV is written as a SQL sum, so t1 to t6 require DIV 2, 3, 4, 5, 6 and
                    ' 7 in turn; for example 04+1 is 5 for t4. Here t1 is a breakdown row, not the
                    ' DIV 1 row held in rs.
                    strSQL2 = strSQL2 & " AND t1.DIV=" & "01+1"
                    strSQL2 = strSQL2 & " AND t2.DIV=" & "02+1"
                    strSQL2 = strSQL2 & " AND t3.DIV=" & "03+1"
                    strSQL2 = strSQL2 & " AND t4.DIV=" & "04+1"
                    strSQL2 = strSQL2 & " AND t5.DIV=" & "05+1"
                    strSQL2 = strSQL2 & " AND t6.DIV=" & "06+1"

                    ' The reader left from the previous driving row is disposed before the next
                    ' query replaces the reference, and the Finally block disposes whichever
                    ' reader is left at the end.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(strSQL2)

                    ' Receives J0151 from JISY08F22A. Unlike the JISY08F21A amounts it has no "0"
                    ' start value, so it stays Nothing when no row or a NULL comes back.
                    Dim t1_J0151_金額 As String

                    Dim t1_J0001_金額 As String
                    Dim t1_J0011_金額 As String
                    Dim t1_J0012_金額 As String
                    Dim t1_J0013_金額 As String
                    Dim t1_J0014_金額 As String
                    Dim t1_J0015_金額 As String
                    Dim t1_J0016_金額 As String
                    Dim t1_J0017_金額 As String
                    Dim t1_J0018_金額 As String
                    Dim t1_J0019_金額 As String

                    Dim t2_J0001_金額 As String
                    Dim t2_J0011_金額 As String
                    Dim t2_J0012_金額 As String
                    Dim t2_J0013_金額 As String
                    Dim t2_J0014_金額 As String
                    Dim t2_J0015_金額 As String
                    Dim t2_J0016_金額 As String
                    Dim t2_J0017_金額 As String
                    Dim t2_J0018_金額 As String
                    Dim t2_J0019_金額 As String

                    Dim t3_J0001_金額 As String
                    Dim t3_J0011_金額 As String
                    Dim t3_J0012_金額 As String
                    Dim t3_J0013_金額 As String
                    Dim t3_J0014_金額 As String
                    Dim t3_J0015_金額 As String
                    Dim t3_J0016_金額 As String
                    Dim t3_J0017_金額 As String
                    Dim t3_J0018_金額 As String
                    Dim t3_J0019_金額 As String

                    Dim t4_J0001_金額 As String
                    Dim t4_J0011_金額 As String
                    Dim t4_J0012_金額 As String
                    Dim t4_J0013_金額 As String
                    Dim t4_J0014_金額 As String
                    Dim t4_J0015_金額 As String
                    Dim t4_J0016_金額 As String
                    Dim t4_J0017_金額 As String
                    Dim t4_J0018_金額 As String
                    Dim t4_J0019_金額 As String

                    Dim t5_J0001_金額 As String
                    Dim t5_J0011_金額 As String
                    Dim t5_J0012_金額 As String
                    Dim t5_J0013_金額 As String
                    Dim t5_J0014_金額 As String
                    Dim t5_J0015_金額 As String
                    Dim t5_J0016_金額 As String
                    Dim t5_J0017_金額 As String
                    Dim t5_J0018_金額 As String
                    Dim t5_J0019_金額 As String

                    Dim t6_J0001_金額 As String
                    Dim t6_J0011_金額 As String
                    Dim t6_J0012_金額 As String
                    Dim t6_J0013_金額 As String
                    Dim t6_J0014_金額 As String
                    Dim t6_J0015_金額 As String
                    Dim t6_J0016_金額 As String
                    Dim t6_J0017_金額 As String
                    Dim t6_J0018_金額 As String
                    Dim t6_J0019_金額 As String

                    ' The slot index is block * 10 + position. Block runs 0 to 5 for t1 to t6;
                    ' position is 0 for J0001 and 1 to 9 for J0011 to J0019. For example, t4.J0013
                    ' lands in 3 * 10 + 3 = 33. Only slots 0 to 59 are filled, and a slot keeps its
                    ' start value ("0" for the amounts) when its column is NULL or no row came back.
                    Dim strYear(0 To 60) As String
                    ' The list skips positions 0 and 7 of every block. So the J0001 slots (0, 10,
                    ' ... 50) and the J0017 slots (7, 17, ... 57) get no "0" start value and stay
                    ' Nothing when their column is NULL or the join returns nothing. Slot 60 is
                    ' never touched.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        strYear(k) = "0"
                    Next

                    ' Only the first joined row is read; any further rows the join returns are not
                    ' read.
                    If rs2.HasRows = True AndAlso rs2.Read() Then

                        ' A NULL keeps the slot's start value. A non-NULL value is converted to
                        ' String on assignment, so numbers are stored in whatever text form that
                        ' conversion produces.
                        If Not IsDBNull(rs2("t1_J0001")) Then
                            strYear(0) = rs2("t1_J0001")
                        End If
                        If Not IsDBNull(rs2("t1_J0011")) Then
                            strYear(1) = rs2("t1_J0011")
                        End If
                        If Not IsDBNull(rs2("t1_J0012")) Then
                            strYear(2) = rs2("t1_J0012")
                        End If
                        If Not IsDBNull(rs2("t1_J0013")) Then
                            strYear(3) = rs2("t1_J0013")
                        End If
                        If Not IsDBNull(rs2("t1_J0014")) Then
                            strYear(4) = rs2("t1_J0014")
                        End If
                        If Not IsDBNull(rs2("t1_J0015")) Then
                            strYear(5) = rs2("t1_J0015")
                        End If
                        If Not IsDBNull(rs2("t1_J0016")) Then
                            strYear(6) = rs2("t1_J0016")
                        End If
                        If Not IsDBNull(rs2("t1_J0017")) Then
                            strYear(7) = rs2("t1_J0017")
                        End If
                        If Not IsDBNull(rs2("t1_J0018")) Then
                            strYear(8) = rs2("t1_J0018")
                        End If
                        If Not IsDBNull(rs2("t1_J0019")) Then
                            strYear(9) = rs2("t1_J0019")
                        End If

                        ' Block 1 (t2, DIV 3) fills slots 10 to 19 in the same J0001, J0011 to
                        ' J0019 order.
                        If Not IsDBNull(rs2("t2_J0001")) Then
                            strYear(10) = rs2("t2_J0001")
                        End If
                        If Not IsDBNull(rs2("t2_J0011")) Then
                            strYear(11) = rs2("t2_J0011")
                        End If
                        If Not IsDBNull(rs2("t2_J0012")) Then
                            strYear(12) = rs2("t2_J0012")
                        End If
                        If Not IsDBNull(rs2("t2_J0013")) Then
                            strYear(13) = rs2("t2_J0013")
                        End If
                        If Not IsDBNull(rs2("t2_J0014")) Then
                            strYear(14) = rs2("t2_J0014")
                        End If
                        If Not IsDBNull(rs2("t2_J0015")) Then
                            strYear(15) = rs2("t2_J0015")
                        End If
                        If Not IsDBNull(rs2("t2_J0016")) Then
                            strYear(16) = rs2("t2_J0016")
                        End If
                        If Not IsDBNull(rs2("t2_J0017")) Then
                            strYear(17) = rs2("t2_J0017")
                        End If
                        If Not IsDBNull(rs2("t2_J0018")) Then
                            strYear(18) = rs2("t2_J0018")
                        End If
                        If Not IsDBNull(rs2("t2_J0019")) Then
                            strYear(19) = rs2("t2_J0019")
                        End If

                        ' Block 2 (t3, DIV 4) fills slots 20 to 29.
                        If Not IsDBNull(rs2("t3_J0001")) Then
                            strYear(20) = rs2("t3_J0001")
                        End If
                        If Not IsDBNull(rs2("t3_J0011")) Then
                            strYear(21) = rs2("t3_J0011")
                        End If
                        If Not IsDBNull(rs2("t3_J0012")) Then
                            strYear(22) = rs2("t3_J0012")
                        End If
                        If Not IsDBNull(rs2("t3_J0013")) Then
                            strYear(23) = rs2("t3_J0013")
                        End If
                        If Not IsDBNull(rs2("t3_J0014")) Then
                            strYear(24) = rs2("t3_J0014")
                        End If
                        If Not IsDBNull(rs2("t3_J0015")) Then
                            strYear(25) = rs2("t3_J0015")
                        End If
                        If Not IsDBNull(rs2("t3_J0016")) Then
                            strYear(26) = rs2("t3_J0016")
                        End If
                        If Not IsDBNull(rs2("t3_J0017")) Then
                            strYear(27) = rs2("t3_J0017")
                        End If
                        If Not IsDBNull(rs2("t3_J0018")) Then
                            strYear(28) = rs2("t3_J0018")
                        End If
                        If Not IsDBNull(rs2("t3_J0019")) Then
                            strYear(29) = rs2("t3_J0019")
                        End If


                        ' Block 3 (t4, DIV 5) fills slots 30 to 39.
                        If Not IsDBNull(rs2("t4_J0001")) Then
                            strYear(30) = rs2("t4_J0001")
                        End If
                        If Not IsDBNull(rs2("t4_J0011")) Then
                            strYear(31) = rs2("t4_J0011")
                        End If
                        If Not IsDBNull(rs2("t4_J0012")) Then
                            strYear(32) = rs2("t4_J0012")
                        End If
                        If Not IsDBNull(rs2("t4_J0013")) Then
                            strYear(33) = rs2("t4_J0013")
                        End If
                        If Not IsDBNull(rs2("t4_J0014")) Then
                            strYear(34) = rs2("t4_J0014")
                        End If
                        If Not IsDBNull(rs2("t4_J0015")) Then
                            strYear(35) = rs2("t4_J0015")
                        End If
                        If Not IsDBNull(rs2("t4_J0016")) Then
                            strYear(36) = rs2("t4_J0016")
                        End If
                        If Not IsDBNull(rs2("t4_J0017")) Then
                            strYear(37) = rs2("t4_J0017")
                        End If
                        If Not IsDBNull(rs2("t4_J0018")) Then
                            strYear(38) = rs2("t4_J0018")
                        End If
                        If Not IsDBNull(rs2("t4_J0019")) Then
                            strYear(39) = rs2("t4_J0019")
                        End If

                        ' Block 4 (t5, DIV 6) fills slots 40 to 49.
                        If Not IsDBNull(rs2("t5_J0001")) Then
                            strYear(40) = rs2("t5_J0001")
                        End If
                        If Not IsDBNull(rs2("t5_J0011")) Then
                            strYear(41) = rs2("t5_J0011")
                        End If
                        If Not IsDBNull(rs2("t5_J0012")) Then
                            strYear(42) = rs2("t5_J0012")
                        End If
                        If Not IsDBNull(rs2("t5_J0013")) Then
                            strYear(43) = rs2("t5_J0013")
                        End If
                        If Not IsDBNull(rs2("t5_J0014")) Then
                            strYear(44) = rs2("t5_J0014")
                        End If
                        If Not IsDBNull(rs2("t5_J0015")) Then
                            strYear(45) = rs2("t5_J0015")
                        End If
                        If Not IsDBNull(rs2("t5_J0016")) Then
                            strYear(46) = rs2("t5_J0016")
                        End If
                        If Not IsDBNull(rs2("t5_J0017")) Then
                            strYear(47) = rs2("t5_J0017")
                        End If
                        If Not IsDBNull(rs2("t5_J0018")) Then
                            strYear(48) = rs2("t5_J0018")
                        End If
                        If Not IsDBNull(rs2("t5_J0019")) Then
                            strYear(49) = rs2("t5_J0019")
                        End If

                        ' Block 5 (t6, DIV 7) fills slots 50 to 59, the last slots read from the
                        ' join.
                        If Not IsDBNull(rs2("t6_J0001")) Then
                            strYear(50) = rs2("t6_J0001")
                        End If
                        If Not IsDBNull(rs2("t6_J0011")) Then
                            strYear(51) = rs2("t6_J0011")
                        End If
                        If Not IsDBNull(rs2("t6_J0012")) Then
                            strYear(52) = rs2("t6_J0012")
                        End If
                        If Not IsDBNull(rs2("t6_J0013")) Then
                            strYear(53) = rs2("t6_J0013")
                        End If
                        If Not IsDBNull(rs2("t6_J0014")) Then
                            strYear(54) = rs2("t6_J0014")
                        End If
                        If Not IsDBNull(rs2("t6_J0015")) Then
                            strYear(55) = rs2("t6_J0015")
                        End If
                        If Not IsDBNull(rs2("t6_J0016")) Then
                            strYear(56) = rs2("t6_J0016")
                        End If
                        If Not IsDBNull(rs2("t6_J0017")) Then
                            strYear(57) = rs2("t6_J0017")
                        End If
                        If Not IsDBNull(rs2("t6_J0018")) Then
                            strYear(58) = rs2("t6_J0018")
                        End If
                        If Not IsDBNull(rs2("t6_J0019")) Then
                            strYear(59) = rs2("t6_J0019")
                        End If
                    End If

                    ' strSQL2 is reused for the single J0151 column of JISY08F22A, keyed on the
                    ' same NENDO, TCD and HCD but with no DIV condition.
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J0151 As t1_J0151"

                    strSQL2 = strSQL2 & " FROM JISY08F22A As t1"
                    strSQL2 = strSQL2 & " WHERE "
                    strSQL2 = strSQL2 & " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "'"
                    strSQL2 = strSQL2 & " AND t1.TCD=" & rs("tb1_TCD")
                    strSQL2 = strSQL2 & " AND t1.HCD=" & rs("tb1_HCD")

                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(strSQL2)

                    Dim W月数 As String

                    ' Has two slots, but only slot 0 is ever filled or read.
                    Dim strYear2(0 To 2 - 1) As String

                    ' As with the join, only the first row is read, and a missing row or a NULL
                    ' J0151 leaves strYear2(0) as Nothing.
                    If rs2.HasRows = True AndAlso rs2.Read() Then
                        If Not IsDBNull(rs2("t1_J0151")) Then
                            strYear2(0) = rs2("t1_J0151")
                        End If
                    End If

                    t1_J0151_金額 = strYear2(0)

                    ' The output section reads only these named locals, so changing a slot index
                    ' here changes which column lands in which output field.
                    t1_J0001_金額 = strYear(0)
                    t2_J0001_金額 = strYear(10)
                    t3_J0001_金額 = strYear(20)
                    t4_J0001_金額 = strYear(30)
                    t5_J0001_金額 = strYear(40)
                    t6_J0001_金額 = strYear(50)

                    t1_J0011_金額 = strYear(1)
                    t2_J0011_金額 = strYear(11)
                    t3_J0011_金額 = strYear(21)
                    t4_J0011_金額 = strYear(31)
                    t5_J0011_金額 = strYear(41)
                    t6_J0011_金額 = strYear(51)

                    t1_J0012_金額 = strYear(2)
                    t2_J0012_金額 = strYear(12)
                    t3_J0012_金額 = strYear(22)
                    t4_J0012_金額 = strYear(32)
                    t5_J0012_金額 = strYear(42)
                    t6_J0012_金額 = strYear(52)

                    t1_J0013_金額 = strYear(3)
                    t2_J0013_金額 = strYear(13)
                    t3_J0013_金額 = strYear(23)
                    t4_J0013_金額 = strYear(33)
                    t5_J0013_金額 = strYear(43)
                    t6_J0013_金額 = strYear(53)

                    t1_J0014_金額 = strYear(4)
                    t2_J0014_金額 = strYear(14)
                    t3_J0014_金額 = strYear(24)
                    t4_J0014_金額 = strYear(34)
                    t5_J0014_金額 = strYear(44)
                    t6_J0014_金額 = strYear(54)

                    t1_J0015_金額 = strYear(5)
                    t2_J0015_金額 = strYear(15)
                    t3_J0015_金額 = strYear(25)
                    t4_J0015_金額 = strYear(35)
                    t5_J0015_金額 = strYear(45)
                    t6_J0015_金額 = strYear(55)

                    t1_J0016_金額 = strYear(6)
                    t2_J0016_金額 = strYear(16)
                    t3_J0016_金額 = strYear(26)
                    t4_J0016_金額 = strYear(36)
                    t5_J0016_金額 = strYear(46)
                    t6_J0016_金額 = strYear(56)

                    t1_J0017_金額 = strYear(7)
                    t2_J0017_金額 = strYear(17)
                    t3_J0017_金額 = strYear(27)
                    t4_J0017_金額 = strYear(37)
                    t5_J0017_金額 = strYear(47)
                    t6_J0017_金額 = strYear(57)

                    t1_J0018_金額 = strYear(8)
                    t2_J0018_金額 = strYear(18)
                    t3_J0018_金額 = strYear(28)
                    t4_J0018_金額 = strYear(38)
                    t5_J0018_金額 = strYear(48)
                    t6_J0018_金額 = strYear(58)

                    t1_J0019_金額 = strYear(9)
                    t2_J0019_金額 = strYear(19)
                    t3_J0019_金額 = strYear(29)
                    t4_J0019_金額 = strYear(39)
                    t5_J0019_金額 = strYear(49)
                    t6_J0019_金額 = strYear(59)


                    ' Each driving row gets exactly one new column, at the incremented OUTCNT, so
                    ' the first row lands in column 0.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the earlier columns. Records run along the second dimension
                    ' because ReDim Preserve may only change the last dimension, and the first
                    ' stays fixed at 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Field 0 is the two-digit year of NENDO, for example "19" from 2019-04-01. It
                    ' is parsed again from the row rather than taken from nendo.
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Field 1 is TCD zero-padded to two digits, for example 7 gives "07". Val
                    ' reads the leading numeric part before formatting.
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    ' Field 2 is HCD zero-padded to three digits, for example 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    ' Field 3 is always "01", and field 4 is the date of the run as yyMMdd from
                    ' the local clock.
                    JISYFDW(3, OUTCNT) = "01"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is the DIV of 保険者マスタ for this HCD and TCD, read through Refer2 with
                    ' an unquoted condition. It is written as a whole number without padding, for
                    ' example 2 gives "2".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. Fields 7 to 46, 54 to 76 and 141 to 200 are never set
                    ' here and stay Nothing.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Field 140 carries J0151 multiplied by 100000000 as a sign character plus
                    ' twelve digits, with "0" for zero or positive and "-" for negative. For
                    ' example "0.25" gives 25000000, written "0000025000000", and "-0.25" gives
                    ' "-000025000000". The String-times-Integer product is a Double, which
                    ' Decimal.Parse reads back from its text.
                    JISYFDW(140, OUTCNT) = If(t1_J0151_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0151_金額 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0151_金額 * 100000000)).ToString("000000000000"))

                    ' Fields 47 to 53 hold J0001 of the DIV 1 row and then of t1 to t6,
                    ' right-padded with spaces to a LenB width of 10. A value already 10 or longer
                    ' is copied unchanged, so the field can be wider than 10.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, _
                                rs("tb1_J0001") & New String(" ", 10 - LenB(rs("tb1_J0001"))), _
                                rs("tb1_J0001"))

                    ' Fields 77 to 85 hold J0011 to J0019 of the DIV 1 row in order, each as a
                    ' sign plus twelve digits; for example 1234 gives "0000000001234" and -1234
                    ' gives "-000000001234". These values come straight from rs with no NULL test.
                    ' The >= 0 test converts the value to a number, so non-numeric text throws and
                    ' reaches the caller through the Catch.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0016"))).ToString("000000000000"))
                    ' In every block, J0017 alone is multiplied by 100000 before formatting; for
                    ' example 1.5 gives 150000, written "0000000150000". The other amounts are
                    ' written unscaled, and any fraction left over is rounded by the twelve-digit
                    ' format.
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' From here each breakdown block takes one text field and nine amount fields.
                    ' For block b (0 for t1 to 5 for t6), J0001 goes to field 48 + b and J0011 to
                    ' J0019 start at field 86 + 9 * b. For example, t4 J0013 is 86 + 27 + 2 = 115.
                    JISYFDW(48, OUTCNT) = If(LenB(t1_J0001_金額) < 10, _
                                t1_J0001_金額 & New String(" ", 10 - LenB(t1_J0001_金額)), _
                                t1_J0001_金額)

                    ' Each amount slot holds a numeric string; a NULL column or a missing
                    ' breakdown row leaves it at "0", written as zero.
                    JISYFDW(86, OUTCNT) = If(t1_J0011_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0011_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0011_金額)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(t1_J0012_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0012_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0012_金額)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t1_J0013_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0013_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0013_金額)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t1_J0014_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0014_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0014_金額)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(t1_J0015_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0015_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0015_金額)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t1_J0016_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0016_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0016_金額)).ToString("000000000000"))
                    ' Slot 7 has no "0" start value, so t1_J0017_金額 is Nothing here when the
                    ' breakdown row was missing or its J0017 was NULL.
                    JISYFDW(92, OUTCNT) = If(t1_J0017_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0017_金額 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0017_金額 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(t1_J0018_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0018_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0018_金額)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t1_J0019_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t1_J0019_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1_J0019_金額)).ToString("000000000000"))

                    ' Block t2 (DIV 3) uses text field 49 and amount fields 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(t2_J0001_金額) < 10, _
                                t2_J0001_金額 & New String(" ", 10 - LenB(t2_J0001_金額)), _
                                t2_J0001_金額)

                    JISYFDW(95, OUTCNT) = If(t2_J0011_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0011_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0011_金額)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t2_J0012_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0012_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0012_金額)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t2_J0013_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0013_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0013_金額)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(t2_J0014_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0014_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0014_金額)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t2_J0015_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0015_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0015_金額)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(t2_J0016_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0016_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0016_金額)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(t2_J0017_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0017_金額 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0017_金額 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(t2_J0018_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0018_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0018_金額)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(t2_J0019_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t2_J0019_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2_J0019_金額)).ToString("000000000000"))

                    ' Block t3 (DIV 4) uses text field 50 and amount fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(t3_J0001_金額) < 10, _
                                t3_J0001_金額 & New String(" ", 10 - LenB(t3_J0001_金額)), _
                                t3_J0001_金額)

                    JISYFDW(104, OUTCNT) = If(t3_J0011_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0011_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0011_金額)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(t3_J0012_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0012_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0012_金額)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(t3_J0013_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0013_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0013_金額)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(t3_J0014_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0014_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0014_金額)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(t3_J0015_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0015_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0015_金額)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(t3_J0016_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0016_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0016_金額)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(t3_J0017_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0017_金額 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0017_金額 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(t3_J0018_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0018_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0018_金額)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(t3_J0019_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t3_J0019_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3_J0019_金額)).ToString("000000000000"))

                    ' Block t4 (DIV 5) uses text field 51 and amount fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(t4_J0001_金額) < 10, _
            t4_J0001_金額 & New String(" ", 10 - LenB(t4_J0001_金額)), _
            t4_J0001_金額)

                    JISYFDW(113, OUTCNT) = If(t4_J0011_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0011_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0011_金額)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(t4_J0012_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0012_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0012_金額)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(t4_J0013_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0013_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0013_金額)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(t4_J0014_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0014_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0014_金額)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(t4_J0015_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0015_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0015_金額)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(t4_J0016_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0016_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0016_金額)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(t4_J0017_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0017_金額 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0017_金額 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(t4_J0018_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0018_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0018_金額)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(t4_J0019_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t4_J0019_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4_J0019_金額)).ToString("000000000000"))

                    ' Block t5 (DIV 6) uses text field 52 and amount fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(t5_J0001_金額) < 10, _
            t5_J0001_金額 & New String(" ", 10 - LenB(t5_J0001_金額)), _
            t5_J0001_金額)

                    JISYFDW(122, OUTCNT) = If(t5_J0011_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0011_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0011_金額)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(t5_J0012_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0012_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0012_金額)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(t5_J0013_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0013_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0013_金額)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(t5_J0014_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0014_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0014_金額)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(t5_J0015_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0015_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0015_金額)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(t5_J0016_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0016_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0016_金額)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(t5_J0017_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0017_金額 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0017_金額 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(t5_J0018_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0018_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0018_金額)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(t5_J0019_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t5_J0019_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5_J0019_金額)).ToString("000000000000"))

                    ' Block t6 (DIV 7) uses text field 53 and amount fields 131 to 139, ending
                    ' just before field 140, which holds J0151.
                    JISYFDW(53, OUTCNT) = If(LenB(t6_J0001_金額) < 10, _
            t6_J0001_金額 & New String(" ", 10 - LenB(t6_J0001_金額)), _
            t6_J0001_金額)

                    JISYFDW(131, OUTCNT) = If(t6_J0011_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0011_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0011_金額)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(t6_J0012_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0012_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0012_金額)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(t6_J0013_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0013_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0013_金額)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(t6_J0014_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0014_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0014_金額)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(t6_J0015_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0015_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0015_金額)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(t6_J0016_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0016_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0016_金額)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(t6_J0017_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0017_金額 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0017_金額 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(t6_J0018_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0018_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0018_金額)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(t6_J0019_金額 >= 0, "0" & Math.Abs(Decimal.Parse(t6_J0019_金額)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6_J0019_金額)).ToString("000000000000"))

                End While
            End If
        Catch ex As Exception
            ' Prefixes the function name and keeps the original exception as InnerException.
            ' Columns written before the failure remain in JISYFDW, and OUTCNT counts them.
            Throw New Exception("DJOY07025F01 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, disposing the last breakdown reader before the
            ' driving reader.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Reached only when the loop ends without an exception.
        DJOY07025F01 = True

    End Function

    ''' <summary>
    ''' Screens a code before it is concatenated into SQL without quotes. The trimmed value must be
    ''' non-empty and contain only the digits 0 to 9, so " 13 " returns "13", while "", "   ", "1a"
    ''' or "-1" throw an ArgumentException carrying the raw value. The length is not limited.
    ''' </summary>
    Private Shared Function NumericCode4(ByVal value As String) As String
        Dim code As String = value.Trim()
        If code.Length = 0 Then
            Throw New ArgumentException("DJOY07025F01 " & value)
        End If
        For Each c As Char In code
            ' Chars compare by code point, so full-width digits, signs and decimal points fall
            ' outside '0' to '9' and are rejected.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("DJOY07025F01 " & value)
            End If
        Next
        ' Returns the trimmed text with leading zeros kept, so "013" stays "013" and is written
        ' into the SQL as is.
        Return code
    End Function

End Class
