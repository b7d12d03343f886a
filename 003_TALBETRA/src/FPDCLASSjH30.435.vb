' Turns the main records (DIV 53) of JISY08F121, selected by a year range, a prefecture code and
' an optional insurer code, into fixed-width text fields. Each record is appended as one column of
' the shared two-dimensional JISYFDW array, and the shared OUTCNT counter is advanced for it. For
' each main record, a second query fetches the six sub-records of the same NENDO, TCD and HCD.
' Their values pass through the jho slot array into fixed field positions after the main record's
' own fields. Numbers become a sign character plus twelve zero-padded digits, and J0001 texts are
' space-padded to ten as counted by LenB. Rows accumulate across calls, since nothing in this
' method clears JISYFDW or OUTCNT.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Runs the main query, then runs the sub-record query once per main row, and writes one output
    ''' column per main row. The year bounds are compared with NENDO as quoted text. The prefecture
    ''' and insurer codes go through Val, so text such as "13a" is reduced to its leading number,
    ''' 13. An empty insurer code means every insurer of the prefecture.
    ''' </summary>
    Public Function DJOY07011F11( _
                            ByVal g開始年度 As String, _
                            ByVal g終了年度 As String, _
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                            ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                            ) As Boolean

        ' Main-record reader. It stays open while oReader2 is opened for each of its rows, so both
        ' readers are disposed in Finally however the method ends.
        Dim oReader1 As System.Data.Odbc.OdbcDataReader = Nothing
        ' Sub-record reader, reused for every main row. The reader from the previous row is
        ' disposed before it is replaced.
        Dim oReader2 As System.Data.Odbc.OdbcDataReader = Nothing

        ' strSQL holds the main query; strSQL2 is rebuilt from empty for each main row.
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        strSQL = ""
        ' Every selected column gets a tb1_ alias, and the reads below look the columns up by
        ' these aliases.
        strSQL &= "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        ' tb1_J0001 is the text later padded into field 47. J0011 to J0015 and J0017 to J0019
        ' (there is no J0016) become the eight numeric fields 77 to 84.
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"

        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "

        ' Only tb1 is in the FROM; the insurer and report masters are reached only through
        ' subqueries in the WHERE text.
        strSQL &= " from JISY08F121 As tb1 "

        ' An empty insurer code selects every insurer of the prefecture; any other value pins the
        ' query to one HCD. Both branches share the remaining filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted with each apostrophe doubled, so a bound containing one stays
            ' a single literal, and between includes both ends. A row passes only if its insurer
            ' exists in 保険者マスタ for the same prefecture, its 報告マスタ row has J_FPD equal to 1, and
            ' its HCD is not one of the fourteen codes 901 to 914. TCD is compared with a bare
            ' number, while the HCD exclusions compare with quoted strings.
            strSQL &= " where  " & _
                      "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                      "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                      "" & _
                      " and   tb1.DIV=53" & _
                      "" & _
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      "" & _
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                      " and   HCD=tb1.HCD)=1" & _
                      "" & _
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter with HCD pinned. Val turns the insurer code into a number, so " 7" and
            ' "007" both give HCD=7, and text without leading digits gives HCD=0.
            strSQL &= " where  " & _
                      "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                      "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                      "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                      "" & _
                      "   and   tb1.DIV=53" & _
                      "" & _
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      "" & _
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                      " and   HCD=tb1.HCD)=1" & _
                      "" & _
                      " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Set before the work starts. The Catch rethrows, so the end of the method is reached only
        ' after success, where the result becomes True.
        DJOY07011F11 = False

        Try

            ' The main result is read forward only. Each output column is fully built before the
            ' next Read moves on.
            oReader1 = dbj.ExecuteSql2(strSQL)

            ' With no matching main row the loop is skipped and nothing is appended, but the
            ' method still returns True.
            If oReader1.HasRows = True Then
                ' Each pass advances one row, and the loop stops once Read reports there are no
                ' more rows.
                Do Until oReader1.Read = False

                    ' NENDO must convert to DateTime here. It is then rendered as yyyy/MM/dd text
                    ' to match the sub-records' NENDO, which the second query compares as a quoted
                    ' literal.
                    Dim w_janen As DateTime = oReader1.Item("tb1_NENDO")
                    strSQL2 = ""
                    ' Sub-record query: six aliases of the same table, each giving the same nine J
                    ' columns. That is 54 columns in total, read into jho(0) to jho(53).
                    strSQL2 &= "SELECT "
                    strSQL2 &= "t1.J0001 As t1_J0001"
                    strSQL2 &= ",t1.J0011 As t1_J0011"
                    strSQL2 &= ",t1.J0012 As t1_J0012"
                    strSQL2 &= ",t1.J0013 As t1_J0013"
                    strSQL2 &= ",t1.J0014 As t1_J0014"
                    strSQL2 &= ",t1.J0015 As t1_J0015"
                    strSQL2 &= ",t1.J0017 As t1_J0017"
                    strSQL2 &= ",t1.J0018 As t1_J0018"
                    strSQL2 &= ",t1.J0019 As t1_J0019"
                    strSQL2 &= ",t2.J0001 As t2_J0001"
                    strSQL2 &= ",t2.J0011 As t2_J0011"
                    strSQL2 &= ",t2.J0012 As t2_J0012"
                    strSQL2 &= ",t2.J0013 As t2_J0013"
                    strSQL2 &= ",t2.J0014 As t2_J0014"
                    strSQL2 &= ",t2.J0015 As t2_J0015"
                    strSQL2 &= ",t2.J0017 As t2_J0017"
                    strSQL2 &= ",t2.J0018 As t2_J0018"
                    strSQL2 &= ",t2.J0019 As t2_J0019"
                    strSQL2 &= ",t3.J0001 As t3_J0001"
                    strSQL2 &= ",t3.J0011 As t3_J0011"
                    strSQL2 &= ",t3.J0012 As t3_J0012"
                    strSQL2 &= ",t3.J0013 As t3_J0013"
                    strSQL2 &= ",t3.J0014 As t3_J0014"
                    strSQL2 &= ",t3.J0015 As t3_J0015"
                    strSQL2 &= ",t3.J0017 As t3_J0017"
                    strSQL2 &= ",t3.J0018 As t3_J0018"
                    strSQL2 &= ",t3.J0019 As t3_J0019"
                    strSQL2 &= ",t4.J0001 As t4_J0001"
                    strSQL2 &= ",t4.J0011 As t4_J0011"
                    strSQL2 &= ",t4.J0012 As t4_J0012"
                    strSQL2 &= ",t4.J0013 As t4_J0013"
                    strSQL2 &= ",t4.J0014 As t4_J0014"
                    strSQL2 &= ",t4.J0015 As t4_J0015"
                    strSQL2 &= ",t4.J0017 As t4_J0017"
                    strSQL2 &= ",t4.J0018 As t4_J0018"
                    strSQL2 &= ",t4.J0019 As t4_J0019"
                    strSQL2 &= ",t5.J0001 As t5_J0001"
                    strSQL2 &= ",t5.J0011 As t5_J0011"
                    strSQL2 &= ",t5.J0012 As t5_J0012"
                    strSQL2 &= ",t5.J0013 As t5_J0013"
                    strSQL2 &= ",t5.J0014 As t5_J0014"
                    strSQL2 &= ",t5.J0015 As t5_J0015"
                    strSQL2 &= ",t5.J0017 As t5_J0017"
                    strSQL2 &= ",t5.J0018 As t5_J0018"
                    strSQL2 &= ",t5.J0019 As t5_J0019"
                    strSQL2 &= ",t6.J0001 As t6_J0001"
                    strSQL2 &= ",t6.J0011 As t6_J0011"
                    strSQL2 &= ",t6.J0012 As t6_J0012"
                    strSQL2 &= ",t6.J0013 As t6_J0013"
                    strSQL2 &= ",t6.J0014 As t6_J0014"
                    strSQL2 &= ",t6.J0015 As t6_J0015"
                    strSQL2 &= ",t6.J0017 As t6_J0017"
                    strSQL2 &= ",t6.J0018 As t6_J0018"
                    strSQL2 &= ",t6.J0019 As t6_J0019"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, so all six rows describe
                    ' the same main key.
                    strSQL2 &= " FROM JISY08F121 As t1,JISY08F121 As t2,JISY08F121 As t3,JISY08F121 As t4,JISY08F121 As t5,JISY08F121 As t6"
                    strSQL2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD"
                    ' The key comes from the current main row. TCD and HCD are inserted as read,
                    ' without quotes and without passing through Val.
                    strSQL2 &= " AND  t1.NENDO='" & w_janen.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & oReader1.Item("tb1_TCD") & " AND t1.HCD=" & oReader1.Item("tb1_HCD")
                    ' Each sub-record kind sits at a fixed DIV offset from the main record's 53,
                    ' from t1 at 54 (01+53) up to t6 at 59 (06+53). The join is inner, so all six
                    ' must exist for the same NENDO, TCD and HCD. If any one is missing, the query
                    ' returns no row and every jho slot keeps its start value.
                    strSQL2 &= " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"

                    ' Disposes the previous main row's sub-record reader before the new query
                    ' takes its place.
                    If oReader2 IsNot Nothing Then oReader2.Dispose()
                    oReader2 = dbj.ExecuteSql2(strSQL2)

                    ' Declares slots 0 to 54. A slot's index is 9 × (sub-record number − 1) plus
                    ' the column's place in the order J0001, J0011 to J0015, J0017 to J0019. For
                    ' example, t4_J0014 is 9 × 3 + 4 = 31.
                    Dim jho(54) As String
                    ' The 42 listed slots start as "0", so a missing row or a NULL column formats
                    ' as zero. The J0001 slots (0, 9, 18, 27, 36, 45) and J0017 slots (6, 15, 24,
                    ' 33, 42, 51) are not listed, and slot 54 is never read, so those start as
                    ' Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        jho(k) = "0"
                    Next

                    ' Only the first joined row is read; any further rows for the same key are
                    ' ignored.
                    If oReader2.HasRows = True AndAlso oReader2.Read() Then
                        ' A NULL column leaves its slot at its start value instead of storing DBNull.
                        If IsDBNull(oReader2.Item("t1_J0001")) = False Then
                            ' t1's columns fill slots 0 to 8, t2's fill 9 to 17, and so on up to
                            ' t6 in slots 45 to 53. Each value is stored as a String.
                            jho(0) = oReader2.Item("t1_J0001")
                        End If
                        If IsDBNull(oReader2.Item("t1_J0011")) = False Then
                            jho(1) = oReader2.Item("t1_J0011")
                        End If
                        If IsDBNull(oReader2.Item("t1_J0012")) = False Then
                            jho(2) = oReader2.Item("t1_J0012")
                        End If
                        If IsDBNull(oReader2.Item("t1_J0013")) = False Then
                            jho(3) = oReader2.Item("t1_J0013")
                        End If
                        If IsDBNull(oReader2.Item("t1_J0014")) = False Then
                            jho(4) = oReader2.Item("t1_J0014")
                        End If
                        If IsDBNull(oReader2.Item("t1_J0015")) = False Then
                            jho(5) = oReader2.Item("t1_J0015")
                        End If
                        If IsDBNull(oReader2.Item("t1_J0017")) = False Then
                            jho(6) = oReader2.Item("t1_J0017")
                        End If
                        If IsDBNull(oReader2.Item("t1_J0018")) = False Then
                            jho(7) = oReader2.Item("t1_J0018")
                        End If
                        If IsDBNull(oReader2.Item("t1_J0019")) = False Then
                            jho(8) = oReader2.Item("t1_J0019")
                        End If
                        ' t2 block, nine slots starting at 9.
                        If IsDBNull(oReader2.Item("t2_J0001")) = False Then
                            jho(9) = oReader2.Item("t2_J0001")
                        End If
                        If IsDBNull(oReader2.Item("t2_J0011")) = False Then
                            jho(10) = oReader2.Item("t2_J0011")
                        End If
                        If IsDBNull(oReader2.Item("t2_J0012")) = False Then
                            jho(11) = oReader2.Item("t2_J0012")
                        End If
                        If IsDBNull(oReader2.Item("t2_J0013")) = False Then
                            jho(12) = oReader2.Item("t2_J0013")
                        End If
                        If IsDBNull(oReader2.Item("t2_J0014")) = False Then
                            jho(13) = oReader2.Item("t2_J0014")
                        End If
                        If IsDBNull(oReader2.Item("t2_J0015")) = False Then
                            jho(14) = oReader2.Item("t2_J0015")
                        End If
                        If IsDBNull(oReader2.Item("t2_J0017")) = False Then
                            jho(15) = oReader2.Item("t2_J0017")
                        End If
                        If IsDBNull(oReader2.Item("t2_J0018")) = False Then
                            jho(16) = oReader2.Item("t2_J0018")
                        End If
                        If IsDBNull(oReader2.Item("t2_J0019")) = False Then
                            jho(17) = oReader2.Item("t2_J0019")
                        End If
                        ' t3 block, starting at slot 18.
                        If IsDBNull(oReader2.Item("t3_J0001")) = False Then
                            jho(18) = oReader2.Item("t3_J0001")
                        End If
                        If IsDBNull(oReader2.Item("t3_J0011")) = False Then
                            jho(19) = oReader2.Item("t3_J0011")
                        End If
                        If IsDBNull(oReader2.Item("t3_J0012")) = False Then
                            jho(20) = oReader2.Item("t3_J0012")
                        End If
                        If IsDBNull(oReader2.Item("t3_J0013")) = False Then
                            jho(21) = oReader2.Item("t3_J0013")
                        End If
                        If IsDBNull(oReader2.Item("t3_J0014")) = False Then
                            jho(22) = oReader2.Item("t3_J0014")
                        End If
                        If IsDBNull(oReader2.Item("t3_J0015")) = False Then
                            jho(23) = oReader2.Item("t3_J0015")
                        End If
                        If IsDBNull(oReader2.Item("t3_J0017")) = False Then
                            jho(24) = oReader2.Item("t3_J0017")
                        End If
                        If IsDBNull(oReader2.Item("t3_J0018")) = False Then
                            jho(25) = oReader2.Item("t3_J0018")
                        End If
                        If IsDBNull(oReader2.Item("t3_J0019")) = False Then
                            jho(26) = oReader2.Item("t3_J0019")
                        End If
                        ' t4 block, starting at slot 27.
                        If IsDBNull(oReader2.Item("t4_J0001")) = False Then
                            jho(27) = oReader2.Item("t4_J0001")
                        End If
                        If IsDBNull(oReader2.Item("t4_J0011")) = False Then
                            jho(28) = oReader2.Item("t4_J0011")
                        End If
                        If IsDBNull(oReader2.Item("t4_J0012")) = False Then
                            jho(29) = oReader2.Item("t4_J0012")
                        End If
                        If IsDBNull(oReader2.Item("t4_J0013")) = False Then
                            jho(30) = oReader2.Item("t4_J0013")
                        End If
                        If IsDBNull(oReader2.Item("t4_J0014")) = False Then
                            jho(31) = oReader2.Item("t4_J0014")
                        End If
                        If IsDBNull(oReader2.Item("t4_J0015")) = False Then
                            jho(32) = oReader2.Item("t4_J0015")
                        End If
                        If IsDBNull(oReader2.Item("t4_J0017")) = False Then
                            jho(33) = oReader2.Item("t4_J0017")
                        End If
                        If IsDBNull(oReader2.Item("t4_J0018")) = False Then
                            jho(34) = oReader2.Item("t4_J0018")
                        End If
                        If IsDBNull(oReader2.Item("t4_J0019")) = False Then
                            jho(35) = oReader2.Item("t4_J0019")
                        End If
                        ' t5 block, starting at slot 36.
                        If IsDBNull(oReader2.Item("t5_J0001")) = False Then
                            jho(36) = oReader2.Item("t5_J0001")
                        End If
                        If IsDBNull(oReader2.Item("t5_J0011")) = False Then
                            jho(37) = oReader2.Item("t5_J0011")
                        End If
                        If IsDBNull(oReader2.Item("t5_J0012")) = False Then
                            jho(38) = oReader2.Item("t5_J0012")
                        End If
                        If IsDBNull(oReader2.Item("t5_J0013")) = False Then
                            jho(39) = oReader2.Item("t5_J0013")
                        End If
                        If IsDBNull(oReader2.Item("t5_J0014")) = False Then
                            jho(40) = oReader2.Item("t5_J0014")
                        End If
                        If IsDBNull(oReader2.Item("t5_J0015")) = False Then
                            jho(41) = oReader2.Item("t5_J0015")
                        End If
                        If IsDBNull(oReader2.Item("t5_J0017")) = False Then
                            jho(42) = oReader2.Item("t5_J0017")
                        End If
                        If IsDBNull(oReader2.Item("t5_J0018")) = False Then
                            jho(43) = oReader2.Item("t5_J0018")
                        End If
                        If IsDBNull(oReader2.Item("t5_J0019")) = False Then
                            jho(44) = oReader2.Item("t5_J0019")
                        End If
                        ' t6 block, starting at slot 45 and ending at 53.
                        If IsDBNull(oReader2.Item("t6_J0001")) = False Then
                            jho(45) = oReader2.Item("t6_J0001")
                        End If
                        If IsDBNull(oReader2.Item("t6_J0011")) = False Then
                            jho(46) = oReader2.Item("t6_J0011")
                        End If
                        If IsDBNull(oReader2.Item("t6_J0012")) = False Then
                            jho(47) = oReader2.Item("t6_J0012")
                        End If
                        If IsDBNull(oReader2.Item("t6_J0013")) = False Then
                            jho(48) = oReader2.Item("t6_J0013")
                        End If
                        If IsDBNull(oReader2.Item("t6_J0014")) = False Then
                            jho(49) = oReader2.Item("t6_J0014")
                        End If
                        If IsDBNull(oReader2.Item("t6_J0015")) = False Then
                            jho(50) = oReader2.Item("t6_J0015")
                        End If
                        If IsDBNull(oReader2.Item("t6_J0017")) = False Then
                            jho(51) = oReader2.Item("t6_J0017")
                        End If
                        If IsDBNull(oReader2.Item("t6_J0018")) = False Then
                            jho(52) = oReader2.Item("t6_J0018")
                        End If
                        If IsDBNull(oReader2.Item("t6_J0019")) = False Then
                            jho(53) = oReader2.Item("t6_J0019")
                        End If

                    End If

                    ' Unpacks the slots into named locals. The middle part of each name is the
                    ' column, and the suffix _01 to _06 is the sub-record t1 to t6. For example,
                    ' jho_j0001_03 is slot 18.
                    Dim jho_j0001_01 As String = jho(0)
                    Dim jho_j0001_02 As String = jho(9)
                    Dim jho_j0001_03 As String = jho(18)
                    Dim jho_j0001_04 As String = jho(27)
                    Dim jho_j0001_05 As String = jho(36)
                    Dim jho_j0001_06 As String = jho(45)

                    ' The J0011 locals step through slots 1, 10, 19 and so on, nine apart, like
                    ' every other column.
                    Dim jho_j0011_01 As String = jho(1)
                    Dim jho_j0011_02 As String = jho(10)
                    Dim jho_j0011_03 As String = jho(19)
                    Dim jho_j0011_04 As String = jho(28)
                    Dim jho_j0011_05 As String = jho(37)
                    Dim jho_j0011_06 As String = jho(46)

                    Dim jho_j0012_01 As String = jho(2)
                    Dim jho_j0012_02 As String = jho(11)
                    Dim jho_j0012_03 As String = jho(20)
                    Dim jho_j0012_04 As String = jho(29)
                    Dim jho_j0012_05 As String = jho(38)
                    Dim jho_j0012_06 As String = jho(47)

                    Dim jho_j0013_01 As String = jho(3)
                    Dim jho_j0013_02 As String = jho(12)
                    Dim jho_j0013_03 As String = jho(21)
                    Dim jho_j0013_04 As String = jho(30)
                    Dim jho_j0013_05 As String = jho(39)
                    Dim jho_j0013_06 As String = jho(48)

                    Dim jho_j0014_01 As String = jho(4)
                    Dim jho_j0014_02 As String = jho(13)
                    Dim jho_j0014_03 As String = jho(22)
                    Dim jho_j0014_04 As String = jho(31)
                    Dim jho_j0014_05 As String = jho(40)
                    Dim jho_j0014_06 As String = jho(49)

                    Dim jho_j0015_01 As String = jho(5)
                    Dim jho_j0015_02 As String = jho(14)
                    Dim jho_j0015_03 As String = jho(23)
                    Dim jho_j0015_04 As String = jho(32)
                    Dim jho_j0015_05 As String = jho(41)
                    Dim jho_j0015_06 As String = jho(50)

                    Dim jho_j0017_01 As String = jho(6)
                    Dim jho_j0017_02 As String = jho(15)
                    Dim jho_j0017_03 As String = jho(24)
                    Dim jho_j0017_04 As String = jho(33)
                    Dim jho_j0017_05 As String = jho(42)
                    Dim jho_j0017_06 As String = jho(51)
                    Dim jho_j0018_01 As String = jho(7)
                    Dim jho_j0018_02 As String = jho(16)
                    Dim jho_j0018_03 As String = jho(25)
                    Dim jho_j0018_04 As String = jho(34)
                    Dim jho_j0018_05 As String = jho(43)
                    Dim jho_j0018_06 As String = jho(52)
                    Dim jho_j0019_01 As String = jho(8)
                    Dim jho_j0019_02 As String = jho(17)
                    Dim jho_j0019_03 As String = jho(26)
                    Dim jho_j0019_04 As String = jho(35)
                    Dim jho_j0019_05 As String = jho(44)
                    Dim jho_j0019_06 As String = jho(53)

                    ' Advances the shared counter before writing, so this main row occupies column
                    ' OUTCNT after the increment. If OUTCNT is 0 on entry, the first row lands in
                    ' column 1.
                    OUTCNT += 1
                    ' ReDim Preserve can change only the last bound, which is why the row number
                    ' is the second index. The 201 field slots per row stay fixed, and earlier
                    ' rows keep their values while the array grows by one column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Two-digit year of NENDO: a NENDO in a year ending in 19 becomes "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(oReader1.Item("tb1_NENDO")).ToString("yy")  '年度
                    ' Prefecture code with at least two digits: 5 becomes "05", and 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(oReader1.Item("tb1_TCD")).ToString("00")       '都道府県番号
                    ' Insurer code with at least three digits: 7 becomes "007".
                    JISYFDW(2, OUTCNT) = Val(oReader1.Item("tb1_HCD")).ToString("000")    '保険者番号
                    ' The same constant "11" is written for every row this method produces.
                    JISYFDW(3, OUTCNT) = "11"                                                   '作成区分
                    ' The creation date comes from the machine's current date, not from the data,
                    ' as six digits in yyMMdd form.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                     '作成年月日（西暦年の下2桁月日）
                    ' Looks up the insurer's DIV through Refer2, using a condition built from the
                    ' row's HCD and TCD. The result passes through Val and the "0" format, so a
                    ' numeric 3 writes "3" and a non-numeric result writes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & oReader1.Item("tb1_HCD") & " and TCD=" & oReader1.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. Fields 7 to 46, 54 to 76 and 133 to 200 are not set by
                    ' this method.
                    JISYFDW(6, OUTCNT) = (New String(" ", 84))

                    ' The main record's J0001 goes to field 47, padded on the right with spaces to
                    ' a LenB of 10. A value with LenB 4 gets six spaces. A value at 10 or more
                    ' passes through unchanged, so longer values are not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(oReader1.Item("tb1_J0001")) < 10, oReader1.Item("tb1_J0001") & New String(" ", 10 - LenB(oReader1.Item("tb1_J0001"))), oReader1.Item("tb1_J0001"))              '項目0101二次医療圏番号</項目>
                    ' Each numeric field is a sign ("0" for zero or positive, "-" for negative)
                    ' followed by the absolute value as 12 digits. So 123 gives "0000000000123"
                    ' and −45 gives "-000000000045". A value with more than twelve integer digits
                    ' widens the field rather than being cut.
                    JISYFDW(77, OUTCNT) = If(oReader1.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0011"))).ToString("000000000000"))        '項目0201病床機能報告数(高度急性期1-1)_A</項目>
                    JISYFDW(78, OUTCNT) = If(oReader1.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0012"))).ToString("000000000000"))        '項目0201病床機能報告数(急性期1-2)_A</項目>
                    JISYFDW(79, OUTCNT) = If(oReader1.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0013"))).ToString("000000000000"))        '項目0201病床機能報告数(回復期1-3)_A</項目>
                    JISYFDW(80, OUTCNT) = If(oReader1.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0014"))).ToString("000000000000"))        '項目0201病床機能報告数(慢性期病床1-4)_A</項目>
                    JISYFDW(81, OUTCNT) = If(oReader1.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0015"))).ToString("000000000000"))        '項目0201病床機能報告数(慢性期在宅型等1-5)_A</項目>
                    ' J0017 alone is scaled by 100000 before formatting, keeping five decimal
                    ' places as digits. For example, 0.25 becomes 25000, written "0000000025000".
                    JISYFDW(82, OUTCNT) = If(oReader1.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0017") * 100000)).ToString("000000000000"))        '項目0201病床機能報告数(高度急性期1-1)_B</項目>
                    JISYFDW(83, OUTCNT) = If(oReader1.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0018"))).ToString("000000000000"))        '項目0201病床機能報告数(急性期1-2)_B</項目>
                    JISYFDW(84, OUTCNT) = If(oReader1.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(oReader1.Item("tb1_J0019"))).ToString("000000000000"))        '項目0201病床機能報告数(回復期1-3)_B</項目>

                    ' Every sub-record follows one pattern: sub-record n (1 to 6) puts its J0001
                    ' in field 47 + n and its eight numbers in fields 77 + 8n to 84 + 8n, in the
                    ' same column order as the main record. t1 uses field 48 and fields 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(jho_j0001_01) < 10, jho_j0001_01 & New String(" ", 10 - LenB(jho_j0001_01)), jho_j0001_01)              '項目0301二次医療圏番号</項目>
                    ' The >= 0 test compares the slot's string with a number, so a slot still
                    ' holding the default "0" takes the first branch and writes thirteen zeros.
                    JISYFDW(85, OUTCNT) = If(jho_j0011_01 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0011_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0011_01)).ToString("000000000000"))        '項目0401病床機能報告数(高度急性期2-1)_A</項目>
                    JISYFDW(86, OUTCNT) = If(jho_j0012_01 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0012_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0012_01)).ToString("000000000000"))        '項目0401病床機能報告数(急性期2-2)_A</項目>
                    JISYFDW(87, OUTCNT) = If(jho_j0013_01 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0013_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0013_01)).ToString("000000000000"))        '項目0401病床機能報告数(回復期2-3)_A</項目>
                    JISYFDW(88, OUTCNT) = If(jho_j0014_01 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0014_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0014_01)).ToString("000000000000"))        '項目0401病床機能報告数(慢性期病床2-4)_A</項目>
                    JISYFDW(89, OUTCNT) = If(jho_j0015_01 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0015_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0015_01)).ToString("000000000000"))        '項目0401病床機能報告数(慢性期在宅型等2-5)_A</項目>
                    ' Each sub-record's J0017 is scaled by 100000 exactly as field 82 is.
                    JISYFDW(90, OUTCNT) = If(jho_j0017_01 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0017_01 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0017_01 * 100000)).ToString("000000000000"))        '項目0401病床機能報告数(高度急性期2-1)_B</項目>
                    JISYFDW(91, OUTCNT) = If(jho_j0018_01 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0018_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0018_01)).ToString("000000000000"))        '項目0401病床機能報告数(急性期2-2)_B</項目>
                    JISYFDW(92, OUTCNT) = If(jho_j0019_01 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0019_01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0019_01)).ToString("000000000000"))        '項目0401病床機能報告数(回復期2-3)_B</項目>

                    ' t2: field 49 and fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(jho_j0001_02) < 10, jho_j0001_02 & New String(" ", 10 - LenB(jho_j0001_02)), jho_j0001_02)              '項目0501二次医療圏番号</項目>
                    JISYFDW(93, OUTCNT) = If(jho_j0011_02 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0011_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0011_02)).ToString("000000000000"))        '項目0601病床機能報告数(高度急性期3-1)_A</項目>
                    JISYFDW(94, OUTCNT) = If(jho_j0012_02 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0012_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0012_02)).ToString("000000000000"))        '項目0601病床機能報告数(急性期3-2)_A</項目>
                    JISYFDW(95, OUTCNT) = If(jho_j0013_02 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0013_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0013_02)).ToString("000000000000"))        '項目0601病床機能報告数(回復期3-3)_A</項目>
                    JISYFDW(96, OUTCNT) = If(jho_j0014_02 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0014_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0014_02)).ToString("000000000000"))        '項目0601病床機能報告数(慢性期病床3-4)_A</項目>
                    JISYFDW(97, OUTCNT) = If(jho_j0015_02 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0015_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0015_02)).ToString("000000000000"))        '項目0601病床機能報告数(慢性期在宅型等3-5)_A</項目>
                    JISYFDW(98, OUTCNT) = If(jho_j0017_02 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0017_02 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0017_02 * 100000)).ToString("000000000000"))        '項目0601病床機能報告数(高度急性期3-1)_B</項目>
                    JISYFDW(99, OUTCNT) = If(jho_j0018_02 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0018_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0018_02)).ToString("000000000000"))        '項目0601病床機能報告数(急性期3-2)_B</項目>
                    JISYFDW(100, OUTCNT) = If(jho_j0019_02 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0019_02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0019_02)).ToString("000000000000"))        '項目0601病床機能報告数(回復期3-3)_B</項目>

                    ' t3: field 50 and fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(jho_j0001_03) < 10, jho_j0001_03 & New String(" ", 10 - LenB(jho_j0001_03)), jho_j0001_03)              '項目0701二次医療圏番号</項目>
                    JISYFDW(101, OUTCNT) = If(jho_j0011_03 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0011_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0011_03)).ToString("000000000000"))        '項目0801病床機能報告数(高度急性期4-1)_A</項目>
                    JISYFDW(102, OUTCNT) = If(jho_j0012_03 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0012_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0012_03)).ToString("000000000000"))        '項目0801病床機能報告数(急性期4-2)_A</項目>
                    JISYFDW(103, OUTCNT) = If(jho_j0013_03 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0013_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0013_03)).ToString("000000000000"))        '項目0801病床機能報告数(回復期4-3)_A</項目>
                    JISYFDW(104, OUTCNT) = If(jho_j0014_03 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0014_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0014_03)).ToString("000000000000"))        '項目0801病床機能報告数(慢性期病床4-4)_A</項目>
                    JISYFDW(105, OUTCNT) = If(jho_j0015_03 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0015_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0015_03)).ToString("000000000000"))        '項目0801病床機能報告数(慢性期在宅型等4-5)_A</項目>
                    JISYFDW(106, OUTCNT) = If(jho_j0017_03 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0017_03 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0017_03 * 100000)).ToString("000000000000"))        '項目0801病床機能報告数(高度急性期4-1)_B</項目>
                    JISYFDW(107, OUTCNT) = If(jho_j0018_03 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0018_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0018_03)).ToString("000000000000"))        '項目0801病床機能報告数(急性期4-2)_B</項目>
                    JISYFDW(108, OUTCNT) = If(jho_j0019_03 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0019_03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0019_03)).ToString("000000000000"))        '項目0801病床機能報告数(回復期4-3)_B</項目>

                    ' t4: field 51 and fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(jho_j0001_04) < 10, jho_j0001_04 & New String(" ", 10 - LenB(jho_j0001_04)), jho_j0001_04)              '項目0901二次医療圏番号</項目>
                    JISYFDW(109, OUTCNT) = If(jho_j0011_04 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0011_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0011_04)).ToString("000000000000"))        '項目1001病床機能報告数(高度急性期5-1)_A</項目>
                    JISYFDW(110, OUTCNT) = If(jho_j0012_04 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0012_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0012_04)).ToString("000000000000"))        '項目1001病床機能報告数(急性期5-2)_A</項目>
                    JISYFDW(111, OUTCNT) = If(jho_j0013_04 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0013_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0013_04)).ToString("000000000000"))        '項目1001病床機能報告数(回復期5-3)_A</項目>
                    JISYFDW(112, OUTCNT) = If(jho_j0014_04 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0014_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0014_04)).ToString("000000000000"))        '項目1001病床機能報告数(慢性期病床5-4)_A</項目>
                    JISYFDW(113, OUTCNT) = If(jho_j0015_04 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0015_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0015_04)).ToString("000000000000"))        '項目1001病床機能報告数(慢性期在宅型等5-5)_A</項目>
                    JISYFDW(114, OUTCNT) = If(jho_j0017_04 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0017_04 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0017_04 * 100000)).ToString("000000000000"))        '項目1001病床機能報告数(高度急性期5-1)_B</項目>
                    JISYFDW(115, OUTCNT) = If(jho_j0018_04 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0018_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0018_04)).ToString("000000000000"))        '項目1001病床機能報告数(急性期5-2)_B</項目>
                    JISYFDW(116, OUTCNT) = If(jho_j0019_04 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0019_04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0019_04)).ToString("000000000000"))        '項目1001病床機能報告数(回復期5-3)_B</項目>

                    ' t5: field 52 and fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(jho_j0001_05) < 10, jho_j0001_05 & New String(" ", 10 - LenB(jho_j0001_05)), jho_j0001_05)              '項目1101二次医療圏番号</項目>
                    JISYFDW(117, OUTCNT) = If(jho_j0011_05 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0011_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0011_05)).ToString("000000000000"))        '項目1201病床機能報告数(高度急性期6-1)_A</項目>
                    JISYFDW(118, OUTCNT) = If(jho_j0012_05 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0012_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0012_05)).ToString("000000000000"))        '項目1201病床機能報告数(急性期6-2)_A</項目>
                    JISYFDW(119, OUTCNT) = If(jho_j0013_05 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0013_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0013_05)).ToString("000000000000"))        '項目1201病床機能報告数(回復期6-3)_A</項目>
                    JISYFDW(120, OUTCNT) = If(jho_j0014_05 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0014_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0014_05)).ToString("000000000000"))        '項目1201病床機能報告数(慢性期病床6-4)_A</項目>
                    JISYFDW(121, OUTCNT) = If(jho_j0015_05 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0015_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0015_05)).ToString("000000000000"))        '項目1201病床機能報告数(慢性期在宅型等6-5)_A</項目>
                    JISYFDW(122, OUTCNT) = If(jho_j0017_05 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0017_05 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0017_05 * 100000)).ToString("000000000000"))        '項目1201病床機能報告数(高度急性期6-1)_B</項目>
                    JISYFDW(123, OUTCNT) = If(jho_j0018_05 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0018_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0018_05)).ToString("000000000000"))        '項目1201病床機能報告数(急性期6-2)_B</項目>
                    JISYFDW(124, OUTCNT) = If(jho_j0019_05 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0019_05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0019_05)).ToString("000000000000"))        '項目1201病床機能報告数(回復期6-3)_B</項目>
                    ' t6: field 53 and fields 125 to 132, the highest field this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(jho_j0001_06) < 10, jho_j0001_06 & New String(" ", 10 - LenB(jho_j0001_06)), jho_j0001_06)              '項目1301二次医療圏番号</項目>
                    JISYFDW(125, OUTCNT) = If(jho_j0011_06 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0011_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0011_06)).ToString("000000000000"))        '項目1401病床機能報告数(高度急性期7-1)_A</項目>
                    JISYFDW(126, OUTCNT) = If(jho_j0012_06 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0012_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0012_06)).ToString("000000000000"))        '項目1401病床機能報告数(急性期7-2)_A</項目>
                    JISYFDW(127, OUTCNT) = If(jho_j0013_06 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0013_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0013_06)).ToString("000000000000"))        '項目1401病床機能報告数(回復期7-3)_A</項目>
                    JISYFDW(128, OUTCNT) = If(jho_j0014_06 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0014_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0014_06)).ToString("000000000000"))        '項目1401病床機能報告数(慢性期病床7-4)_A</項目>
                    JISYFDW(129, OUTCNT) = If(jho_j0015_06 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0015_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0015_06)).ToString("000000000000"))        '項目1401病床機能報告数(慢性期在宅型等7-5)_A</項目>
                    JISYFDW(130, OUTCNT) = If(jho_j0017_06 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0017_06 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0017_06 * 100000)).ToString("000000000000"))        '項目1401病床機能報告数(高度急性期7-1)_B</項目>
                    JISYFDW(131, OUTCNT) = If(jho_j0018_06 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0018_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0018_06)).ToString("000000000000"))        '項目1401病床機能報告数(急性期7-2)_B</項目>
                    JISYFDW(132, OUTCNT) = If(jho_j0019_06 >= 0, "0" & Math.Abs(Decimal.Parse(jho_j0019_06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jho_j0019_06)).ToString("000000000000"))        '項目1401病床機能報告数(回復期7-3)_B</項目>

                Loop

            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner one. Rows written before the failure stay in JISYFDW, and OUTCNT keeps its
            ' count.
            Throw New Exception("DJOY07011F11 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. oReader2 is closed before oReader1, the reverse of
            ' the order they were opened.
            If oReader2 IsNot Nothing Then oReader2.Dispose()
            If oReader1 IsNot Nothing Then
                oReader1.Dispose()
            End If
        End Try

        ' Reached only after every main row has been written without an exception.
        DJOY07011F11 = True

    End Function

End Class
