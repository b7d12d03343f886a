' Builds fixed-width output fields for one report from table JISY08F121Z and appends them to the
' shared two-dimensional array JISYFDW, one column per matched row. A first query selects the DIV
' 16 rows for a range of years and one prefecture code, and can be narrowed to one insurer code.
' For each of those rows, a second query self-joins the same table to fetch the six companion rows
' with DIV 17 to 22 that share its year, prefecture and insurer. The text column and nine numeric
' columns of all seven rows are padded or formatted with a sign and zeros into fixed slots of the
' new JISYFDW column. OUTCNT counts the columns across calls. Any failure is rethrown with the
' method name prefixed; otherwise the function returns True.
Imports System
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' FPDFile 20119一覧表
    ''' </summary>
    Public Function DJOY07011FZ04(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                                    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the DIV 16 rows. It stays open while R_Reader2 is opened and read for
        ' each of its rows.
        Dim R_Reader As OdbcDataReader
        ' Reader for the companion rows. It is replaced once per outer row and disposed before
        ' each replacement and again in Finally.
        Dim R_Reader2 As OdbcDataReader
        Dim SQL As String = ""
        ' Rebuilt from an empty string for every outer row, because it embeds that row's year,
        ' prefecture and insurer.
        Dim SQL2 As String = ""

        ' Columns carry a tb1_ alias prefix, and the reads in the loop look them up by those
        ' aliases. Renaming an alias here means renaming it at every read below.
        SQL = "Select "
        ' NENDO, TCD and HCD identify the row. They are reused below to build SQL2 and to fill
        ' slots 0 to 2 and slot 5.
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        ' J0001 is padded with spaces further down rather than formatted as a number.
        SQL += ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0019 are compared with zero and passed to Decimal.Parse further down, so each
        ' must hold a value that converts to a number.
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0016 As tb1_J0016"
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "

        ' Only DIV 16 rows are chosen by the conditions below. Their DIV 17 to 22 companions come
        ' from SQL2 inside the loop.
        SQL += " from JISY08F121Z As tb1 "
        ' An empty insurer code selects every qualifying insurer in the prefecture. Any other
        ' value adds an HCD filter; apart from that, both branches apply the same conditions.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Both years are quoted text with each single quote doubled, so BETWEEN compares them
            ' as strings. The prefecture code is inserted unquoted. A row also needs a matching
            ' 保険者マスタ entry, a 報告マスタ J_FPD of 1, and an HCD outside the text codes 901 to 914.
            SQL += " where " & _
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
            "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
            "  and   tb1.DIV=16" & _
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
            "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the branch above, plus HCD equal to the given insurer code, which
            ' is also inserted unquoted.
            SQL += " where " & _
            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
            "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
            "  and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
            "  and   tb1.DIV=16" & _
            " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & _
            "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' All database work sits inside this Try so that Finally can dispose both readers however
        ' the loop ends.
        Try
            ' The result starts as False but is never returned that way. A failure leaves through
            ' the rethrow in Catch, and a normal exit sets True after the Try.
            DJOY07011FZ04 = False
            ' dbj.ExecuteSql2 hands back an open reader, and this method disposes it in Finally.
            R_Reader = dbj.ExecuteSql2(SQL)

            ' With no matching rows, nothing is appended, OUTCNT and JISYFDW stay as they were,
            ' and the method still returns True.
            If R_Reader.HasRows Then
                ' Each outer row adds exactly one JISYFDW column, even when its companion rows are
                ' missing or incomplete.
                Do Until R_Reader.Read = False

                    Dim gYear As Date
                    ' The year value is converted to a Date so SQL2 can match it as yyyy/MM/dd
                    ' text. A value CDate cannot read as a date raises an error, which the Catch
                    ' turns into this method's exception.
                    gYear = CDate(R_Reader!tb1_NENDO)

                    SQL2 = ""
                    ' Each alias t1 to t6 contributes J0001 and J0011 to J0019 under its own
                    ' prefix. That gives 60 columns, in the same order the array slots are filled
                    ' below.
                    SQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' Six copies of the same table. The conditions that follow tie t2 to t6 to
                    ' t1's year, prefecture and insurer. The join returns a row only when all six
                    ' DIV values exist for that key.
                    SQL2 += " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6"
                    SQL2 += " WHERE t1.NENDO = t2.NENDO"
                    SQL2 += " AND t1.TCD   = t2.TCD"
                    SQL2 += " AND t1.HCD   = t2.HCD"
                    SQL2 += " AND t1.NENDO = t3.NENDO"
                    SQL2 += " AND t1.TCD   = t3.TCD"
                    SQL2 += " AND t1.HCD   = t3.HCD"
                    SQL2 += " AND t1.NENDO = t4.NENDO"
                    SQL2 += " AND t1.TCD   = t4.TCD"
                    SQL2 += " AND t1.HCD   = t4.HCD"
                    SQL2 += " AND t1.NENDO = t5.NENDO"
                    SQL2 += " AND t1.TCD   = t5.TCD"
                    SQL2 += " AND t1.HCD   = t5.HCD"
                    SQL2 += " AND t1.NENDO = t6.NENDO"
                    SQL2 += " AND t1.TCD   = t6.TCD"
                    SQL2 += " AND t1.HCD   = t6.HCD"
                    ' t1 is pinned to the current outer row's key. TCD and HCD are read from the
                    ' outer reader and inserted unquoted.
                    SQL2 += " AND  t1.NENDO='" & gYear.ToString("yyyy/MM/dd") & "'"
                    SQL2 += " AND t1.TCD=" & R_Reader("tb1_TCD")
                    SQL2 += " AND t1.HCD=" & R_Reader("tb1_HCD")

                    ' The database evaluates these sums, so t1 to t6 select DIV 17 to 22 in turn.
                    ' t1 (DIV 17) fills array slots 0 to 9, and t6 (DIV 22) fills slots 50 to 59.
                    SQL2 += " AND t1.DIV=01+16" & _
                        " AND t2.DIV=02+16" & _
                        " AND t3.DIV=03+16" & _
                        " AND t4.DIV=04+16" & _
                        " AND t5.DIV=05+16" & _
                        " AND t6.DIV=06+16"

                    ' Disposing the previous row's reader before opening the next keeps at most
                    ' one companion reader open at a time.
                    If R_Reader2 IsNot Nothing Then R_Reader2.Dispose()
                    ' The companion query runs once per outer row, so the number of database round
                    ' trips grows with the number of DIV 16 rows.
                    R_Reader2 = dbj.ExecuteSql2(SQL2)

                    ' An upper bound of 60 gives 61 slots. Slots 0 to 59 hold six blocks of ten,
                    ' one per companion row. Offset 0 of a block is J0001 and offsets 1 to 9 are
                    ' J0011 to J0019. Slot 60 is never written.
                    Dim aryList1(60) As String
                    ' Sets every numeric slot to "0" except the J0017 ones (offset 7 of each
                    ' block), so a missing row or a null value still formats as zero further down.
                    ' The J0001 slots (offset 0) and the J0017 slots get no default and stay
                    ' Nothing until a value is read.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        aryList1(k) = "0"
                    Next

                    ' Only the first row of the join is read. If the join returns nothing, every
                    ' slot keeps the default set above.
                    If R_Reader2.HasRows AndAlso R_Reader2.Read() Then

                        ' A null column leaves its slot untouched, so it keeps its "0" default or
                        ' stays Nothing. A non-null value is stored as its string form.
                        If IsDBNull(R_Reader2("t1_J0001")) Then
                        Else
                            aryList1(0) = R_Reader2("t1_J0001")
                        End If
                        ' Offsets 1 to 9 take J0011 to J0019 in order. t1's J0011 lands in slot 1
                        ' and its J0019 in slot 9.
                        If IsDBNull(R_Reader2("t1_J0011")) Then
                        Else
                            aryList1(1) = R_Reader2("t1_J0011")
                        End If
                        If IsDBNull(R_Reader2("t1_J0012")) Then
                        Else
                            aryList1(2) = R_Reader2("t1_J0012")
                        End If
                        If IsDBNull(R_Reader2("t1_J0013")) Then
                        Else
                            aryList1(3) = R_Reader2("t1_J0013")
                        End If
                        If IsDBNull(R_Reader2("t1_J0014")) Then
                        Else
                            aryList1(4) = R_Reader2("t1_J0014")
                        End If
                        If IsDBNull(R_Reader2("t1_J0015")) Then
                        Else
                            aryList1(5) = R_Reader2("t1_J0015")
                        End If
                        If IsDBNull(R_Reader2("t1_J0016")) Then
                        Else
                            aryList1(6) = R_Reader2("t1_J0016")
                        End If
                        If IsDBNull(R_Reader2("t1_J0017")) Then
                        Else
                            ' This J0017 slot has no "0" default, so a null value here leaves it
                            ' as Nothing.
                            aryList1(7) = R_Reader2("t1_J0017")
                        End If
                        If IsDBNull(R_Reader2("t1_J0018")) Then
                        Else
                            aryList1(8) = R_Reader2("t1_J0018")
                        End If
                        If IsDBNull(R_Reader2("t1_J0019")) Then
                        Else
                            aryList1(9) = R_Reader2("t1_J0019")
                        End If
                        ' t2, the DIV 18 row, starts the second block at slot 10.
                        If IsDBNull(R_Reader2("t2_J0001")) Then
                        Else
                            aryList1(10) = R_Reader2("t2_J0001")
                        End If
                        If IsDBNull(R_Reader2("t2_J0011")) Then
                        Else
                            aryList1(11) = R_Reader2("t2_J0011")
                        End If
                        If IsDBNull(R_Reader2("t2_J0012")) Then
                        Else
                            aryList1(12) = R_Reader2("t2_J0012")
                        End If
                        If IsDBNull(R_Reader2("t2_J0013")) Then
                        Else
                            aryList1(13) = R_Reader2("t2_J0013")
                        End If
                        If IsDBNull(R_Reader2("t2_J0014")) Then
                        Else
                            aryList1(14) = R_Reader2("t2_J0014")
                        End If
                        If IsDBNull(R_Reader2("t2_J0015")) Then
                        Else
                            aryList1(15) = R_Reader2("t2_J0015")
                        End If
                        If IsDBNull(R_Reader2("t2_J0016")) Then
                        Else
                            aryList1(16) = R_Reader2("t2_J0016")
                        End If
                        If IsDBNull(R_Reader2("t2_J0017")) Then
                        Else
                            aryList1(17) = R_Reader2("t2_J0017")
                        End If
                        If IsDBNull(R_Reader2("t2_J0018")) Then
                        Else
                            aryList1(18) = R_Reader2("t2_J0018")
                        End If
                        If IsDBNull(R_Reader2("t2_J0019")) Then
                        Else
                            aryList1(19) = R_Reader2("t2_J0019")
                        End If
                        ' t3, the DIV 19 row, fills slots 20 to 29.
                        If IsDBNull(R_Reader2("t3_J0001")) Then
                        Else
                            aryList1(20) = R_Reader2("t3_J0001")
                        End If
                        If IsDBNull(R_Reader2("t3_J0011")) Then
                        Else
                            aryList1(21) = R_Reader2("t3_J0011")
                        End If
                        If IsDBNull(R_Reader2("t3_J0012")) Then
                        Else
                            aryList1(22) = R_Reader2("t3_J0012")
                        End If
                        If IsDBNull(R_Reader2("t3_J0013")) Then
                        Else
                            aryList1(23) = R_Reader2("t3_J0013")
                        End If
                        If IsDBNull(R_Reader2("t3_J0014")) Then
                        Else
                            aryList1(24) = R_Reader2("t3_J0014")
                        End If
                        If IsDBNull(R_Reader2("t3_J0015")) Then
                        Else
                            aryList1(25) = R_Reader2("t3_J0015")
                        End If
                        If IsDBNull(R_Reader2("t3_J0016")) Then
                        Else
                            aryList1(26) = R_Reader2("t3_J0016")
                        End If
                        If IsDBNull(R_Reader2("t3_J0017")) Then
                        Else
                            aryList1(27) = R_Reader2("t3_J0017")
                        End If
                        If IsDBNull(R_Reader2("t3_J0018")) Then
                        Else
                            aryList1(28) = R_Reader2("t3_J0018")
                        End If
                        If IsDBNull(R_Reader2("t3_J0019")) Then
                        Else
                            aryList1(29) = R_Reader2("t3_J0019")
                        End If
                        ' t4, the DIV 20 row, fills slots 30 to 39.
                        If IsDBNull(R_Reader2("t4_J0001")) Then
                        Else
                            aryList1(30) = R_Reader2("t4_J0001")
                        End If
                        If IsDBNull(R_Reader2("t4_J0011")) Then
                        Else
                            aryList1(31) = R_Reader2("t4_J0011")
                        End If
                        If IsDBNull(R_Reader2("t4_J0012")) Then
                        Else
                            aryList1(32) = R_Reader2("t4_J0012")
                        End If
                        If IsDBNull(R_Reader2("t4_J0013")) Then
                        Else
                            aryList1(33) = R_Reader2("t4_J0013")
                        End If
                        If IsDBNull(R_Reader2("t4_J0014")) Then
                        Else
                            aryList1(34) = R_Reader2("t4_J0014")
                        End If
                        If IsDBNull(R_Reader2("t4_J0015")) Then
                        Else
                            aryList1(35) = R_Reader2("t4_J0015")
                        End If
                        If IsDBNull(R_Reader2("t4_J0016")) Then
                        Else
                            aryList1(36) = R_Reader2("t4_J0016")
                        End If
                        If IsDBNull(R_Reader2("t4_J0017")) Then
                        Else
                            aryList1(37) = R_Reader2("t4_J0017")
                        End If
                        If IsDBNull(R_Reader2("t4_J0018")) Then
                        Else
                            aryList1(38) = R_Reader2("t4_J0018")
                        End If
                        If IsDBNull(R_Reader2("t4_J0019")) Then
                        Else
                            aryList1(39) = R_Reader2("t4_J0019")
                        End If
                        ' t5, the DIV 21 row, fills slots 40 to 49.
                        If IsDBNull(R_Reader2("t5_J0001")) Then
                        Else
                            aryList1(40) = R_Reader2("t5_J0001")
                        End If
                        If IsDBNull(R_Reader2("t5_J0011")) Then
                        Else
                            aryList1(41) = R_Reader2("t5_J0011")
                        End If
                        If IsDBNull(R_Reader2("t5_J0012")) Then
                        Else
                            aryList1(42) = R_Reader2("t5_J0012")
                        End If
                        If IsDBNull(R_Reader2("t5_J0013")) Then
                        Else
                            aryList1(43) = R_Reader2("t5_J0013")
                        End If
                        If IsDBNull(R_Reader2("t5_J0014")) Then
                        Else
                            aryList1(44) = R_Reader2("t5_J0014")
                        End If
                        If IsDBNull(R_Reader2("t5_J0015")) Then
                        Else
                            aryList1(45) = R_Reader2("t5_J0015")
                        End If
                        If IsDBNull(R_Reader2("t5_J0016")) Then
                        Else
                            aryList1(46) = R_Reader2("t5_J0016")
                        End If
                        If IsDBNull(R_Reader2("t5_J0017")) Then
                        Else
                            aryList1(47) = R_Reader2("t5_J0017")
                        End If
                        If IsDBNull(R_Reader2("t5_J0018")) Then
                        Else
                            aryList1(48) = R_Reader2("t5_J0018")
                        End If
                        If IsDBNull(R_Reader2("t5_J0019")) Then
                        Else
                            aryList1(49) = R_Reader2("t5_J0019")
                        End If
                        ' t6, the DIV 22 row, fills slots 50 to 59, the last block.
                        If IsDBNull(R_Reader2("t6_J0001")) Then
                        Else
                            aryList1(50) = R_Reader2("t6_J0001")
                        End If
                        If IsDBNull(R_Reader2("t6_J0011")) Then
                        Else
                            aryList1(51) = R_Reader2("t6_J0011")
                        End If
                        If IsDBNull(R_Reader2("t6_J0012")) Then
                        Else
                            aryList1(52) = R_Reader2("t6_J0012")
                        End If
                        If IsDBNull(R_Reader2("t6_J0013")) Then
                        Else
                            aryList1(53) = R_Reader2("t6_J0013")
                        End If
                        If IsDBNull(R_Reader2("t6_J0014")) Then
                        Else
                            aryList1(54) = R_Reader2("t6_J0014")
                        End If
                        If IsDBNull(R_Reader2("t6_J0015")) Then
                        Else
                            aryList1(55) = R_Reader2("t6_J0015")
                        End If
                        If IsDBNull(R_Reader2("t6_J0016")) Then
                        Else
                            aryList1(56) = R_Reader2("t6_J0016")
                        End If
                        If IsDBNull(R_Reader2("t6_J0017")) Then
                        Else
                            aryList1(57) = R_Reader2("t6_J0017")
                        End If
                        If IsDBNull(R_Reader2("t6_J0018")) Then
                        Else
                            aryList1(58) = R_Reader2("t6_J0018")
                        End If
                        If IsDBNull(R_Reader2("t6_J0019")) Then
                        Else
                            aryList1(59) = R_Reader2("t6_J0019")
                        End If

                    End If

                    ' The sXY locals regroup the array by field. X names the field: 1 for J0001, 2
                    ' to 9 for J0011 to J0018, and A for J0019. Y is the companion row, 1 to 6.
                    ' The slot is (Y-1)*10 plus the field offset; for example, s43 is
                    ' aryList1(23), which is J0013 of t3.
                    Dim s11 As String = aryList1(0)
                    Dim s12 As String = aryList1(10)
                    Dim s13 As String = aryList1(20)
                    Dim s14 As String = aryList1(30)
                    Dim s15 As String = aryList1(40)
                    Dim s16 As String = aryList1(50)

                    ' The s2Y values are the J0011 fields, taken from offset 1 of each block:
                    ' slots 1, 11, 21, 31, 41 and 51.
                    Dim s21 As String = aryList1(1)
                    Dim s22 As String = aryList1(11)
                    Dim s23 As String = aryList1(21)
                    Dim s24 As String = aryList1(31)
                    Dim s25 As String = aryList1(41)
                    Dim s26 As String = aryList1(51)

                    Dim s31 As String = aryList1(2)
                    Dim s32 As String = aryList1(12)
                    Dim s33 As String = aryList1(22)
                    Dim s34 As String = aryList1(32)
                    Dim s35 As String = aryList1(42)
                    Dim s36 As String = aryList1(52)

                    Dim s41 As String = aryList1(3)
                    Dim s42 As String = aryList1(13)
                    Dim s43 As String = aryList1(23)
                    Dim s44 As String = aryList1(33)
                    Dim s45 As String = aryList1(43)
                    Dim s46 As String = aryList1(53)

                    Dim s51 As String = aryList1(4)
                    Dim s52 As String = aryList1(14)
                    Dim s53 As String = aryList1(24)
                    Dim s54 As String = aryList1(34)
                    Dim s55 As String = aryList1(44)
                    Dim s56 As String = aryList1(54)

                    Dim s61 As String = aryList1(5)
                    Dim s62 As String = aryList1(15)
                    Dim s63 As String = aryList1(25)
                    Dim s64 As String = aryList1(35)
                    Dim s65 As String = aryList1(45)
                    Dim s66 As String = aryList1(55)

                    Dim s71 As String = aryList1(6)
                    Dim s72 As String = aryList1(16)
                    Dim s73 As String = aryList1(26)
                    Dim s74 As String = aryList1(36)
                    Dim s75 As String = aryList1(46)
                    Dim s76 As String = aryList1(56)

                    ' The s8Y values are the J0017 fields, from slots 7, 17, 27, 37, 47 and 57,
                    ' which had no "0" default.
                    Dim s81 As String = aryList1(7)
                    Dim s82 As String = aryList1(17)
                    Dim s83 As String = aryList1(27)
                    Dim s84 As String = aryList1(37)
                    Dim s85 As String = aryList1(47)
                    Dim s86 As String = aryList1(57)

                    Dim s91 As String = aryList1(8)
                    Dim s92 As String = aryList1(18)
                    Dim s93 As String = aryList1(28)
                    Dim s94 As String = aryList1(38)
                    Dim s95 As String = aryList1(48)
                    Dim s96 As String = aryList1(58)

                    Dim sA1 As String = aryList1(9)
                    Dim sA2 As String = aryList1(19)
                    Dim sA3 As String = aryList1(29)
                    Dim sA4 As String = aryList1(39)
                    Dim sA5 As String = aryList1(49)
                    Dim sA6 As String = aryList1(59)

                    ' OUTCNT is shared across calls. It is raised before the resize so the new
                    ' column index equals the new count; for example, going from 4 to 5 writes
                    ' this row to column 5.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only change the last dimension, so the first bound must
                    ' stay 200 on every resize. The second dimension grows by one column per row,
                    ' and all earlier columns are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Slot 0 holds the last two digits of the NENDO year, parsed from the value's
                    ' text form under the current culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(R_Reader("tb1_NENDO")).ToString("yy")
                    ' Val turns the code into a number and the format pads it with zeros. A TCD of
                    ' 7 becomes "07", and on the next line an HCD of 12 becomes "012".
                    JISYFDW(1, OUTCNT) = Val(R_Reader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(R_Reader("tb1_HCD")).ToString("000")
                    ' Slot 3 always holds the fixed text "04" for rows from this method.
                    JISYFDW(3, OUTCNT) = "04"
                    ' Slot 4 is the run date, not the data year: today as six digits, two each for
                    ' year, month and day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 looks up DIV in 保険者マスタ for this HCD and TCD. Val reads its leading
                    ' number, giving 0 when there is none, and the "0" format writes it without
                    ' padding, so a DIV of 3 gives "3".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & R_Reader("tb1_HCD") & " and TCD=" & R_Reader("tb1_TCD"))).ToString("0")

                    ' Slot 6 is filler of 84 spaces. In this method, slots 7 to 46, 54 to 76 and
                    ' 140 to 200 are never written.
                    JISYFDW(6, OUTCNT) = New String(CType(" ", Char), 84)

                    ' Text fields are padded on the right with spaces up to 10, counted by the
                    ' length LenB reports; a length of 6 gets 4 spaces. A value of length 10 or
                    ' more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(R_Reader("tb1_J0001")) < 10, R_Reader("tb1_J0001") & New String(CType(" ", Char), 10 - LenB(R_Reader("tb1_J0001"))), R_Reader("tb1_J0001"))
                    ' Each number becomes 13 characters. The first is a sign: "0" for zero or
                    ' more, "-" for less than zero. Then comes the absolute value, rounded to a
                    ' whole number and padded to 12 digits. For example, 1234 gives
                    ' "0000000001234" and -56.4 gives "-000000000056".
                    JISYFDW(77, OUTCNT) = If(R_Reader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0011"))).ToString("000000000000"))
                    ' The same rule repeats for each following field, from J0012 at slot 78
                    ' through J0019 at slot 85.
                    JISYFDW(78, OUTCNT) = If(R_Reader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(R_Reader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(R_Reader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(R_Reader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(R_Reader("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0016"))).ToString("000000000000"))
                    ' Only J0017 is multiplied by 100000 before formatting, which keeps five
                    ' decimal places as whole digits. For example, 0.12345 becomes 12345 and is
                    ' written "0000000012345", and -0.5 becomes "-000000050000".
                    JISYFDW(83, OUTCNT) = If(R_Reader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(R_Reader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(R_Reader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(R_Reader("tb1_J0019"))).ToString("000000000000"))

                    ' Each companion row k (1 for DIV 17 up to 6 for DIV 22) writes its text to
                    ' slot 47+k and its nine numbers to slots 77+9k through 85+9k. For k = 1 that
                    ' is slot 48 and slots 86 to 94.
                    JISYFDW(48, OUTCNT) = If(LenB(s11) < 10, s11 & New String(CType(" ", Char), 10 - LenB(s11)), s11)

                    ' CDbl chooses the sign branch and Decimal.Parse produces the digits. A slot
                    ' defaulted to "0" therefore writes "0000000000000".
                    JISYFDW(86, OUTCNT) = If(CDbl(s21) >= 0, "0" & Math.Abs(Decimal.Parse(s21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s21)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(s31) >= 0, "0" & Math.Abs(Decimal.Parse(s31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s31)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(s41) >= 0, "0" & Math.Abs(Decimal.Parse(s41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s41)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(s51) >= 0, "0" & Math.Abs(Decimal.Parse(s51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s51)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(s61) >= 0, "0" & Math.Abs(Decimal.Parse(s61)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s61)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(s71) >= 0, "0" & Math.Abs(Decimal.Parse(s71)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s71)).ToString("000000000000"))
                    ' The J0017 value of the DIV 17 row is scaled by 100000, exactly as for the
                    ' main row at slot 83.
                    JISYFDW(92, OUTCNT) = If(CDbl(s81) >= 0, "0" & Math.Abs(Decimal.Parse(s81 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s81 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(s91) >= 0, "0" & Math.Abs(Decimal.Parse(s91)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s91)).ToString("000000000000"))
                    ' J0019 of the DIV 17 row closes its block at slot 94.
                    JISYFDW(94, OUTCNT) = If(CDbl(sA1) >= 0, "0" & Math.Abs(Decimal.Parse(sA1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA1)).ToString("000000000000"))

                    ' The DIV 18 row's text goes to slot 49, and its numbers follow at slots 95 to
                    ' 103.
                    JISYFDW(49, OUTCNT) = If(LenB(s12) < 10, s12 & New String(CType(" ", Char), 10 - LenB(s12)), s12)

                    JISYFDW(95, OUTCNT) = If(CDbl(s22) >= 0, "0" & Math.Abs(Decimal.Parse(s22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s22)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(s32) >= 0, "0" & Math.Abs(Decimal.Parse(s32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s32)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(s42) >= 0, "0" & Math.Abs(Decimal.Parse(s42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s42)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(s52) >= 0, "0" & Math.Abs(Decimal.Parse(s52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s52)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(s62) >= 0, "0" & Math.Abs(Decimal.Parse(s62)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s62)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(s72) >= 0, "0" & Math.Abs(Decimal.Parse(s72)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s72)).ToString("000000000000"))
                    ' Slot 101 is the DIV 18 row's J0017, scaled by 100000 like the others in that
                    ' position.
                    JISYFDW(101, OUTCNT) = If(CDbl(s82) >= 0, "0" & Math.Abs(Decimal.Parse(s82 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s82 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(s92) >= 0, "0" & Math.Abs(Decimal.Parse(s92)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s92)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(sA2) >= 0, "0" & Math.Abs(Decimal.Parse(sA2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA2)).ToString("000000000000"))

                    ' The DIV 19 row's text goes to slot 50, and its numbers fill slots 104 to
                    ' 112.
                    JISYFDW(50, OUTCNT) = If(LenB(s13) < 10, s13 & New String(CType(" ", Char), 10 - LenB(s13)), s13)

                    JISYFDW(104, OUTCNT) = If(CDbl(s23) >= 0, "0" & Math.Abs(Decimal.Parse(s23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s23)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(s33) >= 0, "0" & Math.Abs(Decimal.Parse(s33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s33)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(s43) >= 0, "0" & Math.Abs(Decimal.Parse(s43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s43)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(s53) >= 0, "0" & Math.Abs(Decimal.Parse(s53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s53)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(s63) >= 0, "0" & Math.Abs(Decimal.Parse(s63)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s63)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(s73) >= 0, "0" & Math.Abs(Decimal.Parse(s73)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s73)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(s83) >= 0, "0" & Math.Abs(Decimal.Parse(s83 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s83 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(s93) >= 0, "0" & Math.Abs(Decimal.Parse(s93)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s93)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(sA3) >= 0, "0" & Math.Abs(Decimal.Parse(sA3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA3)).ToString("000000000000"))

                    ' The DIV 20 row's text goes to slot 51, and its numbers fill slots 113 to
                    ' 121.
                    JISYFDW(51, OUTCNT) = If(LenB(s14) < 10, s14 & New String(CType(" ", Char), 10 - LenB(s14)), s14)

                    JISYFDW(113, OUTCNT) = If(CDbl(s24) >= 0, "0" & Math.Abs(Decimal.Parse(s24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s24)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(s34) >= 0, "0" & Math.Abs(Decimal.Parse(s34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s34)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(s44) >= 0, "0" & Math.Abs(Decimal.Parse(s44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s44)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(s54) >= 0, "0" & Math.Abs(Decimal.Parse(s54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s54)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(s64) >= 0, "0" & Math.Abs(Decimal.Parse(s64)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s64)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(s74) >= 0, "0" & Math.Abs(Decimal.Parse(s74)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s74)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(s84) >= 0, "0" & Math.Abs(Decimal.Parse(s84 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s84 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(s94) >= 0, "0" & Math.Abs(Decimal.Parse(s94)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s94)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(sA4) >= 0, "0" & Math.Abs(Decimal.Parse(sA4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA4)).ToString("000000000000"))

                    ' The DIV 21 row's text goes to slot 52, and its numbers fill slots 122 to
                    ' 130.
                    JISYFDW(52, OUTCNT) = If(LenB(s15) < 10, s15 & New String(CType(" ", Char), 10 - LenB(s15)), s15)

                    JISYFDW(122, OUTCNT) = If(CDbl(s25) >= 0, "0" & Math.Abs(Decimal.Parse(s25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s25)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(s35) >= 0, "0" & Math.Abs(Decimal.Parse(s35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s35)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(s45) >= 0, "0" & Math.Abs(Decimal.Parse(s45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s45)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(s55) >= 0, "0" & Math.Abs(Decimal.Parse(s55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s55)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(s65) >= 0, "0" & Math.Abs(Decimal.Parse(s65)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s65)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(s75) >= 0, "0" & Math.Abs(Decimal.Parse(s75)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s75)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(s85) >= 0, "0" & Math.Abs(Decimal.Parse(s85 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s85 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(s95) >= 0, "0" & Math.Abs(Decimal.Parse(s95)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s95)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(sA5) >= 0, "0" & Math.Abs(Decimal.Parse(sA5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA5)).ToString("000000000000"))

                    ' The DIV 22 row's text goes to slot 53, and its numbers fill slots 131 to
                    ' 139. Slot 139 is the highest this method writes, within the first bound of
                    ' 200.
                    JISYFDW(53, OUTCNT) = If(LenB(s16) < 10, s16 & New String(CType(" ", Char), 10 - LenB(s16)), s16)

                    JISYFDW(131, OUTCNT) = If(CDbl(s26) >= 0, "0" & Math.Abs(Decimal.Parse(s26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s26)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(s36) >= 0, "0" & Math.Abs(Decimal.Parse(s36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s36)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(s46) >= 0, "0" & Math.Abs(Decimal.Parse(s46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s46)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(s56) >= 0, "0" & Math.Abs(Decimal.Parse(s56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s56)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(s66) >= 0, "0" & Math.Abs(Decimal.Parse(s66)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s66)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(s76) >= 0, "0" & Math.Abs(Decimal.Parse(s76)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s76)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(s86) >= 0, "0" & Math.Abs(Decimal.Parse(s86 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s86 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(s96) >= 0, "0" & Math.Abs(Decimal.Parse(s96)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s96)).ToString("000000000000"))
                    ' Last field of the column. The loop then reads the next DIV 16 row, and each
                    ' new row appends one more column.
                    JISYFDW(139, OUTCNT) = If(CDbl(sA6) >= 0, "0" & Math.Abs(Decimal.Parse(sA6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sA6)).ToString("000000000000"))

                Loop
            End If


        Catch ex As Exception
            ' Any failure, including a conversion error on a single row, stops the whole run. It
            ' surfaces with the method name prefixed and the original error kept as the inner
            ' exception. Columns already appended and the raised OUTCNT are not undone.
            Throw New Exception("DJOY07011FZ04 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and on failure, the companion reader first.
            If R_Reader2 IsNot Nothing Then R_Reader2.Dispose()
            If R_Reader IsNot Nothing Then
                R_Reader.Dispose()
            End If
        End Try

        ' Reached only when the Try completes, so a True result means every selected row received
        ' a column in JISYFDW.
        DJOY07011FZ04 = True

    End Function

End Class
