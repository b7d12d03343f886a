' Builds fixed-width output records in the shared two-dimensional array JISYFDW for each
' JISY08F41C row with DIV 1 whose NENDO lies in a year range, for one TCD and either one HCD or
' all of them. The HCD must appear in 保険者マスタ, be flagged J_FPD = 1 in 報告マスタ and not be any of the
' strings 901 to 914. For each such row a second query self-joins JISY08F41C six times to fetch
' the DIV 2 to 7 rows with the same NENDO, TCD and HCD, and a third query reads J0151 from
' JISY08F42C. All values become sign-prefixed zero-padded numbers or space-padded text in one
' JISYFDW column per record, and OUTCNT holds the index of the last column written. Any failure is
' rethrown with the function name prefixed.
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns True once the main reader has been read to the end. It never returns False, because
    ''' the only Return comes after fpd = True, so a failure reaches the caller only as an
    ''' exception. An empty or Nothing gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every insurer under the TCD.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must hold a value, because it is placed in the SQL without quotes: an empty
    ''' string leaves "TCD=" with no operand, the query fails, and the error surfaces as the wrapped
    ''' exception.
    ''' </summary>
    Public Function DJOY07043F01(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before something threw.
        Dim Da1 As OdbcDataReader = Nothing
        Dim Da2 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQLnum As String = ""

        Dim i As Integer
        Dim Max As Integer
        Dim msg As String
        Dim fpd As Boolean 'PDF出力用

        ' OUTCNT is the index of the last filled record column. Starting at -1 makes the first
        ' increment land on column 0, and it stays -1 when no row matches. Callers should rely on
        ' it rather than on the array bounds, because the array always keeps at least one column.
        OUTCNT = -1
        ' Discards the records of any earlier call. The first dimension holds fields 0 to 200 and
        ' the second holds records, because ReDim Preserve can only resize the last dimension.
        ReDim JISYFDW(200, 0)

        ' NENDO, TCD and HCD are the key reused by both follow-up queries. J0001 and J0011 to
        ' J0019 are the DIV 1 values, which go directly into fields 47 and 77 to 85.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0016 As tb1_J0016"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.HCD  As tb1_HCD "

        strSQL += " from JISY08F41C As tb1 "

        ' In Visual Basic, Nothing compares equal to "", so both mean no insurer filter. The two
        ' branches differ only in the extra tb1.HCD condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Only the year bounds have their single quotes doubled, and TCD is compared as an
            ' unquoted number. A row is kept only if 保険者マスタ has the same HCD and TCD and the
            ' scalar 報告マスタ.J_FPD equals 1. A missing 報告マスタ row yields NULL and excludes the row.
            ' The HCD must also differ from each of the fourteen codes 901 to 914.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & _
                        "  and   tb1.DIV=1" & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                        "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' These are the same filters plus the HCD equality. HCD is appended without quotes,
            ' exactly as TCD is.
            strSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                       "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & _
                       "  and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & _
                       "  and   tb1.DIV=1 " & _
                           "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                           " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                        "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        fpd = False
        Try
            ' Da1 stays open for the whole loop, because each follow-up query is built from its
            ' current row. The Finally block disposes it on both the normal path and the failure
            ' path.
            Da1 = dbj.ExecuteSql2(strSQL)

            ' With no rows the loop is skipped, OUTCNT stays -1 and the function still returns
            ' True.
            If Da1.HasRows = True Then
                While Da1.Read = True

                    ' NENDO arrives as a date and is rewritten as yyyy/MM/dd to key both follow-up
                    ' queries. In a .NET custom format the slash is the current culture's date
                    ' separator.
                    Dim w_date As Date = Da1("tb1_NENDO")

                    strSQLnum = ""
                    ' Returns a single row that holds the J0001 and J0011 to J0019 columns of six
                    ' JISY08F41C rows side by side. The tN_ aliases let each DIV block be read by
                    ' name.
                    strSQLnum += "SELECT " & _
                            "t1.J0001 As t1_J0001" & _
                            ",t1.J0011 As t1_J0011" & _
                            ",t1.J0012 As t1_J0012" & _
                            ",t1.J0013 As t1_J0013" & _
                            ",t1.J0014 As t1_J0014" & _
                            ",t1.J0015 As t1_J0015" & _
                            ",t1.J0016 As t1_J0016" & _
                            ",t1.J0017 As t1_J0017" & _
                            ",t1.J0018 As t1_J0018" & _
                            ",t1.J0019 As t1_J0019" & _
                            ",t2.J0001 As t2_J0001" & _
                            ",t2.J0011 As t2_J0011" & _
                            ",t2.J0012 As t2_J0012" & _
                            ",t2.J0013 As t2_J0013" & _
                            ",t2.J0014 As t2_J0014" & _
                            ",t2.J0015 As t2_J0015" & _
                            ",t2.J0016 As t2_J0016" & _
                            ",t2.J0017 As t2_J0017" & _
                            ",t2.J0018 As t2_J0018" & _
                            ",t2.J0019 As t2_J0019" & _
                            ",t3.J0001 As t3_J0001" & _
                            ",t3.J0011 As t3_J0011" & _
                            ",t3.J0012 As t3_J0012" & _
                            ",t3.J0013 As t3_J0013" & _
                            ",t3.J0014 As t3_J0014" & _
                            ",t3.J0015 As t3_J0015" & _
                            ",t3.J0016 As t3_J0016" & _
                            ",t3.J0017 As t3_J0017" & _
                            ",t3.J0018 As t3_J0018" & _
                            ",t3.J0019 As t3_J0019" & _
                            ",t4.J0001 As t4_J0001" & _
                            ",t4.J0011 As t4_J0011" & _
                            ",t4.J0012 As t4_J0012" & _
                            ",t4.J0013 As t4_J0013" & _
                            ",t4.J0014 As t4_J0014" & _
                            ",t4.J0015 As t4_J0015" & _
                            ",t4.J0016 As t4_J0016" & _
                            ",t4.J0017 As t4_J0017" & _
                            ",t4.J0018 As t4_J0018" & _
                            ",t4.J0019 As t4_J0019" & _
                            ",t5.J0001 As t5_J0001" & _
                            ",t5.J0011 As t5_J0011" & _
                            ",t5.J0012 As t5_J0012" & _
                            ",t5.J0013 As t5_J0013" & _
                            ",t5.J0014 As t5_J0014" & _
                            ",t5.J0015 As t5_J0015" & _
                            ",t5.J0016 As t5_J0016" & _
                            ",t5.J0017 As t5_J0017" & _
                            ",t5.J0018 As t5_J0018" & _
                            ",t5.J0019 As t5_J0019" & _
                            ",t6.J0001 As t6_J0001" & _
                            ",t6.J0011 As t6_J0011" & _
                            ",t6.J0012 As t6_J0012" & _
                            ",t6.J0013 As t6_J0013" & _
                            ",t6.J0014 As t6_J0014" & _
                            ",t6.J0015 As t6_J0015" & _
                            ",t6.J0016 As t6_J0016" & _
                            ",t6.J0017 As t6_J0017" & _
                            ",t6.J0018 As t6_J0018" & _
                            ",t6.J0019 As t6_J0019"

                    ' Six aliases of the same table are listed here and joined only through the
                    ' WHERE conditions that follow.
                    strSQLnum += " FROM JISY08F41C As t1" & _
                                    ",JISY08F41C As t2" & _
                                    ",JISY08F41C As t3" & _
                                    ",JISY08F41C As t4" & _
                                    ",JISY08F41C As t5" & _
                                    ",JISY08F41C As t6"

                    ' All six copies must share the key of the current main row. TCD and HCD are
                    ' copied from Da1 without quotes.
                    strSQLnum += " WHERE t1.NENDO = t2.NENDO " & _
                            "AND t1.TCD   = t2.TCD " & _
                            "AND t1.HCD   = t2.HCD " & _
                            "AND t1.NENDO = t3.NENDO " & _
                            "AND t1.TCD   = t3.TCD " & _
                            "AND t1.HCD   = t3.HCD " & _
                            "AND t1.NENDO = t4.NENDO " & _
                            "AND t1.TCD   = t4.TCD " & _
                            "AND t1.HCD   = t4.HCD " & _
                            "AND t1.NENDO = t5.NENDO " & _
                            "AND t1.TCD   = t5.TCD " & _
                            "AND t1.HCD   = t5.HCD " & _
                            "AND t1.NENDO = t6.NENDO " & _
                            "AND t1.TCD   = t6.TCD " & _
                            "AND t1.HCD   = t6.HCD " & _
                            "AND  t1.NENDO='" & w_date.ToString("yyyy/MM/dd") & "' " & _
                            "AND t1.TCD=" & Da1("tb1_TCD") & _
                            " AND t1.HCD=" & Da1("tb1_HCD")


                    ' The SQL evaluates 01+1 as 2 and so on, so t1 to t6 select the DIV 2 to DIV 7
                    ' rows. If any one of those six rows is missing, the join returns nothing and
                    ' every block keeps the defaults set below.
                    strSQLnum += " AND t1.DIV=01+1" & _
                            " AND t2.DIV=02+1" & _
                            " AND t3.DIV=03+1" & _
                            " AND t4.DIV=04+1" & _
                            " AND t5.DIV=05+1" & _
                            " AND t6.DIV=06+1"

                    ' This query runs once per main row, as does the J0151 query, so each record
                    ' issues two further queries.
                    Dim Da5 As OdbcDataReader = dbj.ExecuteSql2(strSQLnum)

                    ' The buffer has slots 0 to 60, of which 0 to 59 are used. Block b (t1 to t6
                    ' as b = 0 to 5) occupies b*10 to b*10+9, with J0001 at the block start and
                    ' J0011 to J0019 after it. Example: t4_J0015 lands at 3*10+5 = 35.
                    Dim t1j(60) As String
                    ' Numeric slots default to "0", so CDbl and Decimal.Parse still get a number
                    ' when the join finds no row or a column is NULL. Slots 0, 10, 20, 30, 40 and
                    ' 50 hold J0001 text and are left Nothing.
                    For k As Integer = 0 To 59
                        If k Mod 10 <> 0 Then t1j(k) = "0"
                    Next
                    ' Only the first joined row is read. A NULL column keeps its default instead
                    ' of overwriting it.
                    If Da5.HasRows = True AndAlso Da5.Read() Then

                        ' t1 is the DIV 2 row and fills slots 0 to 9.
                        If IsDBNull(Da5("t1_J0001")) = False Then t1j(0) = Da5("t1_J0001")
                        If IsDBNull(Da5("t1_J0011")) = False Then t1j(1) = Da5("t1_J0011")
                        If IsDBNull(Da5("t1_J0012")) = False Then t1j(2) = Da5("t1_J0012")
                        If IsDBNull(Da5("t1_J0013")) = False Then t1j(3) = Da5("t1_J0013")
                        If IsDBNull(Da5("t1_J0014")) = False Then t1j(4) = Da5("t1_J0014")
                        If IsDBNull(Da5("t1_J0015")) = False Then t1j(5) = Da5("t1_J0015")
                        If IsDBNull(Da5("t1_J0016")) = False Then t1j(6) = Da5("t1_J0016")
                        If IsDBNull(Da5("t1_J0017")) = False Then t1j(7) = Da5("t1_J0017")
                        If IsDBNull(Da5("t1_J0018")) = False Then t1j(8) = Da5("t1_J0018")
                        If IsDBNull(Da5("t1_J0019")) = False Then t1j(9) = Da5("t1_J0019")

                        ' t2 is the DIV 3 row and fills slots 10 to 19.
                        If IsDBNull(Da5("t2_J0001")) = False Then t1j(10) = Da5("t2_J0001")
                        If IsDBNull(Da5("t2_J0011")) = False Then t1j(11) = Da5("t2_J0011")
                        If IsDBNull(Da5("t2_J0012")) = False Then t1j(12) = Da5("t2_J0012")
                        If IsDBNull(Da5("t2_J0013")) = False Then t1j(13) = Da5("t2_J0013")
                        If IsDBNull(Da5("t2_J0014")) = False Then t1j(14) = Da5("t2_J0014")
                        If IsDBNull(Da5("t2_J0015")) = False Then t1j(15) = Da5("t2_J0015")
                        If IsDBNull(Da5("t2_J0016")) = False Then t1j(16) = Da5("t2_J0016")
                        If IsDBNull(Da5("t2_J0017")) = False Then t1j(17) = Da5("t2_J0017")
                        If IsDBNull(Da5("t2_J0018")) = False Then t1j(18) = Da5("t2_J0018")
                        If IsDBNull(Da5("t2_J0019")) = False Then t1j(19) = Da5("t2_J0019")

                        ' t3 is the DIV 4 row and fills slots 20 to 29.
                        If IsDBNull(Da5("t3_J0001")) = False Then t1j(20) = Da5("t3_J0001")
                        If IsDBNull(Da5("t3_J0011")) = False Then t1j(21) = Da5("t3_J0011")
                        If IsDBNull(Da5("t3_J0012")) = False Then t1j(22) = Da5("t3_J0012")
                        If IsDBNull(Da5("t3_J0013")) = False Then t1j(23) = Da5("t3_J0013")
                        If IsDBNull(Da5("t3_J0014")) = False Then t1j(24) = Da5("t3_J0014")
                        If IsDBNull(Da5("t3_J0015")) = False Then t1j(25) = Da5("t3_J0015")
                        If IsDBNull(Da5("t3_J0016")) = False Then t1j(26) = Da5("t3_J0016")
                        If IsDBNull(Da5("t3_J0017")) = False Then t1j(27) = Da5("t3_J0017")
                        If IsDBNull(Da5("t3_J0018")) = False Then t1j(28) = Da5("t3_J0018")
                        If IsDBNull(Da5("t3_J0019")) = False Then t1j(29) = Da5("t3_J0019")

                        ' t4 is the DIV 5 row and fills slots 30 to 39.
                        If IsDBNull(Da5("t4_J0001")) = False Then t1j(30) = Da5("t4_J0001")
                        If IsDBNull(Da5("t4_J0011")) = False Then t1j(31) = Da5("t4_J0011")
                        If IsDBNull(Da5("t4_J0012")) = False Then t1j(32) = Da5("t4_J0012")
                        If IsDBNull(Da5("t4_J0013")) = False Then t1j(33) = Da5("t4_J0013")
                        If IsDBNull(Da5("t4_J0014")) = False Then t1j(34) = Da5("t4_J0014")
                        If IsDBNull(Da5("t4_J0015")) = False Then t1j(35) = Da5("t4_J0015")
                        If IsDBNull(Da5("t4_J0016")) = False Then t1j(36) = Da5("t4_J0016")
                        If IsDBNull(Da5("t4_J0017")) = False Then t1j(37) = Da5("t4_J0017")
                        If IsDBNull(Da5("t4_J0018")) = False Then t1j(38) = Da5("t4_J0018")
                        If IsDBNull(Da5("t4_J0019")) = False Then t1j(39) = Da5("t4_J0019")

                        ' t5 is the DIV 6 row and fills slots 40 to 49.
                        If IsDBNull(Da5("t5_J0001")) = False Then t1j(40) = Da5("t5_J0001")
                        If IsDBNull(Da5("t5_J0011")) = False Then t1j(41) = Da5("t5_J0011")
                        If IsDBNull(Da5("t5_J0012")) = False Then t1j(42) = Da5("t5_J0012")
                        If IsDBNull(Da5("t5_J0013")) = False Then t1j(43) = Da5("t5_J0013")
                        If IsDBNull(Da5("t5_J0014")) = False Then t1j(44) = Da5("t5_J0014")
                        If IsDBNull(Da5("t5_J0015")) = False Then t1j(45) = Da5("t5_J0015")
                        If IsDBNull(Da5("t5_J0016")) = False Then t1j(46) = Da5("t5_J0016")
                        If IsDBNull(Da5("t5_J0017")) = False Then t1j(47) = Da5("t5_J0017")
                        If IsDBNull(Da5("t5_J0018")) = False Then t1j(48) = Da5("t5_J0018")
                        If IsDBNull(Da5("t5_J0019")) = False Then t1j(49) = Da5("t5_J0019")

                        ' t6 is the DIV 7 row and fills slots 50 to 59.
                        If IsDBNull(Da5("t6_J0001")) = False Then t1j(50) = Da5("t6_J0001")
                        If IsDBNull(Da5("t6_J0011")) = False Then t1j(51) = Da5("t6_J0011")
                        If IsDBNull(Da5("t6_J0012")) = False Then t1j(52) = Da5("t6_J0012")
                        If IsDBNull(Da5("t6_J0013")) = False Then t1j(53) = Da5("t6_J0013")
                        If IsDBNull(Da5("t6_J0014")) = False Then t1j(54) = Da5("t6_J0014")
                        If IsDBNull(Da5("t6_J0015")) = False Then t1j(55) = Da5("t6_J0015")
                        If IsDBNull(Da5("t6_J0016")) = False Then t1j(56) = Da5("t6_J0016")
                        If IsDBNull(Da5("t6_J0017")) = False Then t1j(57) = Da5("t6_J0017")
                        If IsDBNull(Da5("t6_J0018")) = False Then t1j(58) = Da5("t6_J0018")
                        If IsDBNull(Da5("t6_J0019")) = False Then t1j(59) = Da5("t6_J0019")

                    End If
                    ' Releases the joined reader before the JISY08F42C query runs for the same
                    ' main row.
                    Da5.Close()

                    strSQLnum = ""
                    ' Fetches J0151 from JISY08F42C for the same NENDO, TCD and HCD. There is no
                    ' DIV condition, and only one Read is made, so if several rows match, only the
                    ' first one returned is used.
                    strSQLnum += "SELECT " & _
                            "t1.J0151 As t1_J0151"

                    strSQLnum += " FROM JISY08F42C As t1"

                    strSQLnum += " WHERE  t1.NENDO='" & w_date.ToString("yyyy/MM/dd") & "' " & _
                            "AND t1.TCD=" & Da1("tb1_TCD") & _
                            " AND t1.HCD=" & Da1("tb1_HCD")


                    Dim Da7 As OdbcDataReader = dbj.ExecuteSql2(strSQLnum)

                    ' Defaults to "0" so that field 140 becomes zero when no row is found or J0151
                    ' is NULL.
                    Dim t2j(1) As String
                    t2j(0) = "0"
                    If Da7.HasRows = True AndAlso Da7.Read() Then
                        If IsDBNull(Da7("t1_J0151")) = False Then t2j(0) = Da7("t1_J0151")

                    End If
                    Da7.Close()

                    ' TjyusinA4 feeds only field 140.
                    Dim TjyusinA4 As String = t2j(0)

                    ' The named locals below only relabel t1j slots. The digit n is the block (n =
                    ' 1 is t1, DIV 2), and each name reads slot (n-1)*10 plus its column offset.
                    ' For example, the Kijyun names use offset 1 (J0011) and the Utiwake names use
                    ' offset 9 (J0019).
                    Dim Tjyusin1 As String = t1j(0)
                    Dim Tjyusin2 As String = t1j(10)
                    Dim Tjyusin3 As String = t1j(20)
                    Dim Tjyusin4 As String = t1j(30)
                    Dim Tjyusin5 As String = t1j(40)
                    Dim Tjyusin6 As String = t1j(50)

                    Dim Kijyun1 As String = t1j(1)
                    Dim Kijyun2 As String = t1j(11)
                    Dim Kijyun3 As String = t1j(21)
                    Dim Kijyun4 As String = t1j(31)
                    Dim Kijyun5 As String = t1j(41)
                    Dim Kijyun6 As String = t1j(51)

                    Dim Jisseki1 As String = t1j(2)
                    Dim Jisseki2 As String = t1j(12)
                    Dim Jisseki3 As String = t1j(22)
                    Dim Jisseki4 As String = t1j(32)
                    Dim Jisseki5 As String = t1j(42)
                    Dim Jisseki6 As String = t1j(52)

                    Dim Siteisisetu1 As String = t1j(3)
                    Dim Siteisisetu2 As String = t1j(13)
                    Dim Siteisisetu3 As String = t1j(23)
                    Dim Siteisisetu4 As String = t1j(33)
                    Dim Siteisisetu5 As String = t1j(43)
                    Dim Siteisisetu6 As String = t1j(53)

                    Dim Hiseihubi1 As String = t1j(4)
                    Dim Hiseihubi2 As String = t1j(14)
                    Dim Hiseihubi3 As String = t1j(24)
                    Dim Hiseihubi4 As String = t1j(34)
                    Dim Hiseihubi5 As String = t1j(44)
                    Dim Hiseihubi6 As String = t1j(54)

                    Dim Nihon1 As String = t1j(5)
                    Dim Nihon2 As String = t1j(15)
                    Dim Nihon3 As String = t1j(25)
                    Dim Nihon4 As String = t1j(35)
                    Dim Nihon5 As String = t1j(45)
                    Dim Nihon6 As String = t1j(55)

                    Dim Roukai1 As String = t1j(6)
                    Dim Roukai2 As String = t1j(16)
                    Dim Roukai3 As String = t1j(26)
                    Dim Roukai4 As String = t1j(36)
                    Dim Roukai5 As String = t1j(46)
                    Dim Roukai6 As String = t1j(56)

                    Dim Nissuu1 As String = t1j(7)
                    Dim Nissuu2 As String = t1j(17)
                    Dim Nissuu3 As String = t1j(27)
                    Dim Nissuu4 As String = t1j(37)
                    Dim Nissuu5 As String = t1j(47)
                    Dim Nissuu6 As String = t1j(57)

                    Dim Gentenn1 As String = t1j(8)
                    Dim Gentenn2 As String = t1j(18)
                    Dim Gentenn3 As String = t1j(28)
                    Dim Gentenn4 As String = t1j(38)
                    Dim Gentenn5 As String = t1j(48)
                    Dim Gentenn6 As String = t1j(58)

                    Dim Utiwake1 As String = t1j(9)
                    Dim Utiwake2 As String = t1j(19)
                    Dim Utiwake3 As String = t1j(29)
                    Dim Utiwake4 As String = t1j(39)
                    Dim Utiwake5 As String = t1j(49)
                    Dim Utiwake6 As String = t1j(59)


                    ' レコード追加
                    OUTCNT += 1
                    ' Each ReDim Preserve allocates a larger array and copies the existing
                    ' records, adding one record column so that column OUTCNT exists. The field
                    ' bound must stay 200, because Preserve may only change the last bound. Fields
                    ' 7 to 46, 54 to 76 and 141 to 200 are never assigned here.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' Field 0 is the last two digits of the NENDO year. The Date value is
                    ' converted to a string and parsed back before being formatted.
                    JISYFDW(0, OUTCNT) = Date.Parse(Da1("tb1_NENDO")).ToString("yy")
                    ' Fields 1 and 2 are zero-padded numbers: a TCD of 7 becomes "07" and an HCD
                    ' of 12 becomes "012". Val yields 0 for text without leading digits, and
                    ' longer numbers keep all their digits.
                    JISYFDW(1, OUTCNT) = Val(Da1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(Da1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "01"

                    ' Field 4 is the date the function runs, not NENDO, so output built on
                    ' different days differs here. Field 3 above is a constant.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is the DIV value that Refer2 is asked for from 保険者マスタ for this HCD
                    ' and TCD. It passes through Val and is written with at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Da1("tb1_HCD") & " and TCD=" & Da1("tb1_TCD"))).ToString("0")

                    ' Field 6 is filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' Field 140 is J0151 scaled by 100000000, which gives eight implied decimals.
                    ' It is written as a sign character ("0" or "-") followed by the absolute
                    ' value in at least 12 digits, rounded to a whole number. Example: "0.25"
                    ' gives 25000000 and then "0000025000000".
                    JISYFDW(140, OUTCNT) = If(CDbl(TjyusinA4) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(TjyusinA4) * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(TjyusinA4) * 100000000)).ToString("000000000000"))

                    ' Field 47 is the DIV 1 J0001 text, right-padded with spaces until LenB
                    ' reports 10. Text for which LenB is already 10 or more is kept whole and is
                    ' not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(Da1("tb1_J0001")) < 10, Da1("tb1_J0001") & New String(" "c, 10 - LenB(Da1("tb1_J0001"))), Da1("tb1_J0001"))
                    ' Fields 77 to 85 hold DIV 1 J0011 to J0019 in the same 13-character
                    ' sign-plus-12-digit form. Here the sign test compares the reader value with 0
                    ' directly. Example: -2 gives "-000000000002", and 0 counts as positive,
                    ' giving "0000000000000".
                    JISYFDW(77, OUTCNT) = If(Da1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Da1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Da1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Da1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Da1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(Da1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0016"))).ToString("000000000000"))
                    ' Only J0017 is first multiplied by 100000, which gives five implied decimals.
                    ' Example: 1.5 becomes 150000 and then "0000000150000".
                    JISYFDW(83, OUTCNT) = If(Da1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(Da1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(Da1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(Da1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Da1("tb1_J0019"))).ToString("000000000000"))

                    ' The DIV 2 block (t1) puts J0001 text in field 48 and its nine numbers in
                    ' fields 86 to 94. Each later block moves the text field up by one and the
                    ' numbers up by nine, so DIV n+1 uses field 47+n and fields 77+9n to 85+9n.
                    ' Example: DIV 7 (n = 6) uses 53 and 131 to 139.
                    JISYFDW(48, OUTCNT) = If(LenB(Tjyusin1) < 10, Tjyusin1 & New String(" "c, 10 - LenB(Tjyusin1)), Tjyusin1)
                    ' These values are strings, so CDbl decides the sign and Decimal.Parse gives
                    ' the magnitude. A slot still holding the default "0" formats as
                    ' "0000000000000", and text that is not numeric makes CDbl throw.
                    JISYFDW(86, OUTCNT) = If(CDbl(Kijyun1) >= 0, "0" & Math.Abs(Decimal.Parse(Kijyun1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Kijyun1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(Jisseki1) >= 0, "0" & Math.Abs(Decimal.Parse(Jisseki1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jisseki1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(Siteisisetu1) >= 0, "0" & Math.Abs(Decimal.Parse(Siteisisetu1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Siteisisetu1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(Hiseihubi1) >= 0, "0" & Math.Abs(Decimal.Parse(Hiseihubi1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Hiseihubi1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(Nihon1) >= 0, "0" & Math.Abs(Decimal.Parse(Nihon1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nihon1)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(Roukai1) >= 0, "0" & Math.Abs(Decimal.Parse(Roukai1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Roukai1)).ToString("000000000000"))
                    ' Each Nissuu value is J0017 of its block and gets the same five implied
                    ' decimals as field 83. The string is multiplied as a number before
                    ' Decimal.Parse reads the product back.
                    JISYFDW(92, OUTCNT) = If(CDbl(Nissuu1) >= 0, "0" & Math.Abs(Decimal.Parse(Nissuu1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nissuu1 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(Gentenn1) >= 0, "0" & Math.Abs(Decimal.Parse(Gentenn1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Gentenn1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(Utiwake1) >= 0, "0" & Math.Abs(Decimal.Parse(Utiwake1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Utiwake1)).ToString("000000000000"))

                    ' The DIV 3 block (t2) puts text in field 49 and numbers in fields 95 to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(Tjyusin2) < 10, Tjyusin2 & New String(" "c, 10 - LenB(Tjyusin2)), Tjyusin2)
                    JISYFDW(95, OUTCNT) = If(CDbl(Kijyun2) >= 0, "0" & Math.Abs(Decimal.Parse(Kijyun2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Kijyun2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(Jisseki2) >= 0, "0" & Math.Abs(Decimal.Parse(Jisseki2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jisseki2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(Siteisisetu2) >= 0, "0" & Math.Abs(Decimal.Parse(Siteisisetu2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Siteisisetu2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(Hiseihubi2) >= 0, "0" & Math.Abs(Decimal.Parse(Hiseihubi2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Hiseihubi2)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(Nihon2) >= 0, "0" & Math.Abs(Decimal.Parse(Nihon2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nihon2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(Roukai2) >= 0, "0" & Math.Abs(Decimal.Parse(Roukai2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Roukai2)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(CDbl(Nissuu2) >= 0, "0" & Math.Abs(Decimal.Parse(Nissuu2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nissuu2 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(Gentenn2) >= 0, "0" & Math.Abs(Decimal.Parse(Gentenn2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Gentenn2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(Utiwake2) >= 0, "0" & Math.Abs(Decimal.Parse(Utiwake2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Utiwake2)).ToString("000000000000"))

                    ' The DIV 4 block (t3) puts text in field 50 and numbers in fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(Tjyusin3) < 10, Tjyusin3 & New String(" "c, 10 - LenB(Tjyusin3)), Tjyusin3)
                    JISYFDW(104, OUTCNT) = If(CDbl(Kijyun3) >= 0, "0" & Math.Abs(Decimal.Parse(Kijyun3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Kijyun3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(Jisseki3) >= 0, "0" & Math.Abs(Decimal.Parse(Jisseki3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jisseki3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(Siteisisetu3) >= 0, "0" & Math.Abs(Decimal.Parse(Siteisisetu3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Siteisisetu3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(Hiseihubi3) >= 0, "0" & Math.Abs(Decimal.Parse(Hiseihubi3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Hiseihubi3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(Nihon3) >= 0, "0" & Math.Abs(Decimal.Parse(Nihon3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nihon3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(Roukai3) >= 0, "0" & Math.Abs(Decimal.Parse(Roukai3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Roukai3)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(Nissuu3) >= 0, "0" & Math.Abs(Decimal.Parse(Nissuu3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nissuu3 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(Gentenn3) >= 0, "0" & Math.Abs(Decimal.Parse(Gentenn3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Gentenn3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(Utiwake3) >= 0, "0" & Math.Abs(Decimal.Parse(Utiwake3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Utiwake3)).ToString("000000000000"))

                    ' The DIV 5 block (t4) puts text in field 51 and numbers in fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(Tjyusin4) < 10, Tjyusin4 & New String(" "c, 10 - LenB(Tjyusin4)), Tjyusin4)
                    JISYFDW(113, OUTCNT) = If(CDbl(Kijyun4) >= 0, "0" & Math.Abs(Decimal.Parse(Kijyun4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Kijyun4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(Jisseki4) >= 0, "0" & Math.Abs(Decimal.Parse(Jisseki4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jisseki4)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(Siteisisetu4) >= 0, "0" & Math.Abs(Decimal.Parse(Siteisisetu4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Siteisisetu4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(Hiseihubi4) >= 0, "0" & Math.Abs(Decimal.Parse(Hiseihubi4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Hiseihubi4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(Nihon4) >= 0, "0" & Math.Abs(Decimal.Parse(Nihon4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nihon4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(Roukai4) >= 0, "0" & Math.Abs(Decimal.Parse(Roukai4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Roukai4)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(Nissuu4) >= 0, "0" & Math.Abs(Decimal.Parse(Nissuu4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nissuu4 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(Gentenn4) >= 0, "0" & Math.Abs(Decimal.Parse(Gentenn4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Gentenn4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(Utiwake4) >= 0, "0" & Math.Abs(Decimal.Parse(Utiwake4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Utiwake4)).ToString("000000000000"))

                    ' The DIV 6 block (t5) puts text in field 52 and numbers in fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(Tjyusin5) < 10, Tjyusin5 & New String(" "c, 10 - LenB(Tjyusin5)), Tjyusin5)
                    JISYFDW(122, OUTCNT) = If(CDbl(Kijyun5) >= 0, "0" & Math.Abs(Decimal.Parse(Kijyun5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Kijyun5)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(Jisseki5) >= 0, "0" & Math.Abs(Decimal.Parse(Jisseki5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jisseki5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(Siteisisetu5) >= 0, "0" & Math.Abs(Decimal.Parse(Siteisisetu5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Siteisisetu5)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(Hiseihubi5) >= 0, "0" & Math.Abs(Decimal.Parse(Hiseihubi5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Hiseihubi5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(Nihon5) >= 0, "0" & Math.Abs(Decimal.Parse(Nihon5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nihon5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(Roukai5) >= 0, "0" & Math.Abs(Decimal.Parse(Roukai5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Roukai5)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(Nissuu5) >= 0, "0" & Math.Abs(Decimal.Parse(Nissuu5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nissuu5 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(Gentenn5) >= 0, "0" & Math.Abs(Decimal.Parse(Gentenn5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Gentenn5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(Utiwake5) >= 0, "0" & Math.Abs(Decimal.Parse(Utiwake5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Utiwake5)).ToString("000000000000"))

                    ' The DIV 7 block (t6) puts text in field 53 and numbers in fields 131 to 139.
                    JISYFDW(53, OUTCNT) = If(LenB(Tjyusin6) < 10, Tjyusin6 & New String(" "c, 10 - LenB(Tjyusin6)), Tjyusin6)
                    JISYFDW(131, OUTCNT) = If(CDbl(Kijyun6) >= 0, "0" & Math.Abs(Decimal.Parse(Kijyun6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Kijyun6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(Jisseki6) >= 0, "0" & Math.Abs(Decimal.Parse(Jisseki6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jisseki6)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(Siteisisetu6) >= 0, "0" & Math.Abs(Decimal.Parse(Siteisisetu6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Siteisisetu6)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(Hiseihubi6) >= 0, "0" & Math.Abs(Decimal.Parse(Hiseihubi6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Hiseihubi6)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(Nihon6) >= 0, "0" & Math.Abs(Decimal.Parse(Nihon6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nihon6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(Roukai6) >= 0, "0" & Math.Abs(Decimal.Parse(Roukai6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Roukai6)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(Nissuu6) >= 0, "0" & Math.Abs(Decimal.Parse(Nissuu6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Nissuu6 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(Gentenn6) >= 0, "0" & Math.Abs(Decimal.Parse(Gentenn6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Gentenn6)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(Utiwake6) >= 0, "0" & Math.Abs(Decimal.Parse(Utiwake6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Utiwake6)).ToString("000000000000"))

                End While

            End If
            ' Leaving the Try through GoTo still runs the Finally block, so Da1 is disposed before
            ' the label is reached.
            GoTo NORMAL_END
        Catch ex As Exception
            ' Every failure inside the block, including query errors and failed numeric
            ' conversions, is rethrown with the function name prefixed and the original kept as
            ' the inner exception. Records already added stay in JISYFDW, and OUTCNT still counts
            ' them.
            Throw New Exception("DJOY07043F01 " & ex.Message, ex)
        Finally
            '後処理
            If Da1 IsNot Nothing Then Da1.Dispose()
        End Try

NORMAL_END:
        ' Reached only after the main reader is exhausted, whether it produced zero records or
        ' many.
        fpd = True
        Return fpd
    End Function

End Class
