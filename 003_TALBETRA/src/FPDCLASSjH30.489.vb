' Builds fixed-width output rows for one report form from the table JISY08F11B and appends them to
' the class-level array JISYFDW, using the counter OUTCNT. DJOY07016F10 first reads the DIV 46
' rows for the requested year range and prefecture, and optionally for one insurer. It keeps only
' insurers that exist in 保険者マスタ and are flagged J_FPD=1 in 報告マスタ. For each such row it runs a
' second query that fetches the six category rows sharing the same NENDO, TCD and HCD, gathers
' their values into a flat array, and writes one row of text fields. Each call appends after
' whatever OUTCNT already holds and never clears earlier rows, so callers read JISYFDW and OUTCNT
' after the call.
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' 02表 様式１１（その１）（ＦＰＤ用）
    ''' </summary>
    Public Function DJOY07016F10(ByVal g開始年度 As String, ByVal g終了年度 As String _
                                , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV 46 rows. It stays open for the whole loop and is disposed only
        ' in Finally.
        Dim iBuf As System.Data.Odbc.OdbcDataReader = Nothing
        ' Inner reader, reopened for each outer row. The reader from the previous row is disposed
        ' just before the next query runs, and the last one is disposed in Finally.
        Dim ibuf2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim iSQL As String = ""
        ' Text of the per-row category query, rebuilt from scratch inside the loop for each outer
        ' row.
        Dim iSQL2 As String = ""

        ' The tb1_ aliases are the names the loop reads back from the outer reader. tb1_J0001 and
        ' tb1_J0011 to tb1_J0019 feed columns 47 and 77 to 84 of each output row.
        iSQL = "Select "
        iSQL = iSQL & " tb1.NENDO As tb1_NENDO"
        iSQL = iSQL & ", tb1.TCD As tb1_TCD"
        iSQL = iSQL & ", tb1.HCD As tb1_HCD"
        iSQL = iSQL & ", tb1.J0001 As tb1_J0001"
        iSQL = iSQL & ", tb1.J0011 As tb1_J0011"
        iSQL = iSQL & ", tb1.J0012 As tb1_J0012"
        iSQL = iSQL & ", tb1.J0013 As tb1_J0013"
        iSQL = iSQL & ", tb1.J0014 As tb1_J0014"
        iSQL = iSQL & ", tb1.J0015 As tb1_J0015"
        iSQL = iSQL & ", tb1.J0017 As tb1_J0017"
        iSQL = iSQL & ", tb1.J0018 As tb1_J0018"
        iSQL = iSQL & ", tb1.J0019 As tb1_J0019"
        iSQL = iSQL & ", tb1.NENDO  As tb1_NENDO "
        iSQL = iSQL & ", tb1.TCD  As tb1_TCD "
        iSQL = iSQL & ", tb1.HCD  As tb1_HCD "

        ' JISY08F11B holds every category row. The DIV=46 condition below picks one row per year
        ' and insurer for the outer loop, and the inner query takes the other categories from the
        ' same table.
        iSQL = iSQL & " from JISY08F11B As tb1 "

        ' An empty insurer number selects every insurer of the prefecture. Any other value limits
        ' the query to that one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted text with each single quote doubled, so they stay inside
            ' their literals. TCD goes through Val, so only a number reaches the SQL: "13abc"
            ' becomes 13 and "01" becomes 1. The 報告マスタ subquery must equal 1, so an insurer with
            ' no matching 報告マスタ row yields NULL and is left out. The fourteen codes 901 to 914 are
            ' excluded as text.
            iSQL = iSQL & _
                      " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                      "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                      "  and   tb1.DIV=46" & _
                      " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                      " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter plus HCD=Val(insurer number). A value such as "012" becomes 12 and is
            ' compared as a number, while the exclusion list still compares against the text
            ' codes.
            iSQL = iSQL & _
                       " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                       "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                       "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                        "   and   tb1.DIV=46" & _
                       " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                      " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                      " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " "
        End If

        ' A normal return always ends with True at the bottom, even when nothing matched. Failures
        ' leave by the exception raised in Catch, so the caller never receives this False.
        DJOY07016F10 = False

        Try
            'SQL実行（読込み）
            iBuf = dbj.ExecuteSql2(iSQL)
            ' With no matching rows, nothing is appended and OUTCNT and JISYFDW are left as they
            ' were.
            If iBuf.HasRows Then
                ' One output row is produced per outer row, in whatever order the database returns
                ' them, because the outer query has no ORDER BY.
                While iBuf.Read
                    ' NENDO is read with CDate and later written into the inner query as
                    ' yyyy/MM/dd text. The inner query therefore matches rows whose NENDO compares
                    ' equal to that text form.
                    Dim tmp年度 As DateTime = CDate(iBuf("tb1_NENDO"))
                    iSQL2 = ""
                    ' The same nine J-columns are selected from each of the six aliases and
                    ' renamed t1_ to t6_, so one flat reader row can hold all categories side by
                    ' side.
                    iSQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    iSQL2 += " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row's year, prefecture and insurer. TCD and HCD are appended
                    ' as read from the outer reader, without quotes.
                    iSQL2 = iSQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & tmp年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & iBuf("tb1_TCD") & " AND t1.HCD=" & iBuf("tb1_HCD")
                    ' The six joined rows are the category rows stored under DIV 47 to 52; the
                    ' database adds 01+46 through 06+46. These are inner joins, so a year that
                    ' lacks any one of the six rows returns no row at all, and every category
                    ' value below keeps its start value.
                    iSQL2 += " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"

                    ' Disposing before reuse keeps at most one inner reader open at a time.
                    ' Without this, each loop pass would leave the prior inner reader undisposed
                    ' until the method ends.
                    If ibuf2 IsNot Nothing Then ibuf2.Dispose()
                    ibuf2 = dbj.ExecuteSql2(iSQL2)
                    ' iArray(54) has slots 0 to 54, but only 0 to 53 are filled. Each category
                    ' takes nine slots in the order J0001, J0011-J0015, J0017-J0019, so table tk
                    ' starts at 9*(k-1); t4, for example, starts at 27. A NULL column leaves its
                    ' slot at its start value.
                    Dim iArray(54) As String
                    ' Only the slots listed here start as "0". The J0001 slots (0, 9, 18, 27, 36,
                    ' 45) and the J0017 slots (6, 15, 24, 33, 42, 51) are not in the list, so they
                    ' start as Nothing, as does slot 54.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        iArray(k0) = "0"
                    Next
                    ' Only the first inner row is read. If the six-way join returned several rows,
                    ' the rest are ignored.
                    If ibuf2.HasRows AndAlso ibuf2.Read Then

                        ' Category 1 (DIV 47) fills slots 0 to 8 in the column order J0001, J0011
                        ' to J0015, J0017 to J0019.
                        If IsDBNull(ibuf2("t1_J0001")) = False Then
                            iArray(0) = ibuf2("t1_J0001")
                        End If
                        If IsDBNull(ibuf2("t1_J0011")) = False Then
                            iArray(1) = ibuf2("t1_J0011")
                        End If
                        If IsDBNull(ibuf2("t1_J0012")) = False Then
                            iArray(2) = ibuf2("t1_J0012")
                        End If
                        If IsDBNull(ibuf2("t1_J0013")) = False Then
                            iArray(3) = ibuf2("t1_J0013")
                        End If
                        If IsDBNull(ibuf2("t1_J0014")) = False Then
                            iArray(4) = ibuf2("t1_J0014")
                        End If
                        If IsDBNull(ibuf2("t1_J0015")) = False Then
                            iArray(5) = ibuf2("t1_J0015")
                        End If
                        If IsDBNull(ibuf2("t1_J0017")) = False Then
                            iArray(6) = ibuf2("t1_J0017")
                        End If
                        If IsDBNull(ibuf2("t1_J0018")) = False Then
                            iArray(7) = ibuf2("t1_J0018")
                        End If
                        If IsDBNull(ibuf2("t1_J0019")) = False Then
                            iArray(8) = ibuf2("t1_J0019")
                        End If


                        ' Category 2 (DIV 48) fills slots 9 to 17 in the same column order.
                        If IsDBNull(ibuf2("t2_J0001")) = False Then
                            iArray(9) = ibuf2("t2_J0001")
                        End If
                        If IsDBNull(ibuf2("t2_J0011")) = False Then
                            iArray(10) = ibuf2("t2_J0011")
                        End If
                        If IsDBNull(ibuf2("t2_J0012")) = False Then
                            iArray(11) = ibuf2("t2_J0012")
                        End If
                        If IsDBNull(ibuf2("t2_J0013")) = False Then
                            iArray(12) = ibuf2("t2_J0013")
                        End If
                        If IsDBNull(ibuf2("t2_J0014")) = False Then
                            iArray(13) = ibuf2("t2_J0014")
                        End If
                        If IsDBNull(ibuf2("t2_J0015")) = False Then
                            iArray(14) = ibuf2("t2_J0015")
                        End If
                        If IsDBNull(ibuf2("t2_J0017")) = False Then
                            iArray(15) = ibuf2("t2_J0017")
                        End If
                        If IsDBNull(ibuf2("t2_J0018")) = False Then
                            iArray(16) = ibuf2("t2_J0018")
                        End If
                        If IsDBNull(ibuf2("t2_J0019")) = False Then
                            iArray(17) = ibuf2("t2_J0019")
                        End If

                        ' Category 3 (DIV 49) fills slots 18 to 26.
                        If IsDBNull(ibuf2("t3_J0001")) = False Then
                            iArray(18) = ibuf2("t3_J0001")
                        End If
                        If IsDBNull(ibuf2("t3_J0011")) = False Then
                            iArray(19) = ibuf2("t3_J0011")
                        End If
                        If IsDBNull(ibuf2("t3_J0012")) = False Then
                            iArray(20) = ibuf2("t3_J0012")
                        End If
                        If IsDBNull(ibuf2("t3_J0013")) = False Then
                            iArray(21) = ibuf2("t3_J0013")
                        End If
                        If IsDBNull(ibuf2("t3_J0014")) = False Then
                            iArray(22) = ibuf2("t3_J0014")
                        End If
                        If IsDBNull(ibuf2("t3_J0015")) = False Then
                            iArray(23) = ibuf2("t3_J0015")
                        End If
                        If IsDBNull(ibuf2("t3_J0017")) = False Then
                            iArray(24) = ibuf2("t3_J0017")
                        End If
                        If IsDBNull(ibuf2("t3_J0018")) = False Then
                            iArray(25) = ibuf2("t3_J0018")
                        End If
                        If IsDBNull(ibuf2("t3_J0019")) = False Then
                            iArray(26) = ibuf2("t3_J0019")
                        End If

                        If IsDBNull(ibuf2("t4_J0001")) = False Then
                            iArray(27) = ibuf2("t4_J0001")
                        End If
                        If IsDBNull(ibuf2("t4_J0011")) = False Then
                            iArray(28) = ibuf2("t4_J0011")
                        End If
                        If IsDBNull(ibuf2("t4_J0012")) = False Then
                            iArray(29) = ibuf2("t4_J0012")
                        End If
                        If IsDBNull(ibuf2("t4_J0013")) = False Then
                            iArray(30) = ibuf2("t4_J0013")
                        End If
                        If IsDBNull(ibuf2("t4_J0014")) = False Then
                            iArray(31) = ibuf2("t4_J0014")
                        End If
                        If IsDBNull(ibuf2("t4_J0015")) = False Then
                            iArray(32) = ibuf2("t4_J0015")
                        End If
                        If IsDBNull(ibuf2("t4_J0017")) = False Then
                            iArray(33) = ibuf2("t4_J0017")
                        End If
                        If IsDBNull(ibuf2("t4_J0018")) = False Then
                            iArray(34) = ibuf2("t4_J0018")
                        End If
                        If IsDBNull(ibuf2("t4_J0019")) = False Then
                            iArray(35) = ibuf2("t4_J0019")
                        End If

                        ' Category 5 (DIV 51) fills slots 36 to 44.
                        If IsDBNull(ibuf2("t5_J0001")) = False Then
                            iArray(36) = ibuf2("t5_J0001")
                        End If
                        If IsDBNull(ibuf2("t5_J0011")) = False Then
                            iArray(37) = ibuf2("t5_J0011")
                        End If
                        If IsDBNull(ibuf2("t5_J0012")) = False Then
                            iArray(38) = ibuf2("t5_J0012")
                        End If
                        If IsDBNull(ibuf2("t5_J0013")) = False Then
                            iArray(39) = ibuf2("t5_J0013")
                        End If
                        If IsDBNull(ibuf2("t5_J0014")) = False Then
                            iArray(40) = ibuf2("t5_J0014")
                        End If
                        If IsDBNull(ibuf2("t5_J0015")) = False Then
                            iArray(41) = ibuf2("t5_J0015")
                        End If
                        If IsDBNull(ibuf2("t5_J0017")) = False Then
                            iArray(42) = ibuf2("t5_J0017")
                        End If
                        If IsDBNull(ibuf2("t5_J0018")) = False Then
                            iArray(43) = ibuf2("t5_J0018")
                        End If
                        If IsDBNull(ibuf2("t5_J0019")) = False Then
                            iArray(44) = ibuf2("t5_J0019")
                        End If

                        ' Category 6 (DIV 52) fills the last used slots, 45 to 53. Slot 54 is
                        ' never assigned.
                        If IsDBNull(ibuf2("t6_J0001")) = False Then
                            iArray(45) = ibuf2("t6_J0001")
                        End If
                        If IsDBNull(ibuf2("t6_J0011")) = False Then
                            iArray(46) = ibuf2("t6_J0011")
                        End If
                        If IsDBNull(ibuf2("t6_J0012")) = False Then
                            iArray(47) = ibuf2("t6_J0012")
                        End If
                        If IsDBNull(ibuf2("t6_J0013")) = False Then
                            iArray(48) = ibuf2("t6_J0013")
                        End If
                        If IsDBNull(ibuf2("t6_J0014")) = False Then
                            iArray(49) = ibuf2("t6_J0014")
                        End If
                        If IsDBNull(ibuf2("t6_J0015")) = False Then
                            iArray(50) = ibuf2("t6_J0015")
                        End If
                        If IsDBNull(ibuf2("t6_J0017")) = False Then
                            iArray(51) = ibuf2("t6_J0017")
                        End If
                        If IsDBNull(ibuf2("t6_J0018")) = False Then
                            iArray(52) = ibuf2("t6_J0018")
                        End If
                        If IsDBNull(ibuf2("t6_J0019")) = False Then
                            iArray(53) = ibuf2("t6_J0019")
                        End If
                    End If

                    ' The flat slots are renamed by column and category. The name without a suffix
                    ' is category 1, and _2 to _6 are categories 2 to 6. For example, wJ0011_4
                    ' reads slot 28, which is 27 + 1.
                    Dim wJ0001 As String = iArray(0)
                    Dim wJ0001_2 As String = iArray(9)
                    Dim wJ0001_3 As String = iArray(18)
                    Dim wJ0001_4 As String = iArray(27)
                    Dim wJ0001_5 As String = iArray(36)
                    Dim wJ0001_6 As String = iArray(45)
                    Dim wJ0011 As String = iArray(1)
                    Dim wJ0011_2 As String = iArray(10)
                    Dim wJ0011_3 As String = iArray(19)
                    Dim wJ0011_4 As String = iArray(28)
                    Dim wJ0011_5 As String = iArray(37)
                    Dim wJ0011_6 As String = iArray(46)
                    Dim wJ0012 As String = iArray(2)
                    Dim wJ0012_2 As String = iArray(11)
                    Dim wJ0012_3 As String = iArray(20)
                    Dim wJ0012_4 As String = iArray(29)
                    Dim wJ0012_5 As String = iArray(38)
                    Dim wJ0012_6 As String = iArray(47)
                    Dim wJ0013 As String = iArray(3)
                    Dim wJ0013_2 As String = iArray(12)
                    Dim wJ0013_3 As String = iArray(21)
                    Dim wJ0013_4 As String = iArray(30)
                    Dim wJ0013_5 As String = iArray(39)
                    Dim wJ0013_6 As String = iArray(48)
                    Dim wJ0014 As String = iArray(4)
                    Dim wJ0014_2 As String = iArray(13)
                    Dim wJ0014_3 As String = iArray(22)
                    Dim wJ0014_4 As String = iArray(31)
                    Dim wJ0014_5 As String = iArray(40)
                    Dim wJ0014_6 As String = iArray(49)
                    Dim wJ0015 As String = iArray(5)
                    Dim wJ0015_2 As String = iArray(14)
                    Dim wJ0015_3 As String = iArray(23)
                    Dim wJ0015_4 As String = iArray(32)
                    Dim wJ0015_5 As String = iArray(41)
                    Dim wJ0015_6 As String = iArray(50)
                    Dim wJ0017 As String = iArray(6)
                    Dim wJ0017_2 As String = iArray(15)
                    Dim wJ0017_3 As String = iArray(24)
                    Dim wJ0017_4 As String = iArray(33)
                    Dim wJ0017_5 As String = iArray(42)
                    Dim wJ0017_6 As String = iArray(51)
                    Dim wJ0018 As String = iArray(7)
                    Dim wJ0018_2 As String = iArray(16)
                    Dim wJ0018_3 As String = iArray(25)
                    Dim wJ0018_4 As String = iArray(34)
                    Dim wJ0018_5 As String = iArray(43)
                    Dim wJ0018_6 As String = iArray(52)
                    Dim wJ0019 As String = iArray(8)
                    Dim wJ0019_2 As String = iArray(17)
                    Dim wJ0019_3 As String = iArray(26)
                    Dim wJ0019_4 As String = iArray(35)
                    Dim wJ0019_5 As String = iArray(44)
                    Dim wJ0019_6 As String = iArray(53)

                    ' OUTCNT rises before the resize, so this row goes at the new OUTCNT. Rows
                    ' from earlier passes or earlier calls stay at lower indexes.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the rows already written. ReDim Preserve may change only the
                    ' last dimension, so fields are the first index, fixed at 0 to 200, and rows
                    ' are the second.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '01 - 標識
                    JISYFDW(0, OUTCNT) = Date.Parse(iBuf("tb1_NENDO")).ToString("yy")                       '01-01 年度 (半角2)
                    ' Codes are re-padded from their numeric value: TCD 1 gives "01" and HCD 5
                    ' gives "005". A code wider than the format keeps all its digits, for example
                    ' 1234 stays "1234".
                    JISYFDW(1, OUTCNT) = Val(iBuf("tb1_TCD")).ToString("00")                                '01-02 都道府県コード (半角2)
                    JISYFDW(2, OUTCNT) = Val(iBuf("tb1_HCD")).ToString("000")                               '01-03 保険者コード (半角3)
                    JISYFDW(3, OUTCNT) = "10"                                                               '01-04 様式番号 (半角2)
                    ' This is the run date, not the data year, so the same data exported on
                    ' different days differs in this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                      '年月日
                    ' The scale comes from the DIV column of 保険者マスタ for this HCD and TCD. Val
                    ' turns the looked-up value into a number and the "0" format writes it without
                    ' decimals, so a result with no leading digits is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & iBuf("tb1_HCD") & " and TCD=" & iBuf("tb1_TCD"))).ToString("0")          '02-01 保険者規模区分
                    ' The 84-space filler keeps the fixed layout. Fields 7 to 46 are not written
                    ' by this method.
                    JISYFDW(6, OUTCNT) = Space(84)                                                          '94:84

                    ''01 - 被保険者数（年間平均）
                    JISYFDW(47, OUTCNT) = If(LenB(iBuf("tb1_J0001")) < 10, iBuf("tb1_J0001") & Space(10 - LenB(iBuf("tb1_J0001"))), iBuf("tb1_J0001"))         '04-01 被保険者数（年間平均）
                    '01 - 実人数(an-9' 総計 医科外来_入院外_実人数
                    JISYFDW(77, OUTCNT) = If(iBuf("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(iBuf("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iBuf("tb1_J0011"))).ToString("000000000000"))
                    ' Every numeric field uses one format: a sign character ("0" when the value
                    ' compares >= 0, "-" otherwise), then the absolute value in 12 zero-padded
                    ' digits, 13 characters in all. For example, 1234 gives "0000000001234" and -5
                    ' gives "-000000000005". A value needing more than 12 digits makes the field
                    ' longer.
                    JISYFDW(78, OUTCNT) = If(iBuf("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(iBuf("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iBuf("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(iBuf("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(iBuf("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iBuf("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(iBuf("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(iBuf("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iBuf("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(iBuf("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(iBuf("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iBuf("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as whole digits: 1.23456 becomes 123456, written "0000000123456".
                    ' Further decimals are rounded away, because the 12-digit format has no
                    ' decimal point.
                    JISYFDW(82, OUTCNT) = If(iBuf("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(iBuf("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iBuf("tb1_J0017") * 100000)).ToString("000000000000"))  '１件当たり金額 総計 医科外来_入院外_実人数
                    JISYFDW(83, OUTCNT) = If(iBuf("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(iBuf("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iBuf("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(iBuf("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(iBuf("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(iBuf("tb1_J0019"))).ToString("000000000000"))

                    ''02 - 医科入院_入院
                    JISYFDW(48, OUTCNT) = If(LenB(wJ0001) < 10, wJ0001 & Space(10 - LenB(wJ0001)), wJ0001)     '医科入院 被保険者数 
                    ' Category 1 (DIV 47) goes to field 48 and fields 85 to 92. In general,
                    ' category k (0 for the DIV 46 row) uses field 47+k for J0001 and fields 77+8k
                    ' to 84+8k for the eight numeric columns.
                    JISYFDW(85, OUTCNT) = If(wJ0011 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"))                '医科入院 実人数
                    JISYFDW(86, OUTCNT) = If(wJ0012 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"))                '医科入院 点検対象被保険者数
                    JISYFDW(87, OUTCNT) = If(wJ0013 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"))                '医科入院 点検員数_件数
                    JISYFDW(88, OUTCNT) = If(wJ0014 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"))                '医科入院 点検額_総数
                    JISYFDW(89, OUTCNT) = If(wJ0015 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"))                '医科入院 術額_総数
                    ' Same ×100000 scaling as field 82. The string slot is multiplied through late
                    ' binding, and Decimal.Parse then reads the product.
                    JISYFDW(90, OUTCNT) = If(wJ0017 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"))    '医科入院 １件当り点数_件数
                    JISYFDW(91, OUTCNT) = If(wJ0018 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"))                '医科入院 点検率_件数
                    JISYFDW(92, OUTCNT) = If(wJ0019 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"))                '医科入院 返戻率_件数

                    ''03 - 医科入院_入院外
                    JISYFDW(49, OUTCNT) = If(LenB(wJ0001_2) < 10, wJ0001_2 & Space(10 - LenB(wJ0001_2)), wJ0001_2)    '医科入院外 被保険者数 
                    ' Category 2 (DIV 48), k=2: field 49 and fields 93 to 100. The J0001 text in
                    ' field 49 is right-padded with spaces until LenB reaches 10, so a value with
                    ' LenB 6 gets 4 spaces. A longer value is kept whole, so that field can exceed
                    ' 10.
                    JISYFDW(93, OUTCNT) = If(wJ0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_2)).ToString("000000000000"))              '医科入院外 実人数
                    JISYFDW(94, OUTCNT) = If(wJ0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_2)).ToString("000000000000"))              '医科入院外 点検対象被保険者数
                    JISYFDW(95, OUTCNT) = If(wJ0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_2)).ToString("000000000000"))              '医科入院外 点検件数_件数
                    JISYFDW(96, OUTCNT) = If(wJ0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_2)).ToString("000000000000"))              '医科入院外 点検額_総点
                    JISYFDW(97, OUTCNT) = If(wJ0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_2)).ToString("000000000000"))              '医科入院外 返戻額_総点
                    JISYFDW(98, OUTCNT) = If(wJ0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_2 * 100000)).ToString("000000000000"))  '医科入院外 １件当り点数_件数
                    JISYFDW(99, OUTCNT) = If(wJ0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_2)).ToString("000000000000"))              '医科入院外 点検率_総点
                    JISYFDW(100, OUTCNT) = If(wJ0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_2)).ToString("000000000000"))             '医科入院外 返戻率_総点

                    ''03 - 歯科入院
                    JISYFDW(50, OUTCNT) = If(LenB(wJ0001_3) < 10, wJ0001_3 & Space(10 - LenB(wJ0001_3)), wJ0001_3)    '歯科入院 被保険者数 
                    ' Category 3 (DIV 49), k=3: field 50 and fields 101 to 108.
                    JISYFDW(101, OUTCNT) = If(wJ0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_3)).ToString("000000000000"))              '歯科入院 実人数
                    JISYFDW(102, OUTCNT) = If(wJ0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_3)).ToString("000000000000"))              '歯科入院 点検対象被保険者数
                    JISYFDW(103, OUTCNT) = If(wJ0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_3)).ToString("000000000000"))              '歯科入院 点検件数_件数
                    JISYFDW(104, OUTCNT) = If(wJ0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_3)).ToString("000000000000"))              '歯科入院 点検額_総点
                    JISYFDW(105, OUTCNT) = If(wJ0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_3)).ToString("000000000000"))              '歯科入院 術額_総点
                    ' Same ×100000 scaling, so the field holds the value with five implied decimal
                    ' places.
                    JISYFDW(106, OUTCNT) = If(wJ0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_3 * 100000)).ToString("000000000000"))    '歯科入院 １件当り点数_件数
                    JISYFDW(107, OUTCNT) = If(wJ0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_3)).ToString("000000000000"))                '歯科入院 点検率_総点
                    JISYFDW(108, OUTCNT) = If(wJ0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_3)).ToString("000000000000"))                '歯科入院 返戻率_総点

                    ''04 - 歯科入院外
                    JISYFDW(51, OUTCNT) = If(LenB(wJ0001_4) < 10, wJ0001_4 & Space(10 - LenB(wJ0001_4)), wJ0001_4)    '歯科入院外 被保険者数 
                    ' Category 4 (DIV 50), k=4: field 51 and fields 109 to 116.
                    JISYFDW(109, OUTCNT) = If(wJ0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_4)).ToString("000000000000"))              '歯科入院外 実人数
                    JISYFDW(110, OUTCNT) = If(wJ0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_4)).ToString("000000000000"))              '歯科入院外 点検対象被保険者数
                    JISYFDW(111, OUTCNT) = If(wJ0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_4)).ToString("000000000000"))              '歯科入院外 点検件数_件数
                    JISYFDW(112, OUTCNT) = If(wJ0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_4)).ToString("000000000000"))              '歯科入院外 点検額_総点
                    JISYFDW(113, OUTCNT) = If(wJ0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_4)).ToString("000000000000"))              '歯科入院外 返戻額_総点
                    ' Same ×100000 scaling as the other J0017 fields, 82 + 8k with k=4.
                    JISYFDW(114, OUTCNT) = If(wJ0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_4 * 100000)).ToString("000000000000"))  '歯科入院外 １件当り点数_件数
                    JISYFDW(115, OUTCNT) = If(wJ0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_4)).ToString("000000000000"))              '歯科入院外 点検率_総点
                    JISYFDW(116, OUTCNT) = If(wJ0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_4)).ToString("000000000000"))              '歯科入院外 返戻率_総点

                    ''05 - 調剤
                    JISYFDW(52, OUTCNT) = If(LenB(wJ0001_5) < 10, wJ0001_5 & Space(10 - LenB(wJ0001_5)), wJ0001_5)    '調剤 被保険者数 
                    ' Category 5 (DIV 51), k=5: field 52 and fields 117 to 124.
                    JISYFDW(117, OUTCNT) = If(wJ0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_5)).ToString("000000000000"))             '調剤 実人数
                    JISYFDW(118, OUTCNT) = If(wJ0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_5)).ToString("000000000000"))             '調剤 点検対象被保険者数
                    JISYFDW(119, OUTCNT) = If(wJ0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_5)).ToString("000000000000"))             '調剤 点検件数_件数
                    JISYFDW(120, OUTCNT) = If(wJ0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_5)).ToString("000000000000"))             '調剤 点検額_総点
                    JISYFDW(121, OUTCNT) = If(wJ0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_5)).ToString("000000000000"))             '調剤 返戻額_総点
                    ' Same ×100000 scaling, field 122 = 82 + 8×5.
                    JISYFDW(122, OUTCNT) = If(wJ0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_5 * 100000)).ToString("000000000000"))  '調剤 １件当り点数_件数
                    JISYFDW(123, OUTCNT) = If(wJ0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_5)).ToString("000000000000"))             '調剤 点検率_総点
                    JISYFDW(124, OUTCNT) = If(wJ0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_5)).ToString("000000000000"))             '調剤 返戻率_総点

                    ''06 - 計
                    JISYFDW(53, OUTCNT) = If(LenB(wJ0001_6) < 10, wJ0001_6 & Space(10 - LenB(wJ0001_6)), wJ0001_6)    '計 被保険者数 
                    ' Category 6 (DIV 52), k=6: field 53 and fields 125 to 132.
                    JISYFDW(125, OUTCNT) = If(wJ0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011_6)).ToString("000000000000"))            '計 実人数
                    JISYFDW(126, OUTCNT) = If(wJ0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012_6)).ToString("000000000000"))            '計 点検対象被保険者数
                    JISYFDW(127, OUTCNT) = If(wJ0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013_6)).ToString("000000000000"))            '計 点検件数_件数
                    JISYFDW(128, OUTCNT) = If(wJ0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014_6)).ToString("000000000000"))            '計 点検額_総点
                    JISYFDW(129, OUTCNT) = If(wJ0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015_6)).ToString("000000000000"))            '計 返戻額_総点
                    ' Same ×100000 scaling. Field 132, written next, is the highest field this
                    ' method sets. Fields 133 to 200 of the row are left untouched here.
                    JISYFDW(130, OUTCNT) = If(wJ0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017_6 * 100000)).ToString("000000000000")) '計 １件当り点数_件数
                    JISYFDW(131, OUTCNT) = If(wJ0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018_6)).ToString("000000000000"))            '計 点検率_総点
                    JISYFDW(132, OUTCNT) = If(wJ0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019_6)).ToString("000000000000"))            '計 返戻率_総点

                End While
            End If


        Catch ex As Exception
            ' Any failure, including a parse or format error on one row, is rethrown with the
            ' method name prefixed and the original exception as InnerException. Rows appended
            ' before the failure remain in JISYFDW and are counted in OUTCNT.
            Throw New Exception("DJOY07016F10 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop ended normally or by exception. The
            ' Nothing checks cover a failure that happens before either query has run.
            If ibuf2 IsNot Nothing Then ibuf2.Dispose()
            If Not iBuf Is Nothing Then
                iBuf.Dispose()
            End If
        End Try

        ' Reached only when no query and no row conversion threw, whether or not any rows were
        ' appended.
        DJOY07016F10 = True
    End Function

End Class
