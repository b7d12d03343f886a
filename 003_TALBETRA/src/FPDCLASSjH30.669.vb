' Builds fixed-width output records in the shared two-dimensional array JISYFDW, one for each
' total row of JISY08KF741 that passes the year, prefecture, insurer and KBN filters. The outer
' query reads the DIV 1 total rows. For each one, a second query self-joins the six breakdown rows
' into JBUF, a third reads J0151 from JISY08F42, and Refer2 supplies the insurer type. The values
' are copied into LBUF locals and formatted into numbered JISYFDW slots. JISYFDW and OUTCNT are
' reset at the start, so after a True return the caller reads record columns 0 to OUTCNT, and any
' failure is rethrown with the function name in front.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' g開始年度 and g終了年度 become the inclusive BETWEEN bounds on NENDO, and gKBN must equal KBN.
    ''' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes through Val before use. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ means every insurer. The
    ''' function returns True when it finishes, including when nothing matches. Errors leave as
    ''' exceptions rather than as a False result.
    ''' </summary>
    Public Function DJOY070411F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dbReader stays open over the outer rows for the whole loop, while dbReader1 is reused
        ' for the two inner queries of each row. Both are released in the Finally block.
        Dim dbReader As OdbcDataReader = Nothing
        Dim dbReader1 As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        Dim SQLSTR1 As String = ""
        ' Starts at -1 so that the first increment in the loop gives record column 0. On return it
        ' is the record count minus one, so -1 means no records.
        OUTCNT = -1
        ' ReDim without Preserve discards the records of any earlier call. The first dimension (0
        ' to 200) holds the field slots and the second holds the records, because ReDim Preserve
        ' can only grow the last dimension.
        ReDim JISYFDW(200, 0)

        ' Each column gets a tb1_ alias, and the reads below use those alias names. tb1_J0001 and
        ' tb1_J0011 to tb1_J0019 feed the first output line directly, without passing through
        ' JBUF.
        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ", tb1.TCD As tb1_TCD"
        SQLSTR &= ", tb1.HCD As tb1_HCD"
        SQLSTR &= ", tb1.NENDO " & " As tb1_NENDO "
        SQLSTR &= ", tb1.TCD " & " As tb1_TCD "
        SQLSTR &= ", tb1.J0001 As tb1_J0001"
        SQLSTR &= ", tb1.J0011 As tb1_J0011"
        SQLSTR &= ", tb1.J0012 As tb1_J0012"
        SQLSTR &= ", tb1.J0013 As tb1_J0013"
        SQLSTR &= ", tb1.J0014 As tb1_J0014"
        SQLSTR &= ", tb1.J0015 As tb1_J0015"
        SQLSTR &= ", tb1.J0016 As tb1_J0016"
        SQLSTR &= ", tb1.J0017 As tb1_J0017"
        SQLSTR &= ", tb1.J0018 As tb1_J0018"
        SQLSTR &= ", tb1.J0019 As tb1_J0019"
        SQLSTR &= ", tb1.HCD " & " As tb1_HCD "
        SQLSTR &= ", tb1.KBN " & " As tb1_KBN "

        ' The WHERE clauses that follow keep only DIV 1 rows from this table. Those are the total
        ' rows, and the breakdown rows are fetched per total row further down.
        SQLSTR &= " from JISY08KF741 As tb1 "

        ' The two branches build the same conditions. The only difference is that the Else branch
        ' adds an exact HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Each single quote in the year bounds is doubled, so the value stays inside its SQL
            ' string literal.
            SQLSTR &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val turns the prefecture text into a number that is inserted unquoted. For example,
            ' "13" and "013" both give 13, and text with no leading digits gives 0.
            SQLSTR &= "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' EXISTS drops any total row whose HCD and TCD pair has no entry in 保険者マスタ.
            SQLSTR &= "  and " & "  tb1.DIV=1" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' The scalar subquery must equal 1. If 報告マスタ has no row for the pair, the subquery
            ' yields NULL and the comparison drops the row.
            SQLSTR &= " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1 and "
            ' HCD values 901 through 914 are excluded by comparing HCD with quoted text. KBN must
            ' equal gKBN, with its quotes doubled as for the years.
            SQLSTR &= " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same year and prefecture conditions as the first branch. This branch is taken when
            ' an insurer number is given.
            SQLSTR &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQLSTR &= "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The insurer number goes through Val and is inserted unquoted, so "012" matches HCD
            ' 12.
            SQLSTR &= "   and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            SQLSTR &= "   and " & "  tb1.DIV=1" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQLSTR &= " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and " & "  HCD=tb1.HCD)=1 and "
            SQLSTR &= " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and " & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' The result stays False until the last line. Every error leaves through the Throw in the
        ' Catch block, so True is set only after the loop completes.
        DJOY070411F01 = False

        Try
            ' Opens the outer reader over the filtered total rows. The inner queries below run
            ' while this reader is still positioned on its current row.
            dbReader = dbj.ExecuteSql2(SQLSTR)

            ' With no rows the loop is skipped. JISYFDW then keeps only its empty record column 0,
            ' OUTCNT stays -1, and the function still returns True.
            If dbReader.HasRows = True Then

                '検索結果取得
                While dbReader.Read

                    ' NENDO is converted to Date so that both inner queries can match it as the
                    ' same yyyy/MM/dd text literal.
                    Dim W年度 As Date = dbReader.Item("tb1_NENDO")

                    ' Cleared for each outer row so that the previous row's query text is not
                    ' carried over.
                    SQLSTR1 = ""
                    ' Each of the six aliases contributes ten columns, J0001 and J0011 to J0019,
                    ' named with its own tN_ prefix. The 60 resulting columns map one to one onto
                    ' JBUF slots 0 to 59.
                    SQLSTR1 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The comma list joins JISY08KF741 to itself six times. The WHERE clause below
                    ' restricts it to one row per alias.
                    SQLSTR1 &= " FROM JISY08KF741 As t1,JISY08KF741 As t2,JISY08KF741 As t3,JISY08KF741 As t4,JISY08KF741 As t5,JISY08KF741 As t6"

                    ' Every alias is tied to t1 on NENDO, TCD, HCD and KBN, so all six rows share
                    ' the key of the outer total row.
                    SQLSTR1 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND "
                    ' TCD and HCD come unquoted from the outer row, and KBN comes quoted as read.
                    ' This pins t1 to that total row's key.
                    SQLSTR1 &= " t1.NENDO='" & W年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbReader.Item("tb1_TCD") & " AND t1.HCD=" & dbReader.Item("tb1_HCD") & " AND t1.KBN   = '" & dbReader.Item("tb1_KBN") & "'"

                    ' The total row is DIV 1 (the outer query). These six self-joins take DIV 2 to
                    ' 7 for the same NENDO, TCD, HCD and KBN, one table alias per breakdown row.
                    ' They are inner joins, so if any one of the six DIV rows is missing, no row
                    ' comes back and every JBUF slot keeps its start value.
                    SQLSTR1 &= " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' Releases the reader left over from the previous outer row's J0151 query
                    ' before the variable is replaced.
                    If dbReader1 IsNot Nothing Then dbReader1.Dispose()
                    ' The join result is read at once into JBUF, because dbReader1 is replaced
                    ' again for the J0151 query.
                    dbReader1 = dbj.ExecuteSql2(SQLSTR1)

                    ' Indexes 0 to 60 exist, but only 0 to 59 are filled. An amount slot left
                    ' unfilled keeps "0" and is written as zero.
                    Dim JBUF() As String = New String(60) {}
                    ' The list skips positions 0 and 7 in each block of ten (slots 0, 7, 10, 17,
                    ' 20, 27 and so on). Those J0001 and J0017 slots therefore start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        JBUF(k) = "0"
                    Next

                    ' Only element 0 is used. It stays Nothing when JISY08F42 has no matching row
                    ' or its J0151 is NULL.
                    Dim T0151() As String = New String(1) {}       '(14)

                    ' HasRows guards the Read. Only the first joined row is copied, and with no
                    ' row every JBUF slot keeps its start value.
                    If dbReader1.HasRows() = True AndAlso dbReader1.Read() Then

                        ' Slot layout is (alias number - 1) * 10 + column position, where J0001 is
                        ' position 0 and J0011 to J0019 are positions 1 to 9. For example,
                        ' t3_J0015 lands in JBUF(25). Only the first joined row is read, and a
                        ' NULL column leaves its slot at its start value.
                        If Not IsDBNull(dbReader1.Item("t1_J0001")) Then JBUF(0) = dbReader1.Item("t1_J0001")
                        If Not IsDBNull(dbReader1.Item("t1_J0011")) Then JBUF(1) = dbReader1.Item("t1_J0011")
                        If Not IsDBNull(dbReader1.Item("t1_J0012")) Then JBUF(2) = dbReader1.Item("t1_J0012")
                        If Not IsDBNull(dbReader1.Item("t1_J0013")) Then JBUF(3) = dbReader1.Item("t1_J0013")
                        If Not IsDBNull(dbReader1.Item("t1_J0014")) Then JBUF(4) = dbReader1.Item("t1_J0014")
                        If Not IsDBNull(dbReader1.Item("t1_J0015")) Then JBUF(5) = dbReader1.Item("t1_J0015")
                        If Not IsDBNull(dbReader1.Item("t1_J0016")) Then JBUF(6) = dbReader1.Item("t1_J0016")
                        If Not IsDBNull(dbReader1.Item("t1_J0017")) Then JBUF(7) = dbReader1.Item("t1_J0017")
                        If Not IsDBNull(dbReader1.Item("t1_J0018")) Then JBUF(8) = dbReader1.Item("t1_J0018")
                        If Not IsDBNull(dbReader1.Item("t1_J0019")) Then JBUF(9) = dbReader1.Item("t1_J0019")

                        If Not IsDBNull(dbReader1.Item("t2_J0001")) Then JBUF(10) = dbReader1.Item("t2_J0001")
                        If Not IsDBNull(dbReader1.Item("t2_J0011")) Then JBUF(11) = dbReader1.Item("t2_J0011")
                        If Not IsDBNull(dbReader1.Item("t2_J0012")) Then JBUF(12) = dbReader1.Item("t2_J0012")
                        If Not IsDBNull(dbReader1.Item("t2_J0013")) Then JBUF(13) = dbReader1.Item("t2_J0013")
                        If Not IsDBNull(dbReader1.Item("t2_J0014")) Then JBUF(14) = dbReader1.Item("t2_J0014")
                        If Not IsDBNull(dbReader1.Item("t2_J0015")) Then JBUF(15) = dbReader1.Item("t2_J0015")
                        If Not IsDBNull(dbReader1.Item("t2_J0016")) Then JBUF(16) = dbReader1.Item("t2_J0016")
                        If Not IsDBNull(dbReader1.Item("t2_J0017")) Then JBUF(17) = dbReader1.Item("t2_J0017")
                        If Not IsDBNull(dbReader1.Item("t2_J0018")) Then JBUF(18) = dbReader1.Item("t2_J0018")
                        If Not IsDBNull(dbReader1.Item("t2_J0019")) Then JBUF(19) = dbReader1.Item("t2_J0019")

                        If Not IsDBNull(dbReader1.Item("t3_J0001")) Then JBUF(20) = dbReader1.Item("t3_J0001")
                        If Not IsDBNull(dbReader1.Item("t3_J0011")) Then JBUF(21) = dbReader1.Item("t3_J0011")
                        If Not IsDBNull(dbReader1.Item("t3_J0012")) Then JBUF(22) = dbReader1.Item("t3_J0012")
                        If Not IsDBNull(dbReader1.Item("t3_J0013")) Then JBUF(23) = dbReader1.Item("t3_J0013")
                        If Not IsDBNull(dbReader1.Item("t3_J0014")) Then JBUF(24) = dbReader1.Item("t3_J0014")
                        If Not IsDBNull(dbReader1.Item("t3_J0015")) Then JBUF(25) = dbReader1.Item("t3_J0015")
                        If Not IsDBNull(dbReader1.Item("t3_J0016")) Then JBUF(26) = dbReader1.Item("t3_J0016")
                        If Not IsDBNull(dbReader1.Item("t3_J0017")) Then JBUF(27) = dbReader1.Item("t3_J0017")
                        If Not IsDBNull(dbReader1.Item("t3_J0018")) Then JBUF(28) = dbReader1.Item("t3_J0018")
                        If Not IsDBNull(dbReader1.Item("t3_J0019")) Then JBUF(29) = dbReader1.Item("t3_J0019")

                        If Not IsDBNull(dbReader1.Item("t4_J0001")) Then JBUF(30) = dbReader1.Item("t4_J0001")
                        If Not IsDBNull(dbReader1.Item("t4_J0011")) Then JBUF(31) = dbReader1.Item("t4_J0011")
                        If Not IsDBNull(dbReader1.Item("t4_J0012")) Then JBUF(32) = dbReader1.Item("t4_J0012")
                        If Not IsDBNull(dbReader1.Item("t4_J0013")) Then JBUF(33) = dbReader1.Item("t4_J0013")
                        If Not IsDBNull(dbReader1.Item("t4_J0014")) Then JBUF(34) = dbReader1.Item("t4_J0014")
                        If Not IsDBNull(dbReader1.Item("t4_J0015")) Then JBUF(35) = dbReader1.Item("t4_J0015")
                        If Not IsDBNull(dbReader1.Item("t4_J0016")) Then JBUF(36) = dbReader1.Item("t4_J0016")
                        If Not IsDBNull(dbReader1.Item("t4_J0017")) Then JBUF(37) = dbReader1.Item("t4_J0017")
                        If Not IsDBNull(dbReader1.Item("t4_J0018")) Then JBUF(38) = dbReader1.Item("t4_J0018")
                        If Not IsDBNull(dbReader1.Item("t4_J0019")) Then JBUF(39) = dbReader1.Item("t4_J0019")

                        If Not IsDBNull(dbReader1.Item("t5_J0001")) Then JBUF(40) = dbReader1.Item("t5_J0001")
                        If Not IsDBNull(dbReader1.Item("t5_J0011")) Then JBUF(41) = dbReader1.Item("t5_J0011")
                        If Not IsDBNull(dbReader1.Item("t5_J0012")) Then JBUF(42) = dbReader1.Item("t5_J0012")
                        If Not IsDBNull(dbReader1.Item("t5_J0013")) Then JBUF(43) = dbReader1.Item("t5_J0013")
                        If Not IsDBNull(dbReader1.Item("t5_J0014")) Then JBUF(44) = dbReader1.Item("t5_J0014")
                        If Not IsDBNull(dbReader1.Item("t5_J0015")) Then JBUF(45) = dbReader1.Item("t5_J0015")
                        If Not IsDBNull(dbReader1.Item("t5_J0016")) Then JBUF(46) = dbReader1.Item("t5_J0016")
                        If Not IsDBNull(dbReader1.Item("t5_J0017")) Then JBUF(47) = dbReader1.Item("t5_J0017")
                        If Not IsDBNull(dbReader1.Item("t5_J0018")) Then JBUF(48) = dbReader1.Item("t5_J0018")
                        If Not IsDBNull(dbReader1.Item("t5_J0019")) Then JBUF(49) = dbReader1.Item("t5_J0019")

                        If Not IsDBNull(dbReader1.Item("t6_J0001")) Then JBUF(50) = dbReader1.Item("t6_J0001")
                        If Not IsDBNull(dbReader1.Item("t6_J0011")) Then JBUF(51) = dbReader1.Item("t6_J0011")
                        If Not IsDBNull(dbReader1.Item("t6_J0012")) Then JBUF(52) = dbReader1.Item("t6_J0012")
                        If Not IsDBNull(dbReader1.Item("t6_J0013")) Then JBUF(53) = dbReader1.Item("t6_J0013")
                        If Not IsDBNull(dbReader1.Item("t6_J0014")) Then JBUF(54) = dbReader1.Item("t6_J0014")
                        If Not IsDBNull(dbReader1.Item("t6_J0015")) Then JBUF(55) = dbReader1.Item("t6_J0015")
                        If Not IsDBNull(dbReader1.Item("t6_J0016")) Then JBUF(56) = dbReader1.Item("t6_J0016")
                        If Not IsDBNull(dbReader1.Item("t6_J0017")) Then JBUF(57) = dbReader1.Item("t6_J0017")
                        If Not IsDBNull(dbReader1.Item("t6_J0018")) Then JBUF(58) = dbReader1.Item("t6_J0018")
                        If Not IsDBNull(dbReader1.Item("t6_J0019")) Then JBUF(59) = dbReader1.Item("t6_J0019")
                    End If

                    ' JBUF is fully copied by this point, so the reader that held the join can be
                    ' given up.
                    SQLSTR1 = ""

                    ' The second lookup fetches the single value that ends up in slot 140.
                    SQLSTR1 &= "SELECT t1.J0151 As t1_J0151"
                    SQLSTR1 &= " FROM JISY08F42 As t1"
                    ' This lookup matches on NENDO, TCD and HCD only, without KBN or DIV. Total
                    ' rows that differ only in KBN therefore get the same J0151 value.
                    SQLSTR1 &= " WHERE " & " t1.NENDO='" & W年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbReader.Item("tb1_TCD") & " AND t1.HCD=" & dbReader.Item("tb1_HCD")

                    ' Releases the join reader before the J0151 query reuses dbReader1.
                    If dbReader1 IsNot Nothing Then dbReader1.Dispose()
                    dbReader1 = dbj.ExecuteSql2(SQLSTR1)

                    ' Only the first row is read. With none, T0151(0) stays Nothing.
                    If dbReader1.HasRows() = True AndAlso dbReader1.Read() Then

                        ' A NULL J0151 is skipped, so T0151(0) keeps Nothing.
                        If Not IsDBNull(dbReader1.Item("t1_J0151")) Then T0151(0) = dbReader1.Item("t1_J0151")
                    End If


                    ' Feeds slot 140, which is formatted after the scaling by 100000000 described
                    ' below.
                    Dim LBUF150 As String = T0151(0)        '最大入院患者延日数（2～7、9～14） 

                    ' The LBUF locals ending in 0 are the position-0 (J0001) values of each alias.
                    ' They become the space-padded text slots 48 to 53, one per alias, so LBUF30
                    ' (alias t4) lands in slot 51.
                    Dim LBUF0 As String = JBUF(0)          '医科入院患者数（2～7、9～14）              
                    Dim LBUF10 As String = JBUF(10)        '歯科入院患者数（2～7、9～14）              
                    Dim LBUF20 As String = JBUF(20)        '薬剤入院患者数（2～7、9～14）              
                    Dim LBUF30 As String = JBUF(30)        '訪問看護入院患者数（2～7、9～14）              
                    Dim LBUF40 As String = JBUF(40)        '居宅療養管理指導入院患者数（2～7、9～14）              
                    Dim LBUF50 As String = JBUF(50)        '訪問看護療養費入院患者数（2～7、9～14）              

                    ' Amount positions 1 to 9 of alias block n map to JISYFDW slot 86 + n*9 +
                    ' position - 1. For example, LBUF21 (block 2, position 1) goes to 86 + 18 + 0
                    ' = 104.
                    Dim LBUF1 As String = JBUF(1)          '医科入院医療費(10～60)
                    Dim LBUF11 As String = JBUF(11)        '歯科入院医療費(10～60)
                    Dim LBUF21 As String = JBUF(21)        '薬剤入院医療費(10～60)
                    Dim LBUF31 As String = JBUF(31)        '訪問看護入院医療費(10～60)
                    Dim LBUF41 As String = JBUF(41)        '居宅療養管理指導入院医療費(10～60)
                    Dim LBUF51 As String = JBUF(51)        '訪問看護療養費入院医療費(10～60)

                    Dim LBUF2 As String = JBUF(2)          '医科入院食事療養費(10～60)
                    Dim LBUF12 As String = JBUF(12)        '歯科入院食事療養費(10～60)
                    Dim LBUF22 As String = JBUF(22)        '薬剤入院食事療養費(10～60)
                    Dim LBUF32 As String = JBUF(32)        '訪問看護入院食事療養費(10～60)
                    Dim LBUF42 As String = JBUF(42)        '居宅療養管理指導入院食事療養費(10～60)
                    Dim LBUF52 As String = JBUF(52)        '訪問看護療養費入院食事療養費(10～60)

                    Dim LBUF3 As String = JBUF(3)          '医科入院生活療養費(10～60)
                    Dim LBUF13 As String = JBUF(13)        '歯科入院生活療養費(10～60)
                    Dim LBUF23 As String = JBUF(23)        '薬剤入院生活療養費(10～60)
                    Dim LBUF33 As String = JBUF(33)        '訪問看護入院生活療養費(10～60)
                    Dim LBUF43 As String = JBUF(43)        '居宅療養管理指導入院生活療養費(10～60)
                    Dim LBUF53 As String = JBUF(53)        '訪問看護療養費入院生活療養費(10～60)

                    Dim LBUF4 As String = JBUF(4)          '医科入院標準負担額(10～60)
                    Dim LBUF14 As String = JBUF(14)        '歯科入院標準負担額(10～60)
                    Dim LBUF24 As String = JBUF(24)        '薬剤入院標準負担額(10～60)
                    Dim LBUF34 As String = JBUF(34)        '訪問看護入院標準負担額(10～60)
                    Dim LBUF44 As String = JBUF(44)        '居宅療養管理指導入院標準負担額(10～60)
                    Dim LBUF54 As String = JBUF(54)        '訪問看護療養費入院標準負担額(10～60)

                    Dim LBUF5 As String = JBUF(5)          '医科入院生活療養標準負担額(10～60)
                    Dim LBUF15 As String = JBUF(15)        '歯科入院生活療養標準負担額(10～60)
                    Dim LBUF25 As String = JBUF(25)        '薬剤入院生活療養標準負担額(10～60)
                    Dim LBUF35 As String = JBUF(35)        '訪問看護入院生活療養標準負担額(10～60)
                    Dim LBUF45 As String = JBUF(45)        '居宅療養管理指導入院生活療養標準負担額(10～60)
                    Dim LBUF55 As String = JBUF(55)        '訪問看護療養費入院生活療養標準負担額(10～60)

                    Dim LBUF6 As String = JBUF(6)          '医科入院医学管理等(10～60)
                    Dim LBUF16 As String = JBUF(16)        '歯科入院医学管理等(10～60)
                    Dim LBUF26 As String = JBUF(26)        '薬剤入院医学管理等(10～60)
                    Dim LBUF36 As String = JBUF(36)        '訪問看護入院医学管理等(10～60)
                    Dim LBUF46 As String = JBUF(46)        '居宅療養管理指導入院医学管理等(10～60)
                    Dim LBUF56 As String = JBUF(56)        '訪問看護療養費入院医学管理等(10～60)

                    ' Position 7 of each block (J0017) is the one value per line that is
                    ' multiplied by 100000 before formatting.
                    Dim LBUF7 As String = JBUF(7)          '医科人工腎臓数(10～60)
                    Dim LBUF17 As String = JBUF(17)        '歯科人工腎臓数(10～60)
                    Dim LBUF27 As String = JBUF(27)        '薬剤人工腎臓数(10～60)
                    Dim LBUF37 As String = JBUF(37)        '訪問看護人工腎臓数(10～60)
                    Dim LBUF47 As String = JBUF(47)        '居宅療養管理指導人工腎臓数(10～60)
                    Dim LBUF57 As String = JBUF(57)        '訪問看護療養費人工腎臓数(10～60)

                    Dim LBUF8 As String = JBUF(8)          '医科人工腎臓患者延日数(10～60)
                    Dim LBUF18 As String = JBUF(18)        '歯科人工腎臓患者延日数(10～60)
                    Dim LBUF28 As String = JBUF(28)        '薬剤人工腎臓患者延日数(10～60)
                    Dim LBUF38 As String = JBUF(38)        '訪問看護人工腎臓患者延日数(10～60)
                    Dim LBUF48 As String = JBUF(48)        '居宅療養管理指導人工腎臓患者延日数(10～60)
                    Dim LBUF58 As String = JBUF(58)        '訪問看護療養費人工腎臓患者延日数(10～60)

                    Dim LBUF9 As String = JBUF(9)          '医科人工腎臓件数(10～60)
                    Dim LBUF19 As String = JBUF(19)        '歯科人工腎臓件数(10～60)
                    Dim LBUF29 As String = JBUF(29)        '薬剤人工腎臓件数(10～60)
                    Dim LBUF39 As String = JBUF(39)        '訪問看護人工腎臓件数(10～60)
                    Dim LBUF49 As String = JBUF(49)        '居宅療養管理指導人工腎臓件数(10～60)
                    Dim LBUF59 As String = JBUF(59)        '訪問看護療養費人工腎臓件数(10～60)

                    ' One record is added for each outer row, whether or not the inner queries
                    ' found rows.
                    OUTCNT += 1
                    ' Preserve keeps the records already written while the record dimension grows
                    ' by one. The array is reallocated and copied on every row.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The NENDO value is parsed from its text form and cut to a two-digit year, so
                    ' a 2019 year gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader.Item("tb1_NENDO")).ToString("yy")                                                              'データ区分     2017/03/17　データ区分２２表記
                    ' Val then the "00" format zero-pads to two digits, so 1 gives "01". Wider
                    ' values keep all their digits.
                    JISYFDW(1, OUTCNT) = Val(dbReader.Item("tb1_TCD")).ToString("00")                                                                       '都道府県番号   2017/03/17　データ区分２２表記
                    ' Zero-padded to three digits, so 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(dbReader.Item("tb1_HCD")).ToString("000")                                                                      '保険者番号     2017/03/17　データ区分２２表記
                    ' Every record produced here carries table number "01".
                    JISYFDW(3, OUTCNT) = "01"                                                                                                               '表番号
                    ' Stamped with the run date as yyMMdd, read fresh for each record.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                                                                      '利用日付
                    ' Refer2 is given the table, the column DIV and a condition on HCD and TCD.
                    ' Its result is passed through Val and the "0" format, so text with no leading
                    ' digits gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader.Item("tb1_HCD") & " and TCD=" & dbReader.Item("tb1_TCD"))).ToString("0")                                  '保険者種別     2017/03/17　データ区分２２表記
                    ' Slot 140, on the line below, uses the maximum-stay value scaled by
                    ' 100000000, keeping eight fractional digits. For example, 3.5 becomes
                    ' "0000350000000". A Nothing LBUF150 is read as 0 by the multiplication. The
                    ' count slots 47 to 53 are padded on the right with spaces to length 10 as
                    ' measured by modString.LenB. A value already 10 or longer is kept whole, not
                    ' cut.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                                                                '帳票

                    '◆最大入院月数
                    JISYFDW(140, OUTCNT) = If(LBUF150 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF150 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF150 * 100000000)).ToString("000000000000"))

                    '##１行目：入院合計

                    '### 変換処理
                    JISYFDW(47, OUTCNT) = If(modString.LenB(dbReader.Item("tb1_J0001")) < 10, dbReader.Item("tb1_J0001") & New String(" ", 10 - modString.LenB(dbReader.Item("tb1_J0001"))), dbReader.Item("tb1_J0001"))  '医科入院患者数（2～7、9～14）            
                    ' Amount format: one sign character ("0" for zero or more, "-" for negative)
                    ' followed by the absolute value as at least 12 digits. For example, 1234
                    ' gives "0000000001234" and -1234 gives "-000000001234". Any fraction is
                    ' rounded by the format, and values over 12 digits keep every digit, which
                    ' makes the field longer.
                    JISYFDW(77, OUTCNT) = If(dbReader.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0011"))).ToString("000000000000"))  '医科入院医療費(10～60)
                    JISYFDW(78, OUTCNT) = If(dbReader.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0012"))).ToString("000000000000"))  '医科入院食事療養費(10～60)
                    JISYFDW(79, OUTCNT) = If(dbReader.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0013"))).ToString("000000000000"))  '医科入院生活療養費(10～60)
                    JISYFDW(80, OUTCNT) = If(dbReader.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0014"))).ToString("000000000000"))  '医科入院標準負担額(10～60)
                    JISYFDW(81, OUTCNT) = If(dbReader.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0015"))).ToString("000000000000"))  '医科入院生活療養標準負担額(10～60)
                    JISYFDW(82, OUTCNT) = If(dbReader.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0016"))).ToString("000000000000"))  '医科入院医学管理等(10～60)
                    ' J0017 is scaled by 100000 before formatting, keeping five fractional digits.
                    ' For example, 1.25 becomes 125000, written as "0000000125000".
                    JISYFDW(83, OUTCNT) = If(dbReader.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0017") * 100000)).ToString("000000000000"))  '医科人工腎臓数(10～60)
                    JISYFDW(84, OUTCNT) = If(dbReader.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0018"))).ToString("000000000000"))  '医科人工腎臓患者延日数(10～60)
                    JISYFDW(85, OUTCNT) = If(dbReader.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader.Item("tb1_J0019"))).ToString("000000000000"))  '医科人工腎臓件数(10～60)

                    '##２行目：保険医療
                    '### 変換処理
                    JISYFDW(48, OUTCNT) = If(modString.LenB(LBUF0) < 10, LBUF0 & New String(" ", 10 - modString.LenB(LBUF0)), LBUF0)  '医科入院患者数（2～7、9～14）            
                    ' The LBUF values are text, so the >= 0 test converts them to numbers at run
                    ' time, and Decimal.Parse reads the same text. For example, "-500" gives
                    ' "-000000000500". A Nothing slot counts as 0 in the comparison.
                    JISYFDW(86, OUTCNT) = If(LBUF1 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF1)).ToString("000000000000"))  '医科入院医療費(10～60)
                    JISYFDW(87, OUTCNT) = If(LBUF2 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF2)).ToString("000000000000"))  '医科入院食事療養費(10～60)
                    JISYFDW(88, OUTCNT) = If(LBUF3 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF3)).ToString("000000000000"))  '医科入院生活療養費(10～60)
                    JISYFDW(89, OUTCNT) = If(LBUF4 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF4)).ToString("000000000000"))  '医科入院標準負担額(10～60)
                    JISYFDW(90, OUTCNT) = If(LBUF5 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF5)).ToString("000000000000"))  '医科入院生活療養標準負担額(10～60)
                    JISYFDW(91, OUTCNT) = If(LBUF6 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF6)).ToString("000000000000"))  '医科入院医学管理等(10～60)
                    ' Same scaling by 100000 as slot 83, applied here to the alias t1 breakdown
                    ' row.
                    JISYFDW(92, OUTCNT) = If(LBUF7 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF7 * 100000)).ToString("000000000000"))  '医科人工腎臓数(10～60)
                    JISYFDW(93, OUTCNT) = If(LBUF8 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF8)).ToString("000000000000"))  '医科人工腎臓患者延日数(10～60)
                    JISYFDW(94, OUTCNT) = If(LBUF9 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF9)).ToString("000000000000"))  '医科人工腎臓件数(10～60)

                    '##３行目：生保単独
                    '### 変換処理
                    JISYFDW(49, OUTCNT) = If(modString.LenB(LBUF10) < 10, LBUF10 & New String(" ", 10 - modString.LenB(LBUF10)), LBUF10)  '歯科入院患者数（2～7、9～14）            
                    ' The alias t2 block starts at slot 95, nine slots after the alias t1 block at
                    ' 86.
                    JISYFDW(95, OUTCNT) = If(LBUF11 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF11)).ToString("000000000000"))  '歯科入院医療費(10～60)
                    JISYFDW(96, OUTCNT) = If(LBUF12 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF12)).ToString("000000000000"))  '歯科入院食事療養費(10～60)
                    JISYFDW(97, OUTCNT) = If(LBUF13 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF13)).ToString("000000000000"))  '歯科入院生活療養費(10～60)
                    JISYFDW(98, OUTCNT) = If(LBUF14 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF14)).ToString("000000000000"))  '歯科入院標準負担額(10～60)
                    JISYFDW(99, OUTCNT) = If(LBUF15 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF15)).ToString("000000000000"))  '歯科入院生活療養標準負担額(10～60)
                    JISYFDW(100, OUTCNT) = If(LBUF16 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF16)).ToString("000000000000"))  '歯科入院医学管理等(10～60)
                    ' The J0017 value of alias t2 is scaled by 100000, like every other position-7
                    ' value.
                    JISYFDW(101, OUTCNT) = If(LBUF17 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF17 * 100000)).ToString("000000000000"))  '歯科人工腎臓数(10～60)
                    JISYFDW(102, OUTCNT) = If(LBUF18 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF18)).ToString("000000000000"))  '歯科人工腎臓患者延日数(10～60)
                    JISYFDW(103, OUTCNT) = If(LBUF19 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF19)).ToString("000000000000"))  '歯科人工腎臓件数(10～60)

                    '##4行目：生保一部負担
                    '### 変換処理
                    JISYFDW(50, OUTCNT) = If(modString.LenB(LBUF20) < 10, LBUF20 & New String(" ", 10 - modString.LenB(LBUF20)), LBUF20)  '薬剤入院患者数（2～7、9～14）            
                    ' The alias t3 amounts occupy slots 104 to 112.
                    JISYFDW(104, OUTCNT) = If(LBUF21 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF21)).ToString("000000000000"))  '薬剤入院医療費(10～60)
                    JISYFDW(105, OUTCNT) = If(LBUF22 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF22)).ToString("000000000000"))  '薬剤入院食事療養費(10～60)
                    JISYFDW(106, OUTCNT) = If(LBUF23 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF23)).ToString("000000000000"))  '薬剤入院生活療養費(10～60)
                    JISYFDW(107, OUTCNT) = If(LBUF24 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF24)).ToString("000000000000"))  '薬剤入院標準負担額(10～60)
                    JISYFDW(108, OUTCNT) = If(LBUF25 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF25)).ToString("000000000000"))  '薬剤入院生活療養標準負担額(10～60)
                    JISYFDW(109, OUTCNT) = If(LBUF26 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF26)).ToString("000000000000"))  '薬剤入院医学管理等(10～60)
                    ' Position 7 of alias t3 is scaled the same way as the other position-7
                    ' values.
                    JISYFDW(110, OUTCNT) = If(LBUF27 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF27 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF27 * 100000)).ToString("000000000000"))  '薬剤人工腎臓数(10～60)
                    JISYFDW(111, OUTCNT) = If(LBUF28 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF28)).ToString("000000000000"))  '薬剤人工腎臓患者延日数(10～60)
                    JISYFDW(112, OUTCNT) = If(LBUF29 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF29)).ToString("000000000000"))  '薬剤人工腎臓件数(10～60)

                    '##5行目：生活保護
                    '### 変換処理
                    JISYFDW(51, OUTCNT) = If(modString.LenB(LBUF30) < 10, LBUF30 & New String(" ", 10 - modString.LenB(LBUF30)), LBUF30)  '訪問看護入院患者数（2～7、9～14）            
                    ' The alias t4 amounts occupy slots 113 to 121, and their count went to slot
                    ' 51.
                    JISYFDW(113, OUTCNT) = If(LBUF31 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF31)).ToString("000000000000"))  '訪問看護入院医療費(10～60)
                    JISYFDW(114, OUTCNT) = If(LBUF32 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF32)).ToString("000000000000"))  '訪問看護入院食事療養費(10～60)
                    JISYFDW(115, OUTCNT) = If(LBUF33 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF33)).ToString("000000000000"))  '訪問看護入院生活療養費(10～60)
                    JISYFDW(116, OUTCNT) = If(LBUF34 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF34)).ToString("000000000000"))  '訪問看護入院標準負担額(10～60)
                    JISYFDW(117, OUTCNT) = If(LBUF35 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF35)).ToString("000000000000"))  '訪問看護入院生活療養標準負担額(10～60)
                    JISYFDW(118, OUTCNT) = If(LBUF36 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF36)).ToString("000000000000"))  '訪問看護入院医学管理等(10～60)
                    ' Position 7 of alias t4 is also scaled by 100000 before the 12-digit format.
                    JISYFDW(119, OUTCNT) = If(LBUF37 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF37 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF37 * 100000)).ToString("000000000000"))  '訪問看護人工腎臓数(10～60)
                    JISYFDW(120, OUTCNT) = If(LBUF38 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF38)).ToString("000000000000"))  '訪問看護人工腎臓患者延日数(10～60)
                    JISYFDW(121, OUTCNT) = If(LBUF39 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF39)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF39)).ToString("000000000000"))  '訪問看護人工腎臓件数(10～60)

                    '##6行目：家族療養
                    '### 変換処理
                    JISYFDW(52, OUTCNT) = If(modString.LenB(LBUF40) < 10, LBUF40 & New String(" ", 10 - modString.LenB(LBUF40)), LBUF40)  '居宅療養管理指導入院患者数（2～7、9～14）            
                    ' The alias t5 amounts occupy slots 122 to 130, and their count went to slot
                    ' 52.
                    JISYFDW(122, OUTCNT) = If(LBUF41 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF41)).ToString("000000000000"))  '居宅療養管理指導入院医療費(10～60)
                    JISYFDW(123, OUTCNT) = If(LBUF42 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF42)).ToString("000000000000"))  '居宅療養管理指導入院食事療養費(10～60)
                    JISYFDW(124, OUTCNT) = If(LBUF43 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF43)).ToString("000000000000"))  '居宅療養管理指導入院生活療養費(10～60)
                    JISYFDW(125, OUTCNT) = If(LBUF44 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF44)).ToString("000000000000"))  '居宅療養管理指導入院標準負担額(10～60)
                    JISYFDW(126, OUTCNT) = If(LBUF45 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF45)).ToString("000000000000"))  '居宅療養管理指導入院生活療養標準負担額(10～60)
                    JISYFDW(127, OUTCNT) = If(LBUF46 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF46)).ToString("000000000000"))  '居宅療養管理指導入院医学管理等(10～60)
                    ' Position 7 of alias t5 is scaled by 100000, like the lines above.
                    JISYFDW(128, OUTCNT) = If(LBUF47 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF47 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF47 * 100000)).ToString("000000000000"))  '居宅療養管理指導人工腎臓数(10～60)
                    JISYFDW(129, OUTCNT) = If(LBUF48 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF48)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF48)).ToString("000000000000"))  '居宅療養管理指導人工腎臓患者延日数(10～60)
                    JISYFDW(130, OUTCNT) = If(LBUF49 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF49)).ToString("000000000000"))  '居宅療養管理指導人工腎臓件数(10～60)

                    '##7行目：訪問看護療養費
                    '### 変換処理
                    JISYFDW(53, OUTCNT) = If(modString.LenB(LBUF50) < 10, LBUF50 & New String(" ", 10 - modString.LenB(LBUF50)), LBUF50)  '訪問看護療養費入院患者数（2～7、9～14）            
                    ' The alias t6 amounts occupy slots 131 to 139, and their count went to slot
                    ' 53.
                    JISYFDW(131, OUTCNT) = If(LBUF51 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF51)).ToString("000000000000"))  '訪問看護療養費入院医療費(10～60)
                    JISYFDW(132, OUTCNT) = If(LBUF52 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF52)).ToString("000000000000"))  '訪問看護療養費入院食事療養費(10～60)
                    JISYFDW(133, OUTCNT) = If(LBUF53 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF53)).ToString("000000000000"))  '訪問看護療養費入院生活療養費(10～60)
                    JISYFDW(134, OUTCNT) = If(LBUF54 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF54)).ToString("000000000000"))  '訪問看護療養費入院標準負担額(10～60)
                    JISYFDW(135, OUTCNT) = If(LBUF55 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF55)).ToString("000000000000"))  '訪問看護療養費入院生活療養標準負担額(10～60)
                    JISYFDW(136, OUTCNT) = If(LBUF56 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF56)).ToString("000000000000"))  '訪問看護療養費入院医学管理等(10～60)
                    ' Position 7 of alias t6 is the last value scaled by 100000.
                    JISYFDW(137, OUTCNT) = If(LBUF57 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF57 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF57 * 100000)).ToString("000000000000"))  '訪問看護療養費人工腎臓数(10～60)
                    JISYFDW(138, OUTCNT) = If(LBUF58 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF58)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF58)).ToString("000000000000"))  '訪問看護療養費人工腎臓患者延日数(10～60)
                    ' This is the last amount slot, just before slot 140. Slots 7 to 46, 54 to 76
                    ' and 141 to 200 are not assigned in this function.
                    JISYFDW(139, OUTCNT) = If(LBUF59 >= 0, "0" & Math.Abs(Decimal.Parse(LBUF59)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(LBUF59)).ToString("000000000000"))  '訪問看護療養費人工腎臓件数(10～60)

                End While

            End If

        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original exception as
            ' InnerException. The Finally block still disposes both readers before the exception
            ' leaves.
            Throw New Exception("DJOY070411F01 " & ex.Message, ex)
        Finally
            ' The inner reader is released first, then the outer one. Each is checked for Nothing
            ' because an error can occur before either is opened.
            If dbReader1 IsNot Nothing Then dbReader1.Dispose()
            ' dbReader is Nothing only when the outer query failed before returning a reader.
            If IsNothing(dbReader) = False Then
                dbReader.Dispose()
            End If
        End Try

        ' Reached only when the Try block completed without an exception, so True means JISYFDW
        ' holds records 0 to OUTCNT.
        DJOY070411F01 = True

    End Function

End Class
