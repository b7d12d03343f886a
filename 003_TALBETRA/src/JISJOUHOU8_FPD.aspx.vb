' Builds one fixed-width record for each matching DIV 8 row of JISY08F221 and appends it as a new
' column of the shared two-dimensional array JISYFDW, with OUTCNT as the record count. A first
' query picks DIV 8 rows that fall in the year range and match gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and optionally
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; each row must exist in 保険者マスタ, have J_FPD = 1 in 報告マスタ, and have an HCD outside
' '901' to '914'. For each such row, a second query joins the table to itself six times to fetch
' the DIV 9 to 14 rows with the same NENDO, TCD and HCD, and their J columns are staged in a
' string array. Header fields, 10-wide text fields and 13-character signed amount fields are then
' written from the outer row and the six joined rows. Errors are rethrown with the method name
' added, and both readers are released in Finally.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes the year range and the two codes as strings. OUTCNT must hold the index of the last
    ''' record already written, because each outer row first increments it and then writes at the
    ''' new index, so repeated calls keep appending. It returns True once the loop ends. A failure
    ''' surfaces as an exception, not as False, and the records appended before it stay in JISYFDW.
    ''' </summary>
    Function DJOY07021F02(ByVal g開始年度 As String, ByVal g終了年度 As String,
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader over the outer query's rows. It stays open for the whole loop while the inner
        ' query runs for each row, and it is closed only in Finally.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Reader for the six-way join of the current outer row. It is replaced on every outer row,
        ' and the previous one is disposed before each replacement.
        Dim drB As Odbc.OdbcDataReader = Nothing
        Dim strSELECT As String = ""
        Dim strSELECT2 As String = ""

        ' NENDO of the current outer row as a Date, used only to pin t1.NENDO in the inner query.
        Dim dtNendou As Date

        ' The outer query returns the key columns plus J0001 and J0011 to J0019. J0001 is later
        ' written as a padded text field, and the nine J001x columns as amount fields 77 to 85.
        strSELECT = "Select "
        strSELECT += " tb1.NENDO As tb1_NENDO"
        strSELECT += ", tb1.TCD As tb1_TCD"
        strSELECT += ", tb1.HCD As tb1_HCD"
        strSELECT += ", tb1.J0001 As tb1_J0001"
        strSELECT += ", tb1.J0011 As tb1_J0011"
        strSELECT += ", tb1.J0012 As tb1_J0012"
        strSELECT += ", tb1.J0013 As tb1_J0013"
        strSELECT += ", tb1.J0014 As tb1_J0014"
        strSELECT += ", tb1.J0015 As tb1_J0015"
        strSELECT += ", tb1.J0016 As tb1_J0016"
        strSELECT += ", tb1.J0017 As tb1_J0017"
        strSELECT += ", tb1.J0018 As tb1_J0018"
        strSELECT += ", tb1.J0019 As tb1_J0019"
        strSELECT += ", tb1.NENDO  As tb1_NENDO "
        strSELECT += ", tb1.TCD  As tb1_TCD "
        strSELECT += ", tb1.HCD  As tb1_HCD "
        strSELECT += " from JISY08F221 As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes every HCD of the given TCD. Otherwise the query is narrowed
        ' to that single HCD. The two branches differ only in that condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year arguments are spliced in as quoted literals with each single quote doubled,
            ' and BETWEEN includes both ends. TCD goes through Val, so "13" gives 13 and text with
            ' no leading digits gives 0. If the 報告マスタ subquery finds no row, the comparison with 1
            ' is not true and the row is dropped. The HCD exclusions compare against the text
            ' values '901' to '914'.
            strSELECT += " where " &
                                 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                                 " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                                 " and   tb1.DIV=8" &
                                 " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                 " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                 " and   HCD=tb1.HCD)=1" &
                                 " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val turns the code into a number, so "012" and "12" both give HCD=12, and text with
            ' no leading digits gives HCD=0.
            strSELECT += " where " &
                                 " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                                 " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " &
                                 " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " &
                                 " and   tb1.DIV=8" &
                                 " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                 " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                 " and   HCD=tb1.HCD)=1" &
                                 " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' The function result starts as False and is set to True only after the whole loop has
        ' run.
        DJOY07021F02 = False

        Try

            ' The outer query runs once per call, and its reader is walked row by row below.
            dr = dbj.ExecuteSql2(strSELECT)

            ' When no row matches, the loop is skipped, no record is added and OUTCNT is
            ' unchanged.
            If dr.HasRows = True Then
                While (dr.Read)

                    ' CDate throws if NENDO cannot be read as a date, which ends the whole call
                    ' through Catch.
                    dtNendou = CDate(dr("tb1_NENDO"))

                    ' The inner query is rebuilt from an empty string for every outer row.
                    strSELECT2 = ""
                    strSELECT2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of the same table, each later pinned to its own DIV value.
                    strSELECT2 += " FROM JISY08F221 As t1,JISY08F221 As t2,JISY08F221 As t3,JISY08F221 As t4,JISY08F221 As t5,JISY08F221 As t6"
                    ' Every alias must share NENDO, TCD and HCD with t1, and t1 is pinned to the
                    ' outer row's key. In the pattern yyyy/MM/dd, the slash is replaced by the
                    ' current culture's date separator. TCD and HCD are spliced in unquoted,
                    ' exactly as read from the outer reader.
                    strSELECT2 += " WHERE t1.NENDO = t2.NENDO" &
                                        " AND t1.TCD   = t2.TCD" &
                                        " AND t1.HCD   = t2.HCD" &
                                        " AND t1.NENDO = t3.NENDO" &
                                        " AND t1.TCD   = t3.TCD" &
                                        " AND t1.HCD   = t3.HCD" &
                                        " AND t1.NENDO = t4.NENDO" &
                                        " AND t1.TCD   = t4.TCD" &
                                        " AND t1.HCD   = t4.HCD" &
                                        " AND t1.NENDO = t5.NENDO" &
                                        " AND t1.TCD   = t5.TCD" &
                                        " AND t1.HCD   = t5.HCD" &
                                        " AND t1.NENDO = t6.NENDO" &
                                        " AND t1.TCD   = t6.TCD" &
                                        " AND t1.HCD   = t6.HCD" &
                                        " AND  t1.NENDO='" & dtNendou.ToString("yyyy/MM/dd") & "'" &
                                        " AND t1.TCD=" & dr("tb1_TCD") &
                                        " AND t1.HCD=" & dr("tb1_HCD")
                    ' 01+8 to 06+8 evaluate to 9 through 14, so t1 is the DIV 9 row and t6 is the
                    ' DIV 14 row. Because these are inner joins, a single missing DIV row makes
                    ' the query return nothing for this key.
                    strSELECT2 += " AND t1.DIV=01+8" &
                                  " AND t2.DIV=02+8" &
                                  " AND t3.DIV=03+8" &
                                  " AND t4.DIV=04+8" &
                                  " AND t5.DIV=05+8" &
                                  " AND t6.DIV=06+8"
                    ' Releases the reader from the previous outer row before a new one is
                    ' assigned. The one from the last row is released in Finally.
                    If Not drB Is Nothing Then
                        drB.Dispose()
                    End If
                    ' Runs the join for this key. Only its first row is used below.
                    drB = dbj.ExecuteSql2(strSELECT2)
                    ' The upper bound is 60, so there are 61 slots, of which only 0 to 59 are
                    ' filled. Slot = (table number - 1) * 10 + column position, where J0001 is
                    ' position 0 and J0011 to J0019 are 1 to 9. For example, t3_J0015 goes to 20 +
                    ' 5 = 25. A NULL column or a missing joined row leaves its slot at its start
                    ' value ("0" for the amounts).
                    Dim str(60) As String
                    ' Seeds the amount slots with "0". The list leaves out the J0001 slots 0, 10,
                    ' 20, 30, 40 and 50, and also slots 7, 17, 27, 37, 47 and 57. Those slots
                    ' start as Nothing and change only when the join returns a non-NULL value for
                    ' them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        str(k) = "0"
                    Next

                    ' Only the first joined row is read, and any further rows are ignored. With no
                    ' row, every slot keeps its start value from the seeding loop.
                    If drB.HasRows = True Then
                        drB.Read()

                        ' t1, the DIV 9 row, fills slots 0 to 9. Each database value is stored in
                        ' the String array through implicit conversion.
                        If IsDBNull(drB("t1_J0001")) = False Then
                            str(0) = drB("t1_J0001")
                        End If
                        If IsDBNull(drB("t1_J0011")) = False Then
                            str(1) = drB("t1_J0011")
                        End If
                        If IsDBNull(drB("t1_J0012")) = False Then
                            str(2) = drB("t1_J0012")
                        End If
                        If IsDBNull(drB("t1_J0013")) = False Then
                            str(3) = drB("t1_J0013")
                        End If
                        If IsDBNull(drB("t1_J0014")) = False Then
                            str(4) = drB("t1_J0014")
                        End If
                        If IsDBNull(drB("t1_J0015")) = False Then
                            str(5) = drB("t1_J0015")
                        End If
                        If IsDBNull(drB("t1_J0016")) = False Then
                            str(6) = drB("t1_J0016")
                        End If
                        If IsDBNull(drB("t1_J0017")) = False Then
                            str(7) = drB("t1_J0017")
                        End If
                        If IsDBNull(drB("t1_J0018")) = False Then
                            str(8) = drB("t1_J0018")
                        End If
                        If IsDBNull(drB("t1_J0019")) = False Then
                            str(9) = drB("t1_J0019")
                        End If
                        ' t2, the DIV 10 row, fills slots 10 to 19 in the same column order.
                        If IsDBNull(drB("t2_J0001")) = False Then
                            str(10) = drB("t2_J0001")
                        End If
                        If IsDBNull(drB("t2_J0011")) = False Then
                            str(11) = drB("t2_J0011")
                        End If
                        If IsDBNull(drB("t2_J0012")) = False Then
                            str(12) = drB("t2_J0012")
                        End If
                        If IsDBNull(drB("t2_J0013")) = False Then
                            str(13) = drB("t2_J0013")
                        End If
                        If IsDBNull(drB("t2_J0014")) = False Then
                            str(14) = drB("t2_J0014")
                        End If
                        If IsDBNull(drB("t2_J0015")) = False Then
                            str(15) = drB("t2_J0015")
                        End If
                        If IsDBNull(drB("t2_J0016")) = False Then
                            str(16) = drB("t2_J0016")
                        End If
                        If IsDBNull(drB("t2_J0017")) = False Then
                            str(17) = drB("t2_J0017")
                        End If
                        If IsDBNull(drB("t2_J0018")) = False Then
                            str(18) = drB("t2_J0018")
                        End If
                        If IsDBNull(drB("t2_J0019")) = False Then
                            str(19) = drB("t2_J0019")
                        End If
                        ' t3, the DIV 11 row, fills slots 20 to 29.
                        If IsDBNull(drB("t3_J0001")) = False Then
                            str(20) = drB("t3_J0001")
                        End If
                        If IsDBNull(drB("t3_J0011")) = False Then
                            str(21) = drB("t3_J0011")
                        End If
                        If IsDBNull(drB("t3_J0012")) = False Then
                            str(22) = drB("t3_J0012")
                        End If
                        If IsDBNull(drB("t3_J0013")) = False Then
                            str(23) = drB("t3_J0013")
                        End If
                        If IsDBNull(drB("t3_J0014")) = False Then
                            str(24) = drB("t3_J0014")
                        End If
                        If IsDBNull(drB("t3_J0015")) = False Then
                            str(25) = drB("t3_J0015")
                        End If
                        If IsDBNull(drB("t3_J0016")) = False Then
                            str(26) = drB("t3_J0016")
                        End If
                        If IsDBNull(drB("t3_J0017")) = False Then
                            str(27) = drB("t3_J0017")
                        End If
                        If IsDBNull(drB("t3_J0018")) = False Then
                            str(28) = drB("t3_J0018")
                        End If
                        If IsDBNull(drB("t3_J0019")) = False Then
                            str(29) = drB("t3_J0019")
                        End If
                        ' t4, the DIV 12 row, fills slots 30 to 39.
                        If IsDBNull(drB("t4_J0001")) = False Then
                            str(30) = drB("t4_J0001")
                        End If
                        If IsDBNull(drB("t4_J0011")) = False Then
                            str(31) = drB("t4_J0011")
                        End If
                        If IsDBNull(drB("t4_J0012")) = False Then
                            str(32) = drB("t4_J0012")
                        End If
                        If IsDBNull(drB("t4_J0013")) = False Then
                            str(33) = drB("t4_J0013")
                        End If
                        If IsDBNull(drB("t4_J0014")) = False Then
                            str(34) = drB("t4_J0014")
                        End If
                        If IsDBNull(drB("t4_J0015")) = False Then
                            str(35) = drB("t4_J0015")
                        End If
                        If IsDBNull(drB("t4_J0016")) = False Then
                            str(36) = drB("t4_J0016")
                        End If
                        If IsDBNull(drB("t4_J0017")) = False Then
                            str(37) = drB("t4_J0017")
                        End If
                        If IsDBNull(drB("t4_J0018")) = False Then
                            str(38) = drB("t4_J0018")
                        End If
                        If IsDBNull(drB("t4_J0019")) = False Then
                            str(39) = drB("t4_J0019")
                        End If
                        ' t5, the DIV 13 row, fills slots 40 to 49.
                        If IsDBNull(drB("t5_J0001")) = False Then
                            str(40) = drB("t5_J0001")
                        End If
                        If IsDBNull(drB("t5_J0011")) = False Then
                            str(41) = drB("t5_J0011")
                        End If
                        If IsDBNull(drB("t5_J0012")) = False Then
                            str(42) = drB("t5_J0012")
                        End If
                        If IsDBNull(drB("t5_J0013")) = False Then
                            str(43) = drB("t5_J0013")
                        End If
                        If IsDBNull(drB("t5_J0014")) = False Then
                            str(44) = drB("t5_J0014")
                        End If
                        If IsDBNull(drB("t5_J0015")) = False Then
                            str(45) = drB("t5_J0015")
                        End If
                        If IsDBNull(drB("t5_J0016")) = False Then
                            str(46) = drB("t5_J0016")
                        End If
                        If IsDBNull(drB("t5_J0017")) = False Then
                            str(47) = drB("t5_J0017")
                        End If
                        If IsDBNull(drB("t5_J0018")) = False Then
                            str(48) = drB("t5_J0018")
                        End If
                        If IsDBNull(drB("t5_J0019")) = False Then
                            str(49) = drB("t5_J0019")
                        End If
                        ' t6, the DIV 14 row, fills slots 50 to 59.
                        If IsDBNull(drB("t6_J0001")) = False Then
                            str(50) = drB("t6_J0001")
                        End If
                        If IsDBNull(drB("t6_J0011")) = False Then
                            str(51) = drB("t6_J0011")
                        End If
                        If IsDBNull(drB("t6_J0012")) = False Then
                            str(52) = drB("t6_J0012")
                        End If
                        If IsDBNull(drB("t6_J0013")) = False Then
                            str(53) = drB("t6_J0013")
                        End If
                        If IsDBNull(drB("t6_J0014")) = False Then
                            str(54) = drB("t6_J0014")
                        End If
                        If IsDBNull(drB("t6_J0015")) = False Then
                            str(55) = drB("t6_J0015")
                        End If
                        If IsDBNull(drB("t6_J0016")) = False Then
                            str(56) = drB("t6_J0016")
                        End If
                        If IsDBNull(drB("t6_J0017")) = False Then
                            str(57) = drB("t6_J0017")
                        End If
                        If IsDBNull(drB("t6_J0018")) = False Then
                            str(58) = drB("t6_J0018")
                        End If
                        If IsDBNull(drB("t6_J0019")) = False Then
                            str(59) = drB("t6_J0019")
                        End If
                    End If

                    ' Gives the staged values names by row n from 1 to 6. The S names hold J0001
                    ' and the Y names hold J0011. JU0n11 to JU0n18 hold J0012 to J0019, one column
                    ' ahead of their suffix. For example, JU0311 is str(22), which is t3_J0012,
                    ' and JU0118 is str(9), which is t1_J0019.
                    Dim JU01S As String = str(0)
                    Dim JU02S As String = str(10)
                    Dim JU03S As String = str(20)
                    Dim JU04S As String = str(30)
                    Dim JU05S As String = str(40)
                    Dim JU06S As String = str(50)
                    Dim JU01Y As String = str(1)
                    Dim JU02Y As String = str(11)
                    Dim JU03Y As String = str(21)
                    Dim JU04Y As String = str(31)
                    Dim JU05Y As String = str(41)
                    Dim JU06Y As String = str(51)
                    Dim JU0111 As String = str(2)
                    Dim JU0211 As String = str(12)
                    Dim JU0311 As String = str(22)
                    Dim JU0411 As String = str(32)
                    Dim JU0511 As String = str(42)
                    Dim JU0611 As String = str(52)
                    Dim JU0112 As String = str(3)
                    Dim JU0212 As String = str(13)
                    Dim JU0312 As String = str(23)
                    Dim JU0412 As String = str(33)
                    Dim JU0512 As String = str(43)
                    Dim JU0612 As String = str(53)
                    Dim JU0113 As String = str(4)
                    Dim JU0213 As String = str(14)
                    Dim JU0313 As String = str(24)
                    Dim JU0413 As String = str(34)
                    Dim JU0513 As String = str(44)
                    Dim JU0613 As String = str(54)
                    Dim JU0114 As String = str(5)
                    Dim JU0214 As String = str(15)
                    Dim JU0314 As String = str(25)
                    Dim JU0414 As String = str(35)
                    Dim JU0514 As String = str(45)
                    Dim JU0614 As String = str(55)
                    Dim JU0115 As String = str(6)
                    Dim JU0215 As String = str(16)
                    Dim JU0315 As String = str(26)
                    Dim JU0415 As String = str(36)
                    Dim JU0515 As String = str(46)
                    Dim JU0615 As String = str(56)
                    Dim JU0116 As String = str(7)
                    Dim JU0216 As String = str(17)
                    Dim JU0316 As String = str(27)
                    Dim JU0416 As String = str(37)
                    Dim JU0516 As String = str(47)
                    Dim JU0616 As String = str(57)
                    Dim JU0117 As String = str(8)
                    Dim JU0217 As String = str(18)
                    Dim JU0317 As String = str(28)
                    Dim JU0417 As String = str(38)
                    Dim JU0517 As String = str(48)
                    Dim JU0617 As String = str(58)
                    Dim JU0118 As String = str(9)
                    Dim JU0218 As String = str(19)
                    Dim JU0318 As String = str(29)
                    Dim JU0418 As String = str(39)
                    Dim JU0518 As String = str(49)
                    Dim JU0618 As String = str(59)

                    ' OUTCNT is raised first, so the new record goes to the new index and the
                    ' earlier records are kept. ReDim Preserve may change only the last dimension,
                    ' so the field bound has to stay at 200, which gives fields 0 to 200 in every
                    ' record.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO. For example, a NENDO in the year 2019 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Val, then the "00" format, pads to at least two digits. TCD 5 becomes "05"
                    ' and 13 stays "13", while a value over 99 keeps all of its digits.
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    ' Same rule with three digits: HCD 7 becomes "007" and 123 stays "123".
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    ' Field 3 holds the constant "02" in every record this method writes.
                    JISYFDW(3, OUTCNT) = "02"
                    ' The day the method runs, as two-digit year, month and day, not a value from
                    ' the database.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup is keyed on HCD and TCD. "0" is a minimum width, so 12 is written
                    ' as "12" and a fractional value is rounded.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV",
                                                    "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces. This method does not assign fields 7 to 46, 54 to 76
                    ' or any field above 139.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                       'ダミー(84)

                    '10桁整形
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J0001")) < 10, dr("tb1_J0001") & New String(" ", 10 - LenB(dr("tb1_J0001"))), dr("tb1_J0001"))

                    ' Each amount becomes a sign character followed by twelve digits. The sign is
                    ' "0" for zero or positive values and "-" for negative ones, and the absolute
                    ' value follows in the "000000000000" format. For example, 1234 gives
                    ' "0000000001234" and -56 gives "-000000000056". The format rounds a fraction
                    ' to a whole number, and a value with thirteen or more digits is not cut, so
                    ' its field comes out longer.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0011"))).ToString("000000000000"))

                    JISYFDW(78, OUTCNT) = If(dr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0012"))).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If(dr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0013"))).ToString("000000000000"))

                    JISYFDW(80, OUTCNT) = If(dr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0014"))).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If(dr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0015"))).ToString("000000000000"))

                    JISYFDW(82, OUTCNT) = If(dr("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0016"))).ToString("000000000000"))

                    ' J0017 is multiplied by 100000 before formatting, so five decimal places are
                    ' kept as digits. For example, 1.23456 becomes 123456 and is written
                    ' "0000000123456", while a sixth decimal place is rounded off.
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0017") * 100000)).ToString("000000000000"))

                    ' J0018 and J0019 of the outer row go to fields 84 and 85 without scaling.
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0018"))).ToString("000000000000"))

                    ' Field 85 closes the outer row's block of nine amounts, and field 86 starts
                    ' the t1 block.
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J0019"))).ToString("000000000000"))

                    ' The value's LenB is compared with 10. Below 10, 10 minus LenB spaces are
                    ' appended, so a LenB of 6 gets four spaces. At 10 or more the text is kept as
                    ' it is, with no cutting. Fields 47 to 53 all follow this rule.
                    JISYFDW(48, OUTCNT) = If(LenB(JU01S) < 10, JU01S & New String(" ", 10 - LenB(JU01S)), JU01S)

                    ' Amount slots run in blocks of nine, one block per source row: 77 for the DIV
                    ' 8 row, 86 for t1, 95 for t2 and so on up to 131 for t6. Within a block J0011
                    ' is offset 0 and J0019 offset 8, so t3_J0015 lands in 104 + 4 = 108. When the
                    ' second query returned no row, or the column was NULL, the JU string is
                    ' "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If((JU01Y) >= 0, "0" & Math.Abs(Decimal.Parse(JU01Y)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU01Y)).ToString("000000000000"))

                    ' Each JU string is compared with 0 by converting its text to a number, so "0"
                    ' takes the non-negative branch and is written "0000000000000". Text that
                    ' cannot be read as a number throws, and the call ends through Catch.
                    JISYFDW(87, OUTCNT) = If((JU0111) >= 0, "0" & Math.Abs(Decimal.Parse(JU0111)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0111)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If((JU0112) >= 0, "0" & Math.Abs(Decimal.Parse(JU0112)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0112)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If((JU0113) >= 0, "0" & Math.Abs(Decimal.Parse(JU0113)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0113)).ToString("000000000000"))

                    JISYFDW(90, OUTCNT) = If((JU0114) >= 0, "0" & Math.Abs(Decimal.Parse(JU0114)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0114)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If((JU0115) >= 0, "0" & Math.Abs(Decimal.Parse(JU0115)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0115)).ToString("000000000000"))

                    ' Field 92 holds t1's J0017, taken from slot 7, and is scaled by 100000 in the
                    ' same way as field 83.
                    JISYFDW(92, OUTCNT) = If((JU0116) >= 0, "0" & Math.Abs(Decimal.Parse((JU0116) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((JU0116) * 100000)).ToString("000000000000"))

                    JISYFDW(93, OUTCNT) = If((JU0117) >= 0, "0" & Math.Abs(Decimal.Parse(JU0117)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0117)).ToString("000000000000"))

                    JISYFDW(94, OUTCNT) = If((JU0118) >= 0, "0" & Math.Abs(Decimal.Parse(JU0118)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0118)).ToString("000000000000"))

                    ' J0001 of t2 goes to field 49. The text fields run in row order: 47 for the
                    ' outer row, then 48 to 53 for t1 to t6.
                    JISYFDW(49, OUTCNT) = If(LenB(JU02S) < 10, JU02S & New String(" ", 10 - LenB(JU02S)), JU02S)

                    ' The t2 block fills fields 95 to 103 in the same J0011 to J0019 order as the
                    ' t1 block.
                    JISYFDW(95, OUTCNT) = If((JU02Y) >= 0, "0" & Math.Abs(Decimal.Parse(JU02Y)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU02Y)).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) = If((JU0211) >= 0, "0" & Math.Abs(Decimal.Parse(JU0211)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0211)).ToString("000000000000"))

                    JISYFDW(97, OUTCNT) = If((JU0212) >= 0, "0" & Math.Abs(Decimal.Parse(JU0212)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0212)).ToString("000000000000"))

                    JISYFDW(98, OUTCNT) = If((JU0213) >= 0, "0" & Math.Abs(Decimal.Parse(JU0213)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0213)).ToString("000000000000"))

                    JISYFDW(99, OUTCNT) = If((JU0214) >= 0, "0" & Math.Abs(Decimal.Parse(JU0214)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0214)).ToString("000000000000"))

                    JISYFDW(100, OUTCNT) = If((JU0215) >= 0, "0" & Math.Abs(Decimal.Parse(JU0215)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0215)).ToString("000000000000"))

                    ' Field 101, t2's J0017, is scaled by 100000, as are fields 83 and 92.
                    JISYFDW(101, OUTCNT) = If((JU0216) >= 0, "0" & Math.Abs(Decimal.Parse((JU0216) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((JU0216) * 100000)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) = If((JU0217) >= 0, "0" & Math.Abs(Decimal.Parse(JU0217)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0217)).ToString("000000000000"))

                    JISYFDW(103, OUTCNT) = If((JU0218) >= 0, "0" & Math.Abs(Decimal.Parse(JU0218)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0218)).ToString("000000000000"))

                    ' J0001 of t3 goes to field 50, and its amounts fill fields 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(JU03S) < 10, JU03S & New String(" ", 10 - LenB(JU03S)), JU03S)

                    JISYFDW(104, OUTCNT) = If((JU03Y) >= 0, "0" & Math.Abs(Decimal.Parse(JU03Y)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU03Y)).ToString("000000000000"))

                    JISYFDW(105, OUTCNT) = If((JU0311) >= 0, "0" & Math.Abs(Decimal.Parse(JU0311)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0311)).ToString("000000000000"))

                    JISYFDW(106, OUTCNT) = If((JU0312) >= 0, "0" & Math.Abs(Decimal.Parse(JU0312)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0312)).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) = If((JU0313) >= 0, "0" & Math.Abs(Decimal.Parse(JU0313)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0313)).ToString("000000000000"))

                    JISYFDW(108, OUTCNT) = If((JU0314) >= 0, "0" & Math.Abs(Decimal.Parse(JU0314)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0314)).ToString("000000000000"))

                    JISYFDW(109, OUTCNT) = If((JU0315) >= 0, "0" & Math.Abs(Decimal.Parse(JU0315)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0315)).ToString("000000000000"))

                    ' Field 110, t3's J0017, is scaled by 100000.
                    JISYFDW(110, OUTCNT) = If((JU0316) >= 0, "0" & Math.Abs(Decimal.Parse((JU0316) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((JU0316) * 100000)).ToString("000000000000"))

                    JISYFDW(111, OUTCNT) = If((JU0317) >= 0, "0" & Math.Abs(Decimal.Parse(JU0317)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0317)).ToString("000000000000"))

                    JISYFDW(112, OUTCNT) = If((JU0318) >= 0, "0" & Math.Abs(Decimal.Parse(JU0318)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0318)).ToString("000000000000"))

                    ' J0001 of t4 goes to field 51, and its amounts fill fields 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(JU04S) < 10, JU04S & New String(" ", 10 - LenB(JU04S)), JU04S)

                    JISYFDW(113, OUTCNT) = If((JU04Y) >= 0, "0" & Math.Abs(Decimal.Parse(JU04Y)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU04Y)).ToString("000000000000"))

                    JISYFDW(114, OUTCNT) = If((JU0411) >= 0, "0" & Math.Abs(Decimal.Parse(JU0411)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0411)).ToString("000000000000"))

                    JISYFDW(115, OUTCNT) = If((JU0412) >= 0, "0" & Math.Abs(Decimal.Parse(JU0412)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0412)).ToString("000000000000"))

                    JISYFDW(116, OUTCNT) = If((JU0413) >= 0, "0" & Math.Abs(Decimal.Parse(JU0413)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0413)).ToString("000000000000"))

                    JISYFDW(117, OUTCNT) = If((JU0414) >= 0, "0" & Math.Abs(Decimal.Parse(JU0414)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0414)).ToString("000000000000"))

                    JISYFDW(118, OUTCNT) = If((JU0415) >= 0, "0" & Math.Abs(Decimal.Parse(JU0415)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0415)).ToString("000000000000"))

                    ' Field 119, t4's J0017, is scaled by 100000.
                    JISYFDW(119, OUTCNT) = If((JU0416) >= 0, "0" & Math.Abs(Decimal.Parse((JU0416) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((JU0416) * 100000)).ToString("000000000000"))

                    JISYFDW(120, OUTCNT) = If((JU0417) >= 0, "0" & Math.Abs(Decimal.Parse(JU0417)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0417)).ToString("000000000000"))

                    JISYFDW(121, OUTCNT) = If((JU0418) >= 0, "0" & Math.Abs(Decimal.Parse(JU0418)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0418)).ToString("000000000000"))

                    ' J0001 of t5 goes to field 52, and its amounts fill fields 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(JU05S) < 10, JU05S & New String(" ", 10 - LenB(JU05S)), JU05S)

                    JISYFDW(122, OUTCNT) = If((JU05Y) >= 0, "0" & Math.Abs(Decimal.Parse(JU05Y)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU05Y)).ToString("000000000000"))

                    JISYFDW(123, OUTCNT) = If((JU0511) >= 0, "0" & Math.Abs(Decimal.Parse(JU0511)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0511)).ToString("000000000000"))

                    JISYFDW(124, OUTCNT) = If((JU0512) >= 0, "0" & Math.Abs(Decimal.Parse(JU0512)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0512)).ToString("000000000000"))

                    JISYFDW(125, OUTCNT) = If((JU0513) >= 0, "0" & Math.Abs(Decimal.Parse(JU0513)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0513)).ToString("000000000000"))

                    JISYFDW(126, OUTCNT) = If((JU0514) >= 0, "0" & Math.Abs(Decimal.Parse(JU0514)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0514)).ToString("000000000000"))

                    JISYFDW(127, OUTCNT) = If((JU0515) >= 0, "0" & Math.Abs(Decimal.Parse(JU0515)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0515)).ToString("000000000000"))

                    ' Field 128, t5's J0017, is scaled by 100000.
                    JISYFDW(128, OUTCNT) = If((JU0516) >= 0, "0" & Math.Abs(Decimal.Parse((JU0516) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((JU0516) * 100000)).ToString("000000000000"))

                    JISYFDW(129, OUTCNT) = If((JU0517) >= 0, "0" & Math.Abs(Decimal.Parse(JU0517)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0517)).ToString("000000000000"))

                    JISYFDW(130, OUTCNT) = If((JU0518) >= 0, "0" & Math.Abs(Decimal.Parse(JU0518)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0518)).ToString("000000000000"))

                    ' J0001 of t6 goes to field 53, the last text field.
                    JISYFDW(53, OUTCNT) = If(LenB(JU06S) < 10, JU06S & New String(" ", 10 - LenB(JU06S)), JU06S)
                    ' The t6 block fills fields 131 to 139.
                    JISYFDW(131, OUTCNT) = If((JU06Y) >= 0, "0" & Math.Abs(Decimal.Parse(JU06Y)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU06Y)).ToString("000000000000"))

                    JISYFDW(132, OUTCNT) = If((JU0611) >= 0, "0" & Math.Abs(Decimal.Parse(JU0611)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0611)).ToString("000000000000"))

                    JISYFDW(133, OUTCNT) = If((JU0612) >= 0, "0" & Math.Abs(Decimal.Parse(JU0612)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0612)).ToString("000000000000"))

                    JISYFDW(134, OUTCNT) = If((JU0613) >= 0, "0" & Math.Abs(Decimal.Parse(JU0613)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0613)).ToString("000000000000"))

                    JISYFDW(135, OUTCNT) = If((JU0614) >= 0, "0" & Math.Abs(Decimal.Parse(JU0614)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0614)).ToString("000000000000"))

                    JISYFDW(136, OUTCNT) = If((JU0615) >= 0, "0" & Math.Abs(Decimal.Parse(JU0615)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0615)).ToString("000000000000"))

                    ' Field 137, t6's J0017, is the last field scaled by 100000.
                    JISYFDW(137, OUTCNT) = If((JU0616) >= 0, "0" & Math.Abs(Decimal.Parse((JU0616) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((JU0616) * 100000)).ToString("000000000000"))

                    JISYFDW(138, OUTCNT) = If((JU0617) >= 0, "0" & Math.Abs(Decimal.Parse(JU0617)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0617)).ToString("000000000000"))

                    ' Field 139 is the last field written for this record, and the loop then reads
                    ' the next outer row.
                    JISYFDW(139, OUTCNT) = If((JU0618) >= 0, "0" & Math.Abs(Decimal.Parse(JU0618)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(JU0618)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as the
            ' inner exception. Records already appended to JISYFDW and the raised OUTCNT are not
            ' undone.
            Throw New Exception("DJOY07021F02 " & ex.Message, ex)

        Finally
            ' Closes the outer and inner readers on every path, including when a query or a
            ' conversion throws.
            If Not drB Is Nothing Then
                drB.Dispose()
            End If
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception was raised, so every normal return is True.
        DJOY07021F02 = True

    End Function
End Class
