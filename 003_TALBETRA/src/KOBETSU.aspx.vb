' Builds fixed-width output rows from table JISY09F21 for one prefecture and a range of years. One
' query selects the DIV 46 main rows. For each main row, a second query self-joins the same table
' to fetch its six companion rows, DIV 47 to 52, with the same NENDO, TCD and HCD. Every value is
' formatted into text and written as one new column of the two-dimensional array JISYFDW, whose
' column count is the shared counter OUTCNT. JISYFDW, OUTCNT and the query helper dbj live outside
' this method, and this method never resets them, so rows from successive calls accumulate.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True whenever it returns; any failure surfaces as an exception instead. The start
    ''' and end years are compared as quoted text against NENDO. The prefecture and insurer numbers
    ''' pass through Val before they enter the SQL.
    ''' </summary>
    Public Function DJOY08021F07(ByVal g開始年度 As String, ByVal g終了年度 As String _
                               , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Main-row reader. It stays open for the whole loop while the detail queries run.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        ' Detail reader. It is replaced on every pass of the loop and disposed both in the loop
        ' and in Finally.
        Dim mReader As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strMSQL As String = ""

        ' Select list for the DIV 46 main rows. J0001 feeds the No1 name field, and J0011 to J0015
        ' plus J0017 to J0019 feed its eight amounts; J0016 is not read from the main row. The
        ' reader below looks these columns up by their tb1_ aliases, so renaming an alias means
        ' changing those lookups too.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        ' NENDO, TCD and HCD are listed a second time under the same aliases. Both copies come
        ' from the same column, so either one a name lookup finds holds the same value.
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' Only one table is read here. The six companion rows come from this same table under
        ' other DIV values.
        strSQL = strSQL & " from " & "JISY09F21" & " As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; VB also treats Nothing
        ' as equal to "" here. Otherwise the query is pinned to one insurer. The two branches
        ' differ only in the added HCD test, so a change to any other condition must be made in
        ' both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' NENDO between start and end is inclusive at both ends, and each single quote in the
            ' bounds is doubled, so O'X becomes 'O''X'. Val keeps only the leading number: "13"
            ' and "13a" both give 13, and "" gives 0. A pair with no 報告マスタ row makes the subquery
            ' NULL and drops out, as does any J_FPD other than 1. HCD 901 to 914 are excluded by
            ' text comparison.
            strSQL = strSQL & " where " &
                             " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                           " " &
                           " and " &
                               "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString &
                           " " &
                           " and " &
                               "  tb1.DIV=46" &
                           " and " &
                               "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                           " and " &
                               "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                           " and " &
                               " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter plus one insurer. The insurer number goes through Val and is written
            ' unquoted, so "012" and "12" both produce HCD=12 in the SQL text, and text with no
            ' leading digits produces HCD=0.
            strSQL = strSQL & " where " &
                            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                          " " &
                          " and " &
                              "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString &
                           "  " &
                          " and " &
                              "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString).ToString &
                          "  " &
                          " and " &
                              "  tb1.DIV=46" &
                          " and " &
                               "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                          " and " &
                               "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                           " and " &
                               " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The only later assignment is the True at the end. The Catch rethrows, so a caller never
        ' receives this False.
        DJOY08021F07 = False

        Try
            ' The main reader stays open while the detail query runs for each of its rows.
            dbReader = dbj.ExecuteSql2(strSQL)

            ' With no matching rows, the loop is skipped and JISYFDW and OUTCNT stay unchanged.
            ' The method still returns True.
            If dbReader.HasRows = True Then

                ' Each main row yields exactly one new JISYFDW column, whether or not its detail
                ' query finds anything.
                While dbReader.Read

                    ' NENDO is converted to Date so it can be written into the detail query in a
                    ' fixed yyyy/MM/dd form. A value that cannot convert throws and ends the whole
                    ' run through the Catch.
                    Dim StrNENDO As Date = CType(dbReader("tb1_NENDO"), Date)

                    strMSQL = ""
                    ' Aliases t1 to t6 each return J0001 and J0011 to J0019, sixty columns in all.
                    ' The prefixes let the same column of different rows be told apart by name.
                    ' Unlike the main query, this one includes J0016.
                    strMSQL = strMSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six copies of JISY09F21 in one FROM list form a self-join. Each copy stands
                    ' for one DIV value, set further down.
                    strMSQL = strMSQL & " FROM JISY09F21 As t1,JISY09F21 As t2,JISY09F21 As t3,JISY09F21 As t4,JISY09F21 As t5,JISY09F21 As t6"
                    ' t2 to t6 must share NENDO, TCD and HCD with t1, and t1 is pinned to the
                    ' current main row. In the custom format, "/" is the current culture's date
                    ' separator, and month and day are zero-padded, so month 4, day 1 appears as
                    ' /04/01. TCD and HCD are copied from the reader unquoted.
                    strMSQL = strMSQL & _
                            " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" & _
                            " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" & _
                            " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" & _
                            " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" & _
                            " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" & _
                            " AND  t1.NENDO='" & StrNENDO.ToString("yyyy/MM/dd") & "'" & _
                            " AND t1.TCD=" & dbReader("tb1_TCD") & " AND t1.HCD=" & dbReader("tb1_HCD")
                    ' The text "01+46" reaches the database as written, and SQL adds it, so t1 to
                    ' t6 select DIV 47, 48, 49, 50, 51 and 52. These are inner joins, so a row
                    ' comes back only when all six DIV rows exist for that year, prefecture and
                    ' insurer. If any one is missing, the result is empty and every slot keeps its
                    ' start value.
                    strMSQL = strMSQL & _
                            " AND t1.DIV=" & "01+46" & " AND t2.DIV=" & "02+46" & " AND t3.DIV=" & "03+46" _
                          & " AND t4.DIV=" & "04+46" & " AND t5.DIV=" & "05+46" & " AND t6.DIV=" & "06+46"

                    ' The previous pass's detail reader is disposed before a new one is assigned,
                    ' so at most one is open at a time.
                    If mReader IsNot Nothing Then mReader.Dispose()
                    mReader = dbj.ExecuteSql2(strMSQL)
                    ' Declared inside the loop, so each main row starts with a new array, the
                    ' amount slots at "0", and no value carries over from the previous insurer.
                    ' Slot 10*(k-1)+j holds table tk, where j is 0 for J0001 and 1 to 9 for J0011
                    ' to J0019. Slot 60 is never filled.
                    Dim KOBUF(60) As String
                    ' Slots set to "0" are positions 1 to 5, 8 and 9 of each group of ten, that is
                    ' J0011 to J0015, J0018 and J0019 of t1 to t6. For example, 23 = 10*(3-1)+3 is
                    ' J0013 of t3. The name slots (0, 10 … 50) and the J0016 and J0017 slots (6,
                    ' 7, 16, 17 …) are not in this list.
                    For Each k As Integer In {1, 2, 3, 4, 5, 8, 9, 11, 12, 13, 14, 15, 18, 19, 21, 22, 23, 24, 25, 28, 29, 31, 32, 33, 34, 35, 38, 39, 41, 42, 43, 44, 45, 48, 49, 51, 52, 53, 54, 55, 58, 59}
                        KOBUF(k) = "0"
                    Next

                    ' With no detail row, all 60 slots keep their start values, and the amounts
                    ' below are written as zero.
                    If mReader.HasRows = True Then
                        ' Only the first detail row is used. Any further rows the join returns are
                        ' never read.
                        mReader.Read()

                        ' A null column leaves its slot at its start value.
                        If IsDBNull(mReader("t1_J0001")) = False Then
                            ' t1, which is DIV 47, fills slots 0 to 9: J0001 goes into 0, and
                            ' J0011 to J0019 go into 1 to 9. Each value is stored as a String, so
                            ' a numeric column becomes its text form.
                            KOBUF(0) = mReader("t1_J0001")
                        End If
                        If IsDBNull(mReader("t1_J0011")) = False Then
                            KOBUF(1) = mReader("t1_J0011")
                        End If
                        If IsDBNull(mReader("t1_J0012")) = False Then
                            KOBUF(2) = mReader("t1_J0012")
                        End If
                        If IsDBNull(mReader("t1_J0013")) = False Then
                            KOBUF(3) = mReader("t1_J0013")
                        End If
                        If IsDBNull(mReader("t1_J0014")) = False Then
                            KOBUF(4) = mReader("t1_J0014")
                        End If
                        If IsDBNull(mReader("t1_J0015")) = False Then
                            KOBUF(5) = mReader("t1_J0015")
                        End If
                        If IsDBNull(mReader("t1_J0016")) = False Then
                            KOBUF(6) = mReader("t1_J0016")
                        End If
                        If IsDBNull(mReader("t1_J0017")) = False Then
                            KOBUF(7) = mReader("t1_J0017")
                        End If
                        If IsDBNull(mReader("t1_J0018")) = False Then
                            KOBUF(8) = mReader("t1_J0018")
                        End If
                        If IsDBNull(mReader("t1_J0019")) = False Then
                            KOBUF(9) = mReader("t1_J0019")
                        End If

                        ' t2, which is DIV 48, fills slots 10 to 19 in the same column order. For
                        ' example, t2_J0014 goes to 10+4 = 14.
                        If IsDBNull(mReader("t2_J0001")) = False Then
                            KOBUF(10) = mReader("t2_J0001")
                        End If
                        If IsDBNull(mReader("t2_J0011")) = False Then
                            KOBUF(11) = mReader("t2_J0011")
                        End If
                        If IsDBNull(mReader("t2_J0012")) = False Then
                            KOBUF(12) = mReader("t2_J0012")
                        End If
                        If IsDBNull(mReader("t2_J0013")) = False Then
                            KOBUF(13) = mReader("t2_J0013")
                        End If
                        If IsDBNull(mReader("t2_J0014")) = False Then
                            KOBUF(14) = mReader("t2_J0014")
                        End If
                        If IsDBNull(mReader("t2_J0015")) = False Then
                            KOBUF(15) = mReader("t2_J0015")
                        End If
                        If IsDBNull(mReader("t2_J0016")) = False Then
                            KOBUF(16) = mReader("t2_J0016")
                        End If
                        If IsDBNull(mReader("t2_J0017")) = False Then
                            KOBUF(17) = mReader("t2_J0017")
                        End If
                        If IsDBNull(mReader("t2_J0018")) = False Then
                            KOBUF(18) = mReader("t2_J0018")
                        End If
                        If IsDBNull(mReader("t2_J0019")) = False Then
                            KOBUF(19) = mReader("t2_J0019")
                        End If

                        ' t3, which is DIV 49, fills slots 20 to 29. For example, t3_J0011 lands
                        ' in 21.
                        If IsDBNull(mReader("t3_J0001")) = False Then
                            KOBUF(20) = mReader("t3_J0001")
                        End If
                        If IsDBNull(mReader("t3_J0011")) = False Then
                            KOBUF(21) = mReader("t3_J0011")
                        End If
                        If IsDBNull(mReader("t3_J0012")) = False Then
                            KOBUF(22) = mReader("t3_J0012")
                        End If
                        If IsDBNull(mReader("t3_J0013")) = False Then
                            KOBUF(23) = mReader("t3_J0013")
                        End If
                        If IsDBNull(mReader("t3_J0014")) = False Then
                            KOBUF(24) = mReader("t3_J0014")
                        End If
                        If IsDBNull(mReader("t3_J0015")) = False Then
                            KOBUF(25) = mReader("t3_J0015")
                        End If
                        If IsDBNull(mReader("t3_J0016")) = False Then
                            KOBUF(26) = mReader("t3_J0016")
                        End If
                        If IsDBNull(mReader("t3_J0017")) = False Then
                            KOBUF(27) = mReader("t3_J0017")
                        End If
                        If IsDBNull(mReader("t3_J0018")) = False Then
                            KOBUF(28) = mReader("t3_J0018")
                        End If
                        If IsDBNull(mReader("t3_J0019")) = False Then
                            KOBUF(29) = mReader("t3_J0019")
                        End If

                        ' t4, which is DIV 50, fills slots 30 to 39. For example, t4_J0019 lands
                        ' in 39.
                        If IsDBNull(mReader("t4_J0001")) = False Then
                            KOBUF(30) = mReader("t4_J0001")
                        End If
                        If IsDBNull(mReader("t4_J0011")) = False Then
                            KOBUF(31) = mReader("t4_J0011")
                        End If
                        If IsDBNull(mReader("t4_J0012")) = False Then
                            KOBUF(32) = mReader("t4_J0012")
                        End If
                        If IsDBNull(mReader("t4_J0013")) = False Then
                            KOBUF(33) = mReader("t4_J0013")
                        End If
                        If IsDBNull(mReader("t4_J0014")) = False Then
                            KOBUF(34) = mReader("t4_J0014")
                        End If
                        If IsDBNull(mReader("t4_J0015")) = False Then
                            KOBUF(35) = mReader("t4_J0015")
                        End If
                        If IsDBNull(mReader("t4_J0016")) = False Then
                            KOBUF(36) = mReader("t4_J0016")
                        End If
                        If IsDBNull(mReader("t4_J0017")) = False Then
                            KOBUF(37) = mReader("t4_J0017")
                        End If
                        If IsDBNull(mReader("t4_J0018")) = False Then
                            KOBUF(38) = mReader("t4_J0018")
                        End If
                        If IsDBNull(mReader("t4_J0019")) = False Then
                            KOBUF(39) = mReader("t4_J0019")
                        End If

                        ' t5, which is DIV 51, fills slots 40 to 49. For example, t5_J0013 lands
                        ' in 43.
                        If IsDBNull(mReader("t5_J0001")) = False Then
                            KOBUF(40) = mReader("t5_J0001")
                        End If
                        If IsDBNull(mReader("t5_J0011")) = False Then
                            KOBUF(41) = mReader("t5_J0011")
                        End If
                        If IsDBNull(mReader("t5_J0012")) = False Then
                            KOBUF(42) = mReader("t5_J0012")
                        End If
                        If IsDBNull(mReader("t5_J0013")) = False Then
                            KOBUF(43) = mReader("t5_J0013")
                        End If
                        If IsDBNull(mReader("t5_J0014")) = False Then
                            KOBUF(44) = mReader("t5_J0014")
                        End If
                        If IsDBNull(mReader("t5_J0015")) = False Then
                            KOBUF(45) = mReader("t5_J0015")
                        End If
                        If IsDBNull(mReader("t5_J0016")) = False Then
                            KOBUF(46) = mReader("t5_J0016")
                        End If
                        If IsDBNull(mReader("t5_J0017")) = False Then
                            KOBUF(47) = mReader("t5_J0017")
                        End If
                        If IsDBNull(mReader("t5_J0018")) = False Then
                            KOBUF(48) = mReader("t5_J0018")
                        End If
                        If IsDBNull(mReader("t5_J0019")) = False Then
                            KOBUF(49) = mReader("t5_J0019")
                        End If

                        ' t6, which is DIV 52, fills slots 50 to 59. For example, t6_J0017 lands
                        ' in 57.
                        If IsDBNull(mReader("t6_J0001")) = False Then
                            KOBUF(50) = mReader("t6_J0001")
                        End If
                        If IsDBNull(mReader("t6_J0011")) = False Then
                            KOBUF(51) = mReader("t6_J0011")
                        End If
                        If IsDBNull(mReader("t6_J0012")) = False Then
                            KOBUF(52) = mReader("t6_J0012")
                        End If
                        If IsDBNull(mReader("t6_J0013")) = False Then
                            KOBUF(53) = mReader("t6_J0013")
                        End If
                        If IsDBNull(mReader("t6_J0014")) = False Then
                            KOBUF(54) = mReader("t6_J0014")
                        End If
                        If IsDBNull(mReader("t6_J0015")) = False Then
                            KOBUF(55) = mReader("t6_J0015")
                        End If
                        If IsDBNull(mReader("t6_J0016")) = False Then
                            KOBUF(56) = mReader("t6_J0016")
                        End If
                        If IsDBNull(mReader("t6_J0017")) = False Then
                            KOBUF(57) = mReader("t6_J0017")
                        End If
                        If IsDBNull(mReader("t6_J0018")) = False Then
                            KOBUF(58) = mReader("t6_J0018")
                        End If
                        If IsDBNull(mReader("t6_J0019")) = False Then
                            KOBUF(59) = mReader("t6_J0019")
                        End If
                    End If

                    ' The flat slots are copied into named locals KOBUFck, where c is the column
                    ' position (0 for J0001, 1 to 9 for J0011 to J0019) and k is the table t1 to
                    ' t6. So KOBUFck = KOBUF(10*(k-1)+c). This first group holds the six J0001
                    ' values, which become the No2 to No7 name fields.
                    Dim KOBUF01 As String = KOBUF(0)
                    Dim KOBUF02 As String = KOBUF(10)
                    Dim KOBUF03 As String = KOBUF(20)
                    Dim KOBUF04 As String = KOBUF(30)
                    Dim KOBUF05 As String = KOBUF(40)
                    Dim KOBUF06 As String = KOBUF(50)

                    ' Column 1, J0011, of each table. For example, KOBUF13 = KOBUF(10*2+1) =
                    ' KOBUF(21), which is t3's J0011.
                    Dim KOBUF11 As String = KOBUF(1)
                    Dim KOBUF12 As String = KOBUF(11)
                    Dim KOBUF13 As String = KOBUF(21)
                    Dim KOBUF14 As String = KOBUF(31)
                    Dim KOBUF15 As String = KOBUF(41)
                    Dim KOBUF16 As String = KOBUF(51)

                    Dim KOBUF21 As String = KOBUF(2)
                    Dim KOBUF22 As String = KOBUF(12)
                    Dim KOBUF23 As String = KOBUF(22)
                    Dim KOBUF24 As String = KOBUF(32)
                    Dim KOBUF25 As String = KOBUF(42)
                    Dim KOBUF26 As String = KOBUF(52)

                    Dim KOBUF31 As String = KOBUF(3)
                    Dim KOBUF32 As String = KOBUF(13)
                    Dim KOBUF33 As String = KOBUF(23)
                    Dim KOBUF34 As String = KOBUF(33)
                    Dim KOBUF35 As String = KOBUF(43)
                    Dim KOBUF36 As String = KOBUF(53)

                    Dim KOBUF41 As String = KOBUF(4)
                    Dim KOBUF42 As String = KOBUF(14)
                    Dim KOBUF43 As String = KOBUF(24)
                    Dim KOBUF44 As String = KOBUF(34)
                    Dim KOBUF45 As String = KOBUF(44)
                    Dim KOBUF46 As String = KOBUF(54)

                    Dim KOBUF51 As String = KOBUF(5)
                    Dim KOBUF52 As String = KOBUF(15)
                    Dim KOBUF53 As String = KOBUF(25)
                    Dim KOBUF54 As String = KOBUF(35)
                    Dim KOBUF55 As String = KOBUF(45)
                    Dim KOBUF56 As String = KOBUF(55)

                    ' Column 6, J0016, of each table, read from slots 6, 16, 26, 36, 46 and 56.
                    Dim KOBUF61 As String = KOBUF(6)
                    Dim KOBUF62 As String = KOBUF(16)
                    Dim KOBUF63 As String = KOBUF(26)
                    Dim KOBUF64 As String = KOBUF(36)
                    Dim KOBUF65 As String = KOBUF(46)
                    Dim KOBUF66 As String = KOBUF(56)

                    ' Column 7, J0017, of each table. These are the values multiplied by 100000
                    ' when written below.
                    Dim KOBUF71 As String = KOBUF(7)
                    Dim KOBUF72 As String = KOBUF(17)
                    Dim KOBUF73 As String = KOBUF(27)
                    Dim KOBUF74 As String = KOBUF(37)
                    Dim KOBUF75 As String = KOBUF(47)
                    Dim KOBUF76 As String = KOBUF(57)

                    Dim KOBUF81 As String = KOBUF(8)
                    Dim KOBUF82 As String = KOBUF(18)
                    Dim KOBUF83 As String = KOBUF(28)
                    Dim KOBUF84 As String = KOBUF(38)
                    Dim KOBUF85 As String = KOBUF(48)
                    Dim KOBUF86 As String = KOBUF(58)

                    Dim KOBUF91 As String = KOBUF(9)
                    Dim KOBUF92 As String = KOBUF(19)
                    Dim KOBUF93 As String = KOBUF(29)
                    Dim KOBUF94 As String = KOBUF(39)
                    Dim KOBUF95 As String = KOBUF(49)
                    Dim KOBUF96 As String = KOBUF(59)

                    ' OUTCNT is incremented before use. If it starts at 0, the first row goes to
                    ' column 1 and column 0 stays empty.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can resize only the last dimension. So the field range stays 0 to
                    ' 200, and each pass widens the row dimension by one while earlier rows keep
                    ' their values. Fields not set below stay Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT) '1から入っているので注意が必要
                    '20文字
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    ' TCD passes through Val and is padded to two digits, so 7 gives "07". A value
                    ' of 100 or more prints all its digits.
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits, so 12 gives "012" and 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")
                    ' Every row this method writes carries the fixed code "07" in field 3.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Today's date is read anew for each row, so a run that crosses midnight can
                    ' give rows with different values. The result is six characters: year, month
                    ' and day, two digits each.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '現在のシステム日付を設定すること
                    ' Refer2 receives the table 保険者マスタ, the column DIV and a condition on this
                    ' row's HCD and TCD. Its result passes through Val and the format "0", which
                    ' adds no padding and rounds any fraction, so 3 gives "3" and 12 gives "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces. Fields 7 to 46 and 54 to 76 are not written by this
                    ' method.
                    JISYFDW(6, OUTCNT) = Space(84) 'モメル

                    ' The No1 name comes from the main row's J0001. When LenB of the value is
                    ' under 10, 10 minus LenB spaces are appended; LenB 6, for example, gives four
                    ' spaces. At 10 or more the value is copied as is, never cut. Fields 48 to 53
                    ' follow the same rule.
                    If LenB(dbReader("tb1_J0001")) < 10 Then    '   保険者名(10)
                        JISYFDW(47, OUTCNT) = dbReader("tb1_J0001") & Space(10 - LenB(dbReader("tb1_J0001")))
                    Else
                        JISYFDW(47, OUTCNT) = dbReader("tb1_J0001")
                    End If

                    ' Each amount is a sign position followed by twelve zero-padded digits of the
                    ' absolute value. The sign is "0" for zero or more and "-" below zero, so 1234
                    ' gives "0000000001234" and -56 gives "-000000000056". The format does not
                    ' truncate: thirteen or more digits make a longer field, and any fraction is
                    ' rounded away. No1 amounts occupy fields 77 to 84.
                    If dbReader("tb1_J0011") >= 0 Then 'No1   歳出決算額(12)②
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000")
                    Else
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000")
                    End If

                    If dbReader("tb1_J0012") >= 0 Then 'NO1   歳出一般財源充所額(12)③
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000")
                    End If

                    If dbReader("tb1_J0013") >= 0 Then 'NO1   歳出その他の一般財源充所額(12)③
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000")
                    End If

                    If dbReader("tb1_J0014") >= 0 Then 'No1     基金積所額(12)③
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000")
                    End If

                    If dbReader("tb1_J0015") >= 0 Then 'No1     特定資本劇基金充所額(12)③
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000")
                    End If

                    ' J0017 is multiplied by 100000 before formatting, so 1.5 becomes 150000 and
                    ' is written "0000000150000". The sign test uses the unscaled value, which has
                    ' the same sign as the scaled one.
                    If dbReader("tb1_J0017") >= 0 Then 'No1        積立不足額(12)⑥
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000")
                    End If

                    If dbReader("tb1_J0018") >= 0 Then ' No1     歳入徴収不足額(12)⑥
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000")
                    End If

                    ' J0019 fills field 84 and closes the No1 block of eight. J0016 has no field
                    ' in this block because the main query does not select it.
                    If dbReader("tb1_J0019") >= 0 Then ' No1     その他(12)⑦
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000")
                    End If

                    ' No2 takes its name from t1 (DIV 47), which is KOBUF01, into field 48. The
                    ' names of No2 to No7 fill fields 48 to 53 in table order t1 to t6.
                    If LenB(KOBUF01) < 10 Then '   No2(10))  
                        JISYFDW(48, OUTCNT) = KOBUF01 & Space(10 - LenB(KOBUF01))
                    Else
                        JISYFDW(48, OUTCNT) = KOBUF01
                    End If

                    ' Slots are strings, so the test converts them to a number. A slot not filled
                    ' (a null column, or no detail row at all) is still "0" and is written as
                    ' zero.
                    If KOBUF11 >= 0 Then
                        ' No2 amounts come from t1 and fill fields 85 to 92. The order is J0011 to
                        ' J0015, J0017, J0018, J0019, the same as No1. Each later block starts
                        ' eight fields further on, so block No n begins at 85 + 8*(n-2); No7, for
                        ' example, starts at 125.
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF11)).ToString("000000000000")     'NO2　歳出決算額(12)②
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF11)).ToString("000000000000")
                    End If

                    If KOBUF21 >= 0 Then
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF21)).ToString("000000000000") '① No2　歳出一般財源充所額(12)
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF21)).ToString("000000000000")
                    End If

                    If KOBUF31 >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF31)).ToString("000000000000") 'No2　歳出その他の一般財源充所額(12)③
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF31)).ToString("000000000000")
                    End If

                    If KOBUF41 >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF41)).ToString("000000000000") 'No2　基金繰入額(12)③
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF41)).ToString("000000000000")
                    End If

                    If KOBUF51 >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF51)).ToString("000000000000") 'No2　特定資本財政基金充所額(12)③
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF51)).ToString("000000000000")
                    End If

                    ' Scaled J0017 of t1, from slot 7. The string is turned into a number for the
                    ' multiplication, so "2" times 100000 gives 200000, written "0000000200000".
                    If KOBUF71 >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF71 * 100000)).ToString("000000000000") '積立不足額(12)
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF71 * 100000)).ToString("000000000000")
                    End If

                    If KOBUF81 >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF81)).ToString("000000000000") 'No2　歳入徴収不足額(12)⑥
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF81)).ToString("000000000000")
                    End If

                    If KOBUF91 >= 0 Then
                        JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF91)).ToString("000000000000") 'No2　その他(12)⑦
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF91)).ToString("000000000000")
                    End If

                    ' No3 is t2 (DIV 48). Its name goes into field 49 and its amounts into 93 to
                    ' 100.
                    If LenB(KOBUF02) < 10 Then ' No3(10)
                        JISYFDW(49, OUTCNT) = KOBUF02 & Space(10 - LenB(KOBUF02))
                    Else
                        JISYFDW(49, OUTCNT) = KOBUF02
                    End If

                    If KOBUF12 >= 0 Then
                        JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF12)).ToString("000000000000") 'No3　歳出決算額(12)②
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF12)).ToString("000000000000")
                    End If

                    If KOBUF22 >= 0 Then
                        JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF22)).ToString("000000000000") 'No3　歳出一般財源充所額(12)
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF22)).ToString("000000000000")
                    End If

                    If KOBUF32 >= 0 Then
                        JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF32)).ToString("000000000000") 'No3　歳出その他の一般財源充所額(12)③
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF32)).ToString("000000000000")
                    End If

                    If KOBUF42 >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF42)).ToString("000000000000") 'No3　基金繰入額(12)③
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF42)).ToString("000000000000")
                    End If

                    If KOBUF52 >= 0 Then
                        JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF52)).ToString("000000000000") 'No3　特定資本財政基金充所額(12)③
                    Else
                        JISYFDW(97, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF52)).ToString("000000000000")
                    End If

                    ' Scaled J0017 of t2, from slot 17, goes into field 98.
                    If KOBUF72 >= 0 Then
                        JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF72 * 100000)).ToString("000000000000") 'No3　積立不足額(12)
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF72 * 100000)).ToString("000000000000")
                    End If

                    If KOBUF82 >= 0 Then
                        JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF82)).ToString("000000000000") 'No3　歳入徴収不足額(12)⑥
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF82)).ToString("000000000000")
                    End If

                    If KOBUF92 >= 0 Then
                        JISYFDW(100, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF92)).ToString("000000000000") 'No3　その他(12)⑦
                    Else
                        JISYFDW(100, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF92)).ToString("000000000000")
                    End If

                    ' No4 is t3 (DIV 49). Its name goes into field 50 and its amounts into 101 to
                    ' 108.
                    If LenB(KOBUF03) < 10 Then ' No4(10)
                        JISYFDW(50, OUTCNT) = KOBUF03 & Space(10 - LenB(KOBUF03))
                    Else
                        JISYFDW(50, OUTCNT) = KOBUF03
                    End If

                    If KOBUF13 >= 0 Then
                        JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF13)).ToString("000000000000") 'No4　歳出決算額(12)②
                    Else
                        JISYFDW(101, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF13)).ToString("000000000000")
                    End If

                    If KOBUF23 >= 0 Then
                        JISYFDW(102, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF23)).ToString("000000000000") 'No4　歳出一般財源充所額(12)
                    Else
                        JISYFDW(102, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF23)).ToString("000000000000")
                    End If

                    If KOBUF33 >= 0 Then
                        JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF33)).ToString("000000000000") 'No4　歳出その他の一般財源充所額(12)③
                    Else
                        JISYFDW(103, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF33)).ToString("000000000000")
                    End If

                    If KOBUF43 >= 0 Then
                        JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF43)).ToString("000000000000") 'No4　基金繰入額(12)③
                    Else
                        JISYFDW(104, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF43)).ToString("000000000000")
                    End If

                    If KOBUF53 >= 0 Then
                        JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF53)).ToString("000000000000") 'No4　特定資本財政基金充所額(12)③
                    Else
                        JISYFDW(105, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF53)).ToString("000000000000")
                    End If

                    ' Scaled J0017 of t3, from slot 27, goes into field 106.
                    If KOBUF73 >= 0 Then
                        JISYFDW(106, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF73 * 100000)).ToString("000000000000") 'No4　積立不足額(12)
                    Else
                        JISYFDW(106, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF73 * 100000)).ToString("000000000000")
                    End If

                    If KOBUF83 >= 0 Then
                        JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF83)).ToString("000000000000") 'No4　歳入徴収不足額(12)⑥
                    Else
                        JISYFDW(107, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF83)).ToString("000000000000")
                    End If

                    If KOBUF93 >= 0 Then
                        JISYFDW(108, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF93)).ToString("000000000000") 'No4　その他(12)⑦
                    Else
                        JISYFDW(108, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF93)).ToString("000000000000")
                    End If

                    ' No5 is t4 (DIV 50). Its name goes into field 51 and its amounts into 109 to
                    ' 116.
                    If LenB(KOBUF04) < 10 Then ' No5(10)
                        JISYFDW(51, OUTCNT) = KOBUF04 & Space(10 - LenB(KOBUF04))
                    Else
                        JISYFDW(51, OUTCNT) = KOBUF04
                    End If

                    If KOBUF14 >= 0 Then
                        JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF14)).ToString("000000000000") 'No5　歳出決算額(12)②
                    Else
                        JISYFDW(109, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF14)).ToString("000000000000")
                    End If

                    If KOBUF24 >= 0 Then
                        JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF24)).ToString("000000000000") 'No5　歳出一般財源充所額(12)
                    Else
                        JISYFDW(110, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF24)).ToString("000000000000")
                    End If

                    If KOBUF34 >= 0 Then
                        JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF34)).ToString("000000000000") 'No5　歳出その他の一般財源充所額(12)③
                    Else
                        JISYFDW(111, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF34)).ToString("000000000000")
                    End If

                    If KOBUF44 >= 0 Then
                        JISYFDW(112, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF44)).ToString("000000000000") 'No5　基金繰入額(12)③
                    Else
                        JISYFDW(112, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF44)).ToString("000000000000")
                    End If

                    If KOBUF54 >= 0 Then
                        JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF54)).ToString("000000000000") 'No5　特定資本財政基金充所額(12)③
                    Else
                        JISYFDW(113, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF54)).ToString("000000000000")
                    End If

                    ' Scaled J0017 of t4, from slot 37, goes into field 114.
                    If KOBUF74 >= 0 Then
                        JISYFDW(114, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF74 * 100000)).ToString("000000000000") 'No5　積立不足額(12)
                    Else
                        JISYFDW(114, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF74 * 100000)).ToString("000000000000")
                    End If

                    If KOBUF84 >= 0 Then
                        JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF84)).ToString("000000000000") 'No5　歳入徴収不足額(12)⑥
                    Else
                        JISYFDW(115, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF84)).ToString("000000000000")
                    End If

                    If KOBUF94 >= 0 Then
                        JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF94)).ToString("000000000000") 'No5　その他(12)⑦
                    Else
                        JISYFDW(116, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF94)).ToString("000000000000")
                    End If

                    ' No6 is t5 (DIV 51). Its name goes into field 52 and its amounts into 117 to
                    ' 124.
                    If LenB(KOBUF05) < 10 Then ' No6(10)
                        JISYFDW(52, OUTCNT) = KOBUF05 & Space(10 - LenB(KOBUF05))
                    Else
                        JISYFDW(52, OUTCNT) = KOBUF05
                    End If

                    If KOBUF15 >= 0 Then
                        JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF15)).ToString("000000000000") 'No6　歳出決算額(12)②
                    Else
                        JISYFDW(117, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF15)).ToString("000000000000")
                    End If

                    If KOBUF25 >= 0 Then
                        JISYFDW(118, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF25)).ToString("000000000000") 'No6　歳出一般財源充所額(12)
                    Else
                        JISYFDW(118, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF25)).ToString("000000000000")
                    End If

                    If KOBUF35 >= 0 Then
                        JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF35)).ToString("000000000000") 'No6　歳出その他の一般財源充所額(12)④
                    Else
                        JISYFDW(119, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF35)).ToString("000000000000")
                    End If

                    If KOBUF45 >= 0 Then
                        JISYFDW(120, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF45)).ToString("000000000000") 'No6　基金繰入額(12)③
                    Else
                        JISYFDW(120, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF45)).ToString("000000000000")
                    End If

                    If KOBUF55 >= 0 Then
                        JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF55)).ToString("000000000000") 'No6　特定資本財政基金充所額(12)③
                    Else
                        JISYFDW(121, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF55)).ToString("000000000000")
                    End If

                    ' Scaled J0017 of t5, from slot 47, goes into field 122.
                    If KOBUF75 >= 0 Then
                        JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF75 * 100000)).ToString("000000000000") 'No6　積立不足額(12)
                    Else
                        JISYFDW(122, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF75 * 100000)).ToString("000000000000")
                    End If

                    If KOBUF85 >= 0 Then
                        JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF85)).ToString("000000000000") 'No6　歳入徴収不足額(12)⑥
                    Else
                        JISYFDW(123, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF85)).ToString("000000000000")
                    End If

                    If KOBUF95 >= 0 Then
                        JISYFDW(124, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF95)).ToString("000000000000") 'No6　その他(12)⑦
                    Else
                        JISYFDW(124, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF95)).ToString("000000000000")
                    End If

                    ' No7 is t6 (DIV 52), the last block. Its name goes into field 53 and its
                    ' amounts into 125 to 132, the highest field this method writes.
                    If LenB(KOBUF06) < 10 Then ' No7(10)
                        JISYFDW(53, OUTCNT) = KOBUF06 & Space(10 - LenB(KOBUF06))
                    Else
                        JISYFDW(53, OUTCNT) = KOBUF06
                    End If

                    If KOBUF16 >= 0 Then
                        JISYFDW(125, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF16)).ToString("000000000000") 'No7　歳出決算額(12)②
                    Else
                        JISYFDW(125, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF16)).ToString("000000000000")
                    End If

                    If KOBUF26 >= 0 Then
                        JISYFDW(126, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF26)).ToString("000000000000") 'No7　歳出一般財源充所額(12)
                    Else
                        JISYFDW(126, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF26)).ToString("000000000000")
                    End If

                    If KOBUF36 >= 0 Then
                        JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF36)).ToString("000000000000") 'No7　歳出その他の一般財源充所額(12)③
                    Else
                        JISYFDW(127, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF36)).ToString("000000000000")
                    End If

                    If KOBUF46 >= 0 Then
                        JISYFDW(128, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF46)).ToString("000000000000") 'No7　基金繰入額(12)③
                    Else
                        JISYFDW(128, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF46)).ToString("000000000000")
                    End If

                    If KOBUF56 >= 0 Then
                        JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF56)).ToString("000000000000") 'No7　特定資本財政基金充所額(12)③
                    Else
                        JISYFDW(129, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF56)).ToString("000000000000")
                    End If

                    ' Scaled J0017 of t6, from slot 57, goes into field 130.
                    If KOBUF76 >= 0 Then
                        JISYFDW(130, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF76 * 100000)).ToString("000000000000") 'No7　積立不足額(12)
                    Else
                        JISYFDW(130, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF76 * 100000)).ToString("000000000000")
                    End If

                    If KOBUF86 >= 0 Then
                        JISYFDW(131, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF86)).ToString("000000000000") 'No7　歳入徴収不足額(12)⑥
                    Else
                        JISYFDW(131, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF86)).ToString("000000000000")
                    End If

                    ' This is the last field of the row. The loop then moves to the next main row,
                    ' which gets a new KOBUF array.
                    If KOBUF96 >= 0 Then
                        JISYFDW(132, OUTCNT) = "0" & Math.Abs(Decimal.Parse(KOBUF96)).ToString("000000000000") 'No7　その他(12)⑦
                    Else
                        JISYFDW(132, OUTCNT) = "-" & Math.Abs(Decimal.Parse(KOBUF96)).ToString("000000000000")
                    End If

                End While
            End If

        Catch ex As Exception
            ' Any failure, whether SQL, conversion or parsing, is rethrown with the method name
            ' before the message and the original as the inner exception. Rows already added to
            ' JISYFDW and the OUTCNT increments made before the failure are not undone.
            Throw New Exception("DJOY08021F07 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. Both readers start as Nothing, so these checks
            ' skip any reader that was never opened.
            If dbReader IsNot Nothing Then dbReader.Dispose()
            If mReader IsNot Nothing Then mReader.Dispose()
        End Try

        ' Reached only when the main loop finished without an exception.
        DJOY08021F07 = True

    End Function

End Class
