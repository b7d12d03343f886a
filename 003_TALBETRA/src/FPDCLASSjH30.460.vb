' Builds fixed-width export fields from the DIV 38 rows of table JISY08F11C and appends one output
' row per matching record to the class's two-dimensional array JISYFDW. DJOY07013F08 first selects
' the records in a year range for one prefecture number, and optionally one insurer number. For
' each record it runs a second query that gathers the six sibling rows with DIV 39 to 44 that
' share its year, prefecture and insurer. It then moves the outer record's values and the
' siblings' values through the staging array Tmp1 and named locals into padded text fields. The
' method depends on the class members dbj, Refer2, OUTCNT and JISYFDW, and OUTCNT must stay in
' step with the second dimension of JISYFDW.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports COM.GALVOZA.dbio
Imports COM


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JISYFDW row for every record that the outer query returns. The start and end
    ''' years are compared as quoted text against NENDO. The prefecture number and insurer number
    ''' are passed through Val, so they act as numbers. An empty insurer number selects every
    ''' eligible insurer in the prefecture. The method returns True when it finishes, including when
    ''' no record matches. Any failure is rethrown, so the caller never receives False.
    ''' </summary>
    Function DJOY07013F08(ByVal g開始年度 As String _
                       , ByVal g終了年度 As String _
                       , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                       , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                                        ) As Boolean

        ' readcmd holds the outer result set, which stays open for the whole loop. reader holds
        ' the current record's sibling query. The Finally block disposes both of them.
        Dim readcmd As OdbcDataReader = Nothing
        Dim reader As OdbcDataReader = Nothing
        ' cmdText is built once for the outer query. cmdText2 is rebuilt from scratch for each
        ' outer record.
        Dim cmdText As String = ""
        Dim cmdText2 As String = ""
        ' Holds the current outer record's NENDO as a Date, so that the inner query can embed it
        ' in one fixed text format.
        Dim nendo As Date
        ' Becomes True only after the Try block completes. The Catch always rethrows, so no path
        ' returns this initial False.
        Dim FLAG As Boolean = False
        ' Staging buffer for the 54 sibling values of one outer record. It is reallocated for
        ' every record.
        Dim Tmp1 As String()

        ' Every column gets a tb1_ alias, and the loop reads the columns by these alias names
        ' rather than by position.
        cmdText = "Select "
        cmdText = cmdText & " tb1.NENDO As tb1_NENDO"
        cmdText = cmdText & ", tb1.TCD As tb1_TCD"
        cmdText = cmdText & ", tb1.HCD As tb1_HCD"
        cmdText = cmdText & ", tb1.J0001 As tb1_J0001"
        cmdText = cmdText & ", tb1.J0011 As tb1_J0011"
        cmdText = cmdText & ", tb1.J0012 As tb1_J0012"
        cmdText = cmdText & ", tb1.J0013 As tb1_J0013"
        cmdText = cmdText & ", tb1.J0014 As tb1_J0014"
        cmdText = cmdText & ", tb1.J0015 As tb1_J0015"
        cmdText = cmdText & ", tb1.J0017 As tb1_J0017"
        cmdText = cmdText & ", tb1.J0018 As tb1_J0018"
        cmdText = cmdText & ", tb1.J0019 As tb1_J0019"

        cmdText = cmdText & ", tb1.NENDO  As tb1_NENDO "
        cmdText = cmdText & ", tb1.TCD  As tb1_TCD "
        cmdText = cmdText & ", tb1.HCD  As tb1_HCD "


        ' The same table supplies both the outer DIV 38 rows and, in the inner query, their DIV 39
        ' to 44 siblings.
        cmdText = cmdText & " from JISY08F11C As tb1 "

        ' An empty insurer number drops the HCD filter and selects all eligible insurers of the
        ' prefecture. Any other value restricts the query to that single insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The start and end years have each single quote doubled before they go into the
            ' quoted range. The prefecture number is passed through Val, so "07" becomes 7 and
            ' non-numeric text becomes 0. A row also needs a matching row in 保険者マスタ and a 報告マスタ
            ' value J_FPD of 1. If the 報告マスタ row is missing, the subquery yields NULL and the row
            ' is dropped. HCD values 901 to 914 are excluded.
            cmdText = cmdText & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and " _
                            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                            & " and " _
                            & "  tb1.DIV=38" _
                            & " and " _
                            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                            & "  and " _
                            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The filters are the same as in the other branch, plus HCD. Val gives an unquoted
            ' number here, so the input "012" becomes tb1.HCD=12.
            cmdText = cmdText & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and " _
                            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                            & " " _
                            & " and " _
                             & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " _
                            & " and " _
                            & "  tb1.DIV=38" _
                            & " and " _
                            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                            & "  and " _
                            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                            & " and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        DJOY07013F08 = False

        ' Any exception from the queries or the formatting ends the whole run. Rows that were
        ' already appended to JISYFDW stay, and OUTCNT stays advanced.
        Try

            ' dbj.ExecuteSql2 returns an open OdbcDataReader, which the loop below consumes
            ' forward-only.
            readcmd = dbj.ExecuteSql2(cmdText)


            ' When there are no rows, nothing is appended, OUTCNT is left unchanged, and the
            ' method still returns True.
            If readcmd.HasRows = True Then


                ' Each outer record yields exactly one output row, whether or not its siblings
                ' exist.
                Do Until readcmd.Read = False

                    ' The NENDO value is converted to a Date here and formatted as yyyy/MM/dd in
                    ' the inner query.
                    nendo = CType(readcmd("tb1_NENDO"), Date)

                    ' The inner query reads six copies of JISY08F11C side by side, one copy per
                    ' sibling division.
                    cmdText2 = ""
                    ' There are 54 columns: nine per alias, t1 to t6, each carrying its alias as a
                    ' prefix. The Tmp1 block below depends on exactly these names.
                    cmdText2 = cmdText2 & "SELECT " &
                                "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" &
                                ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" &
                                ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" &
                                ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" &
                                ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" &
                                ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases form a cross product, which the WHERE clause then narrows to
                    ' a single key.
                    cmdText2 = cmdText2 & " FROM JISY08F11C As t1,JISY08F11C As t2,JISY08F11C As t3,JISY08F11C As t4,JISY08F11C As t5,JISY08F11C As t6"

                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer record's key. The TCD and HCD values from the reader are
                    ' concatenated into the SQL unquoted.
                    cmdText2 = cmdText2 & " WHERE " & _
                   "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND " & _
                   "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND " & _
                   "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND " & _
                   "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND " & _
                   "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                   " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & readcmd("tb1_TCD") & _
                   " AND t1.HCD=" & readcmd("tb1_HCD")




                    ' The DIV values evaluate to 39 through 44, so 03+38 gives 41 for t3. If any
                    ' one of the six divisions has no row, the join returns nothing. If a division
                    ' has several rows, the join multiplies the rows, and only the first is read.
                    cmdText2 = cmdText2 & " AND t1.DIV=01+38 AND t2.DIV=02+38 AND t3.DIV=03+38 AND t4.DIV=04+38 AND t5.DIV=05+38 AND t6.DIV=06+38"

                    ' The previous record's inner reader is disposed before the variable is
                    ' reused. This keeps at most one inner reader open next to the outer reader.
                    If reader IsNot Nothing Then reader.Dispose()
                    reader = dbj.ExecuteSql2(cmdText2)

                    ' An upper bound of 54 gives 55 slots. Reallocating the array for each record
                    ' stops values from the previous record's siblings from carrying over. Slot 54
                    ' is never read.
                    ReDim Tmp1(54)
                    ' The slot for alias tN at column position p is (N-1)*9+p, where p follows the
                    ' order J0001, J0011, J0012, J0013, J0014, J0015, J0017, J0018, J0019 (p from
                    ' 0 to 8). For example, t4_J0013 lands in 3*9+3 = 30.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        Tmp1(k0) = "0"
                    Next


                    ' When the join returned nothing, every slot keeps its start value. A NULL
                    ' column likewise leaves its slot at its start value.
                    If reader.HasRows = True AndAlso reader.Read() Then
                        ' Alias t1, the DIV 39 row, fills slots 0 to 8. Each value is converted to
                        ' String when it is stored in the array.
                        If IsDBNull(reader("t1_J0001")) = False Then
                            Tmp1(0) = reader("t1_J0001")
                        End If
                        If IsDBNull(reader("t1_J0011")) = False Then
                            Tmp1(1) = reader("t1_J0011")
                        End If
                        If IsDBNull(reader("t1_J0012")) = False Then
                            Tmp1(2) = reader("t1_J0012")
                        End If
                        If IsDBNull(reader("t1_J0013")) = False Then
                            Tmp1(3) = reader("t1_J0013")
                        End If
                        If IsDBNull(reader("t1_J0014")) = False Then
                            Tmp1(4) = reader("t1_J0014")
                        End If
                        If IsDBNull(reader("t1_J0015")) = False Then
                            Tmp1(5) = reader("t1_J0015")
                        End If
                        If IsDBNull(reader("t1_J0017")) = False Then
                            Tmp1(6) = reader("t1_J0017")
                        End If
                        If IsDBNull(reader("t1_J0018")) = False Then
                            Tmp1(7) = reader("t1_J0018")
                        End If
                        If IsDBNull(reader("t1_J0019")) = False Then
                            Tmp1(8) = reader("t1_J0019")
                        End If

                        ' Alias t2, the DIV 40 row, fills slots 9 to 17.
                        If IsDBNull(reader("t2_J0001")) = False Then
                            Tmp1(9) = reader("t2_J0001")
                        End If
                        If IsDBNull(reader("t2_J0011")) = False Then
                            Tmp1(10) = reader("t2_J0011")
                        End If
                        If IsDBNull(reader("t2_J0012")) = False Then
                            Tmp1(11) = reader("t2_J0012")
                        End If
                        If IsDBNull(reader("t2_J0013")) = False Then
                            Tmp1(12) = reader("t2_J0013")
                        End If
                        If IsDBNull(reader("t2_J0014")) = False Then
                            Tmp1(13) = reader("t2_J0014")
                        End If
                        If IsDBNull(reader("t2_J0015")) = False Then
                            Tmp1(14) = reader("t2_J0015")
                        End If
                        If IsDBNull(reader("t2_J0017")) = False Then
                            Tmp1(15) = reader("t2_J0017")
                        End If
                        If IsDBNull(reader("t2_J0018")) = False Then
                            Tmp1(16) = reader("t2_J0018")
                        End If
                        If IsDBNull(reader("t2_J0019")) = False Then
                            Tmp1(17) = reader("t2_J0019")
                        End If

                        ' Alias t3, the DIV 41 row, fills slots 18 to 26.
                        If IsDBNull(reader("t3_J0001")) = False Then
                            Tmp1(18) = reader("t3_J0001")
                        End If
                        If IsDBNull(reader("t3_J0011")) = False Then
                            Tmp1(19) = reader("t3_J0011")
                        End If
                        If IsDBNull(reader("t3_J0012")) = False Then
                            Tmp1(20) = reader("t3_J0012")
                        End If
                        If IsDBNull(reader("t3_J0013")) = False Then
                            Tmp1(21) = reader("t3_J0013")
                        End If
                        If IsDBNull(reader("t3_J0014")) = False Then
                            Tmp1(22) = reader("t3_J0014")
                        End If
                        If IsDBNull(reader("t3_J0015")) = False Then
                            Tmp1(23) = reader("t3_J0015")
                        End If
                        If IsDBNull(reader("t3_J0017")) = False Then
                            Tmp1(24) = reader("t3_J0017")
                        End If
                        If IsDBNull(reader("t3_J0018")) = False Then
                            Tmp1(25) = reader("t3_J0018")
                        End If
                        If IsDBNull(reader("t3_J0019")) = False Then
                            Tmp1(26) = reader("t3_J0019")
                        End If

                        ' Alias t4, the DIV 42 row, fills slots 27 to 35.
                        If IsDBNull(reader("t4_J0001")) = False Then
                            Tmp1(27) = reader("t4_J0001")
                        End If
                        If IsDBNull(reader("t4_J0011")) = False Then
                            Tmp1(28) = reader("t4_J0011")
                        End If
                        If IsDBNull(reader("t4_J0012")) = False Then
                            Tmp1(29) = reader("t4_J0012")
                        End If
                        If IsDBNull(reader("t4_J0013")) = False Then
                            Tmp1(30) = reader("t4_J0013")
                        End If
                        If IsDBNull(reader("t4_J0014")) = False Then
                            Tmp1(31) = reader("t4_J0014")
                        End If
                        If IsDBNull(reader("t4_J0015")) = False Then
                            Tmp1(32) = reader("t4_J0015")
                        End If
                        If IsDBNull(reader("t4_J0017")) = False Then
                            Tmp1(33) = reader("t4_J0017")
                        End If
                        If IsDBNull(reader("t4_J0018")) = False Then
                            Tmp1(34) = reader("t4_J0018")
                        End If
                        If IsDBNull(reader("t4_J0019")) = False Then
                            Tmp1(35) = reader("t4_J0019")
                        End If

                        ' Alias t5, the DIV 43 row, fills slots 36 to 44.
                        If IsDBNull(reader("t5_J0001")) = False Then
                            Tmp1(36) = reader("t5_J0001")
                        End If
                        If IsDBNull(reader("t5_J0011")) = False Then
                            Tmp1(37) = reader("t5_J0011")
                        End If
                        If IsDBNull(reader("t5_J0012")) = False Then
                            Tmp1(38) = reader("t5_J0012")
                        End If
                        If IsDBNull(reader("t5_J0013")) = False Then
                            Tmp1(39) = reader("t5_J0013")
                        End If
                        If IsDBNull(reader("t5_J0014")) = False Then
                            Tmp1(40) = reader("t5_J0014")
                        End If
                        If IsDBNull(reader("t5_J0015")) = False Then
                            Tmp1(41) = reader("t5_J0015")
                        End If
                        If IsDBNull(reader("t5_J0017")) = False Then
                            Tmp1(42) = reader("t5_J0017")
                        End If
                        If IsDBNull(reader("t5_J0018")) = False Then
                            Tmp1(43) = reader("t5_J0018")
                        End If
                        If IsDBNull(reader("t5_J0019")) = False Then
                            Tmp1(44) = reader("t5_J0019")
                        End If

                        ' Alias t6, the DIV 44 row, fills slots 45 to 53.
                        If IsDBNull(reader("t6_J0001")) = False Then
                            Tmp1(45) = reader("t6_J0001")
                        End If
                        If IsDBNull(reader("t6_J0011")) = False Then
                            Tmp1(46) = reader("t6_J0011")
                        End If
                        If IsDBNull(reader("t6_J0012")) = False Then
                            Tmp1(47) = reader("t6_J0012")
                        End If
                        If IsDBNull(reader("t6_J0013")) = False Then
                            Tmp1(48) = reader("t6_J0013")
                        End If
                        If IsDBNull(reader("t6_J0014")) = False Then
                            Tmp1(49) = reader("t6_J0014")
                        End If
                        If IsDBNull(reader("t6_J0015")) = False Then
                            Tmp1(50) = reader("t6_J0015")
                        End If
                        If IsDBNull(reader("t6_J0017")) = False Then
                            Tmp1(51) = reader("t6_J0017")
                        End If
                        If IsDBNull(reader("t6_J0018")) = False Then
                            Tmp1(52) = reader("t6_J0018")
                        End If
                        If IsDBNull(reader("t6_J0019")) = False Then
                            Tmp1(53) = reader("t6_J0019")
                        End If
                    End If


                    ' The locals are named tmp_<column>_<N> for alias tN and read slot (N-1)*9+p,
                    ' so tmp_j0001_6 is Tmp1(45). They are strings. The later >= 0 test converts
                    ' each one to a number, and Decimal.Parse converts it again for the digits.
                    Dim tmp_j0001_1 As String = Tmp1(0)
                    Dim tmp_j0001_2 As String = Tmp1(9)
                    Dim tmp_j0001_3 As String = Tmp1(18)
                    Dim tmp_j0001_4 As String = Tmp1(27)
                    Dim tmp_j0001_5 As String = Tmp1(36)
                    Dim tmp_j0001_6 As String = Tmp1(45)

                    ' J0011 sits at position 1 in each block of nine, so its slots are 1, 10, 19,
                    ' 28, 37 and 46.
                    Dim tmp_j0011_1 As String = Tmp1(1)
                    Dim tmp_j0011_2 As String = Tmp1(10)
                    Dim tmp_j0011_3 As String = Tmp1(19)
                    Dim tmp_j0011_4 As String = Tmp1(28)
                    Dim tmp_j0011_5 As String = Tmp1(37)
                    Dim tmp_j0011_6 As String = Tmp1(46)

                    Dim tmp_j0012_1 As String = Tmp1(2)
                    Dim tmp_j0012_2 As String = Tmp1(11)
                    Dim tmp_j0012_3 As String = Tmp1(20)
                    Dim tmp_j0012_4 As String = Tmp1(29)
                    Dim tmp_j0012_5 As String = Tmp1(38)
                    Dim tmp_j0012_6 As String = Tmp1(47)

                    Dim tmp_j0013_1 As String = Tmp1(3)
                    Dim tmp_j0013_2 As String = Tmp1(12)
                    Dim tmp_j0013_3 As String = Tmp1(21)
                    Dim tmp_j0013_4 As String = Tmp1(30)
                    Dim tmp_j0013_5 As String = Tmp1(39)
                    Dim tmp_j0013_6 As String = Tmp1(48)


                    Dim tmp_j0014_1 As String = Tmp1(4)
                    Dim tmp_j0014_2 As String = Tmp1(13)
                    Dim tmp_j0014_3 As String = Tmp1(22)
                    Dim tmp_j0014_4 As String = Tmp1(31)
                    Dim tmp_j0014_5 As String = Tmp1(40)
                    Dim tmp_j0014_6 As String = Tmp1(49)

                    Dim tmp_j0015_1 As String = Tmp1(5)
                    Dim tmp_j0015_2 As String = Tmp1(14)
                    Dim tmp_j0015_3 As String = Tmp1(23)
                    Dim tmp_j0015_4 As String = Tmp1(32)
                    Dim tmp_j0015_5 As String = Tmp1(41)
                    Dim tmp_j0015_6 As String = Tmp1(50)

                    ' J0017 sits at position 6 in each block. Its values are scaled by 100000
                    ' before they are formatted as whole digits.
                    Dim tmp_j0017_1 As String = Tmp1(6)
                    Dim tmp_j0017_2 As String = Tmp1(15)
                    Dim tmp_j0017_3 As String = Tmp1(24)
                    Dim tmp_j0017_4 As String = Tmp1(33)
                    Dim tmp_j0017_5 As String = Tmp1(42)
                    Dim tmp_j0017_6 As String = Tmp1(51)

                    Dim tmp_j0018_1 As String = Tmp1(7)
                    Dim tmp_j0018_2 As String = Tmp1(16)
                    Dim tmp_j0018_3 As String = Tmp1(25)
                    Dim tmp_j0018_4 As String = Tmp1(34)
                    Dim tmp_j0018_5 As String = Tmp1(43)
                    Dim tmp_j0018_6 As String = Tmp1(52)

                    ' J0019 is the last position of each block, so t6's value lands in slot 53,
                    ' the last slot filled.
                    Dim tmp_j0019_1 As String = Tmp1(8)
                    Dim tmp_j0019_2 As String = Tmp1(17)
                    Dim tmp_j0019_3 As String = Tmp1(26)
                    Dim tmp_j0019_4 As String = Tmp1(35)
                    Dim tmp_j0019_5 As String = Tmp1(44)
                    Dim tmp_j0019_6 As String = Tmp1(53)

                    ' OUTCNT is class state shared across calls, so rows are appended after
                    ' whatever earlier calls wrote. Each new row is written at column OUTCNT after
                    ' the increment.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, so the field index stays
                    ' fixed at 0 to 200 while the row count grows. In each row, fields 0 to 6 are
                    ' header fields and fields 47 to 53 are the seven name codes: the outer record
                    ' first, then t1 to t6. The numeric fields start at 77 in groups of eight,
                    ' with group k beginning at 77+8k, so t3 (k=3) starts at 101. The other fields
                    ' of a new column are left Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度（yy）
                    JISYFDW(0, OUTCNT) = Date.Parse(readcmd("tb1_NENDO")).ToString("yy")
                    '都道府県番号（99）
                    JISYFDW(1, OUTCNT) = Val(readcmd("tb1_TCD")).ToString("00")
                    '保険者番号（999）
                    JISYFDW(2, OUTCNT) = Val(readcmd("tb1_HCD")).ToString("000")
                    '区分（'08'）
                    JISYFDW(3, OUTCNT) = "08"
                    '作成年月日（yymmdd)
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer DIV is looked up by HCD and TCD as in the
                    ' query filters. Val turns a non-numeric result into 0. The "0" format gives
                    ' one digit only for values 0-9 and more digits for larger values. In each
                    ' numeric field that follows, the first character is "0" for values of zero or
                    ' more and "-" for negative ones, followed by the absolute value as 12 digits.
                    ' For example, 345 gives "0000000000345" and -7 gives "-000000000007". The
                    ' format rounds fractions to a whole number. It does not truncate, so a value
                    ' of 13 or more digits widens the field and shifts the fixed-width layout.
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become integer digits; 1.23456 gives "0000000123456". The J0001 fields are
                    ' padded with spaces to 10 as measured by LenB, and a value already 10 or
                    ' longer passes through unchanged at its own length.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & readcmd("tb1_HCD") & " and TCD=" & readcmd("tb1_TCD"))).ToString("0")
                    '予備
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    'j1-01：委託者名コード（1桁目から10桁目）
                    JISYFDW(47, OUTCNT) = If(LenB(readcmd("tb1_J0001")) < 10, readcmd("tb1_J0001") & New String(" ", 10 - LenB(readcmd("tb1_J0001"))), readcmd("tb1_J0001"))
                    'j1-02：件数（データ）（1桁目から12桁目）
                    JISYFDW(77, OUTCNT) = If(readcmd("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(readcmd("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readcmd("tb1_J0011"))).ToString("000000000000"))
                    'j1-03：著効による終了者数（1桁目から12桁目）
                    JISYFDW(78, OUTCNT) = If(readcmd("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(readcmd("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readcmd("tb1_J0012"))).ToString("000000000000"))
                    'j1-04：期間満了による終了者数（1桁目から12桁目）
                    JISYFDW(79, OUTCNT) = If(readcmd("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(readcmd("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readcmd("tb1_J0013"))).ToString("000000000000"))
                    'j1-05：期間満了以外の理由による終了者数（1桁目から12桁目）
                    JISYFDW(80, OUTCNT) = If(readcmd("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(readcmd("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readcmd("tb1_J0014"))).ToString("000000000000"))
                    'j1-06：途中終了者数（1桁目から12桁目）
                    JISYFDW(81, OUTCNT) = If(readcmd("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(readcmd("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readcmd("tb1_J0015"))).ToString("000000000000"))
                    'j1-07（但し書き後）委託金総額（データ）（1桁目から12桁目）
                    JISYFDW(82, OUTCNT) = If(readcmd("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(readcmd("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readcmd("tb1_J0017") * 100000)).ToString("000000000000"))
                    'j1-08：（但し書き前）委託金総額（データ）（1桁目から12桁目）
                    JISYFDW(83, OUTCNT) = If(readcmd("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(readcmd("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readcmd("tb1_J0018"))).ToString("000000000000"))
                    'j1-09：（内）名寄せ適用分の委託金総額（データ）（1桁目から12桁目）
                    JISYFDW(84, OUTCNT) = If(readcmd("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(readcmd("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readcmd("tb1_J0019"))).ToString("000000000000"))

                    'j1-01：委託者名コード（11桁目から20桁目）
                    JISYFDW(48, OUTCNT) = If(LenB(tmp_j0001_1) < 10, tmp_j0001_1 & New String(" ", 10 - LenB(tmp_j0001_1)), tmp_j0001_1)
                    'j1-02：件数（データ）（13桁目から24桁目）
                    JISYFDW(85, OUTCNT) = If(tmp_j0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0011_1)).ToString("000000000000"))
                    'j1-03：著効による終了者数（13桁目から24桁目）
                    JISYFDW(86, OUTCNT) = If(tmp_j0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0012_1)).ToString("000000000000"))
                    'j1-04：期間満了による終了者数（13桁目から24桁目）
                    JISYFDW(87, OUTCNT) = If(tmp_j0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0013_1)).ToString("000000000000"))
                    'j1-05：期間満了以外の理由による終了者数（13桁目から24桁目）
                    JISYFDW(88, OUTCNT) = If(tmp_j0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0014_1)).ToString("000000000000"))
                    'j1-06：途中終了者数（13桁目から24桁目）
                    JISYFDW(89, OUTCNT) = If(tmp_j0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0015_1)).ToString("000000000000"))
                    'j1-07（但し書き後）委託金総額（データ）（13桁目から24桁目）
                    JISYFDW(90, OUTCNT) = If(tmp_j0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0017_1 * 100000)).ToString("000000000000"))
                    'j1-08：（但し書き前）委託金総額（データ）（13桁目から24桁目）
                    JISYFDW(91, OUTCNT) = If(tmp_j0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0018_1)).ToString("000000000000"))
                    'j1-09：（内）名寄せ適用分の委託金総額（データ）（13桁目から24桁目）
                    JISYFDW(92, OUTCNT) = If(tmp_j0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0019_1)).ToString("000000000000"))

                    'j1-01：委託者名コード（21桁目から30桁目）
                    JISYFDW(49, OUTCNT) = If(LenB(tmp_j0001_2) < 10, tmp_j0001_2 & New String(" ", 10 - LenB(tmp_j0001_2)), tmp_j0001_2)
                    'j1-02：件数（データ）（25桁目から36桁目）
                    JISYFDW(93, OUTCNT) = If(tmp_j0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0011_2)).ToString("000000000000"))
                    'j1-03：著効による終了者数（25桁目から36桁目）
                    JISYFDW(94, OUTCNT) = If(tmp_j0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0012_2)).ToString("000000000000"))
                    'j1-04：期間満了による終了者数（25桁目から36桁目）
                    JISYFDW(95, OUTCNT) = If(tmp_j0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0013_2)).ToString("000000000000"))
                    'j1-05：期間満了以外の理由による終了者数（25桁目から36桁目）
                    JISYFDW(96, OUTCNT) = If(tmp_j0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0014_2)).ToString("000000000000"))
                    'j1-06：途中終了者数（25桁目から36桁目）
                    JISYFDW(97, OUTCNT) = If(tmp_j0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0015_2)).ToString("000000000000"))
                    'j1-07（但し書き後）委託金総額（データ）（25桁目から36桁目）
                    JISYFDW(98, OUTCNT) = If(tmp_j0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0017_2 * 100000)).ToString("000000000000"))
                    'j1-08：（但し書き前）委託金総額（データ）（25桁目から36桁目）
                    JISYFDW(99, OUTCNT) = If(tmp_j0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0018_2)).ToString("000000000000"))
                    'j1-09：（内）名寄せ適用分の委託金総額（データ）（25桁目から36桁目）
                    JISYFDW(100, OUTCNT) = If(tmp_j0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0019_2)).ToString("000000000000"))

                    'j1-01：委託者名コード（31桁目から40桁目）
                    JISYFDW(50, OUTCNT) = If(LenB(tmp_j0001_3) < 10, tmp_j0001_3 & New String(" ", 10 - LenB(tmp_j0001_3)), tmp_j0001_3)
                    'j1-02：件数（データ）（37桁目から48桁目）
                    JISYFDW(101, OUTCNT) = If(tmp_j0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0011_3)).ToString("000000000000"))
                    'j1-03：著効による終了者数（37桁目から48桁目）
                    JISYFDW(102, OUTCNT) = If(tmp_j0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0012_3)).ToString("000000000000"))
                    'j1-04：期間満了による終了者数（37桁目から48桁目）
                    JISYFDW(103, OUTCNT) = If(tmp_j0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0013_3)).ToString("000000000000"))
                    'j1-05：期間満了以外の理由による終了者数（37桁目から48桁目）
                    JISYFDW(104, OUTCNT) = If(tmp_j0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0014_3)).ToString("000000000000"))
                    'j1-06：途中終了者数（37桁目から48桁目）
                    JISYFDW(105, OUTCNT) = If(tmp_j0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0015_3)).ToString("000000000000"))
                    'j1-07（但し書き後）委託金総額（データ）（37桁目から48桁目）
                    JISYFDW(106, OUTCNT) = If(tmp_j0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0017_3 * 100000)).ToString("000000000000"))
                    'j1-08：（但し書き前）委託金総額（データ）（37桁目から48桁目）
                    JISYFDW(107, OUTCNT) = If(tmp_j0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0018_3)).ToString("000000000000"))
                    'j1-09：（内）名寄せ適用分の委託金総額（データ）（37桁目から48桁目）
                    JISYFDW(108, OUTCNT) = If(tmp_j0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0019_3)).ToString("000000000000"))

                    'j1-01：委託者名コード（41桁目から50桁目）
                    JISYFDW(51, OUTCNT) = If(LenB(tmp_j0001_4) < 10, tmp_j0001_4 & New String(" ", 10 - LenB(tmp_j0001_4)), tmp_j0001_4)
                    'j1-02：件数（データ）（49桁目から60桁目）
                    JISYFDW(109, OUTCNT) = If(tmp_j0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0011_4)).ToString("000000000000"))
                    'j1-03：著効による終了者数（49桁目から60桁目）
                    JISYFDW(110, OUTCNT) = If(tmp_j0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0012_4)).ToString("000000000000"))
                    'j1-04：期間満了による終了者数（49桁目から60桁目）
                    JISYFDW(111, OUTCNT) = If(tmp_j0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0013_4)).ToString("000000000000"))
                    'j1-05：期間満了以外の理由による終了者数（49桁目から60桁目）
                    JISYFDW(112, OUTCNT) = If(tmp_j0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0014_4)).ToString("000000000000"))
                    'j1-06：途中終了者数（49桁目から60桁目）
                    JISYFDW(113, OUTCNT) = If(tmp_j0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0015_4)).ToString("000000000000"))
                    'j1-07（但し書き後）委託金総額（データ）（49桁目から60桁目）
                    JISYFDW(114, OUTCNT) = If(tmp_j0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0017_4 * 100000)).ToString("000000000000"))
                    'j1-08：（但し書き前）委託金総額（データ）（49桁目から60桁目）
                    JISYFDW(115, OUTCNT) = If(tmp_j0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0018_4)).ToString("000000000000"))
                    'j1-09：（内）名寄せ適用分の委託金総額（データ）（49桁目から60桁目）
                    JISYFDW(116, OUTCNT) = If(tmp_j0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0019_4)).ToString("000000000000"))

                    'j1-01：委託者名コード（51桁目から60桁目）
                    JISYFDW(52, OUTCNT) = If(LenB(tmp_j0001_5) < 10, tmp_j0001_5 & New String(" ", 10 - LenB(tmp_j0001_5)), tmp_j0001_5)
                    'j1-02：件数（データ）（61桁目から72桁目）
                    JISYFDW(117, OUTCNT) = If(tmp_j0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0011_5)).ToString("000000000000"))
                    'j1-03：著効による終了者数（61桁目から72桁目）
                    JISYFDW(118, OUTCNT) = If(tmp_j0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0012_5)).ToString("000000000000"))
                    'j1-04：期間満了による終了者数（61桁目から72桁目）
                    JISYFDW(119, OUTCNT) = If(tmp_j0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0013_5)).ToString("000000000000"))
                    'j1-05：期間満了以外の理由による終了者数（61桁目から72桁目）
                    JISYFDW(120, OUTCNT) = If(tmp_j0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0014_5)).ToString("000000000000"))
                    'j1-06：途中終了者数（61桁目から72桁目）
                    JISYFDW(121, OUTCNT) = If(tmp_j0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0015_5)).ToString("000000000000"))
                    'j1-07（但し書き後）委託金総額（データ）（61桁目から72桁目）
                    JISYFDW(122, OUTCNT) = If(tmp_j0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0017_5 * 100000)).ToString("000000000000"))
                    'j1-08：（但し書き前）委託金総額（データ）（61桁目から72桁目）
                    JISYFDW(123, OUTCNT) = If(tmp_j0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0018_5)).ToString("000000000000"))
                    'j1-09：（内）名寄せ適用分の委託金総額（データ）（61桁目から72桁目）
                    JISYFDW(124, OUTCNT) = If(tmp_j0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0019_5)).ToString("000000000000"))

                    'j1-01：委託者名コード（61桁目から70桁目）
                    JISYFDW(53, OUTCNT) = If(LenB(tmp_j0001_6) < 10, tmp_j0001_6 & New String(" ", 10 - LenB(tmp_j0001_6)), tmp_j0001_6)
                    'j1-02：件数（データ）（73桁目から84桁目）
                    JISYFDW(125, OUTCNT) = If(tmp_j0011_6 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0011_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0011_6)).ToString("000000000000"))
                    'j1-03：著効による終了者数（73桁目から84桁目）
                    JISYFDW(126, OUTCNT) = If(tmp_j0012_6 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0012_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0012_6)).ToString("000000000000"))
                    'j1-04：期間満了による終了者数（73桁目から84桁目）
                    JISYFDW(127, OUTCNT) = If(tmp_j0013_6 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0013_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0013_6)).ToString("000000000000"))
                    'j1-05：期間満了以外の理由による終了者数（73桁目から84桁目）
                    JISYFDW(128, OUTCNT) = If(tmp_j0014_6 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0014_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0014_6)).ToString("000000000000"))
                    'j1-06：途中終了者数（73桁目から84桁目）
                    JISYFDW(129, OUTCNT) = If(tmp_j0015_6 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0015_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0015_6)).ToString("000000000000"))
                    'j1-07（但し書き後）委託金総額（データ）（73桁目から84桁目）
                    JISYFDW(130, OUTCNT) = If(tmp_j0017_6 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0017_6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0017_6 * 100000)).ToString("000000000000"))

                    'j1-08：（但し書き前）委託金総額（データ）（73桁目から84桁目）
                    JISYFDW(131, OUTCNT) = If(tmp_j0018_6 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0018_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0018_6)).ToString("000000000000"))

                    'j1-09：（内）名寄せ適用分の委託金総額（データ）（73桁目から84桁目）
                    JISYFDW(132, OUTCNT) = If(tmp_j0019_6 >= 0, "0" & Math.Abs(Decimal.Parse(tmp_j0019_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tmp_j0019_6)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' The function name is added as a prefix to the message, and the original exception is
            ' kept as InnerException. The Finally block still disposes both readers before the
            ' exception leaves the method.
            Throw New Exception("DJOY07013F08 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer reader, on both the success path and
            ' the failure path. Either reader may still be Nothing if the failure happened before
            ' it was assigned.
            If reader IsNot Nothing Then reader.Dispose()
            ' The readers are disposed here.
            If readcmd IsNot Nothing Then
                ' The outer reader is released only here, after the loop has consumed all of it or
                ' an exception has ended it.
                readcmd.Dispose()
            End If
        End Try

        ' This line is reached only when the Try block finishes without an exception, so the
        ' method reports True even when no record matched.
        FLAG = True

        ' The returned value only signals completion. The output itself is the set of rows
        ' appended to JISYFDW and counted by OUTCNT.
        Return FLAG

    End Function

End Class
