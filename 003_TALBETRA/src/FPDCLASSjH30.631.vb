' Builds fixed-width report fields from table JISY08F31C into the class-level two-dimensional
' array JISYFDW, one column per qualifying row. DJOY07033F03 first reads the DIV=10 rows for a
' NENDO range and one TCD, and optionally one HCD. For each such row it runs a second query that
' self-joins the same table six times to fetch the DIV 11 to 16 rows sharing that NENDO, TCD and
' HCD. Values from both queries are staged as strings, then written into JISYFDW as space-padded
' labels and 13-character signed, zero-padded amounts. NumericSqlLiteral checks the TCD and HCD
' arguments before they are spliced into SQL text. OUTCNT is not reset here, so each call appends
' columns after those already written.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when every qualifying row has been written to JISYFDW. g開始年度 and g終了年度 bound
    ''' tb1.NENDO inclusively. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ fixes TCD. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ either fixes HCD or, when
    ''' empty, lets every HCD that passes the other filters through.
    ''' </summary>
    Public Function DJOY07033F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' dbsyobyo walks the outer DIV=10 rows. dbsyobyo2 is re-created for each outer row to hold
        ' the six-way join. Both are closed in Finally whether the loop ends normally or throws.
        Dim dbsyobyo As OdbcDataReader = Nothing
        Dim dbsyobyo2 As OdbcDataReader = Nothing

        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        ' The aliases tb1_NENDO, tb1_TCD, tb1_HCD and tb1_J0001 to tb1_J0019 are the names the
        ' loop reads by. Renaming one here needs the same change in the reader lookups below.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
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

        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "

        ' Only this table is read directly. The two master tables appear only inside the WHERE
        ' conditions.
        strSQL += " from JISY08F31C As tb1 "

        ' In VB a Nothing string compares equal to "", so both Nothing and "" take this branch and
        ' apply no HCD filter. A value of only spaces takes the Else branch, where
        ' NumericSqlLiteral trims it to empty and throws.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with embedded single quotes doubled. TCD goes through
            ' NumericSqlLiteral, which runs here before the Try, so its ArgumentException reaches
            ' the caller without the method-name prefix the Catch adds. A row is kept only if it
            ' has a matching 保険者マスタ entry, its 報告マスタ J_FPD is 1, and its HCD is none of '901' to
            ' '914'.
            strSQL += " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                " " & " and   tb1.TCD=" & NumericSqlLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                " and   tb1.DIV=10" & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                " tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above with one extra condition, tb1.HCD equal to the
            ' validated gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. For example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "12" adds "and tb1.HCD=12".
            strSQL += " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                " " & " and   tb1.TCD=" & NumericSqlLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                " " & " and   tb1.HCD=" & NumericSqlLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                " " & " and   tb1.DIV=10" & _
                " and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                " tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Catch always rethrows, so this False is never what a caller receives. A call either
        ' returns True from the last line or raises an exception.
        DJOY07033F03 = False

        Try

            ' The outer query runs once per call. Its rows drive one inner query and one JISYFDW
            ' column each.
            dbsyobyo = dbj.ExecuteSql2(strSQL)

            If dbsyobyo.HasRows Then
                ' Read returns False after the last row, which ends the loop. The HasRows test
                ' above skips the loop entirely on an empty result.
                Do Until dbsyobyo.Read = False

                    ' NENDO is converted to Date so it can be re-rendered as yyyy/MM/dd for the
                    ' inner query. In a .NET custom format the '/' is the current culture's date
                    ' separator.
                    Dim ROWDATE As Date = dbsyobyo("tb1_NENDO")

                    ' The inner query joins six aliases of JISY08F31C on the current row's NENDO,
                    ' TCD and HCD. TCD and HCD are inserted exactly as the outer reader returns
                    ' them. If any of the six DIV rows is missing, the join yields no rows.
                    strSQL2 = ""
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQL2 = strSQL2 & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019"
                    strSQL2 = strSQL2 & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019"
                    strSQL2 = strSQL2 & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019"
                    strSQL2 = strSQL2 & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019"
                    strSQL2 = strSQL2 & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL2 = strSQL2 & " FROM JISY08F31C As t1,JISY08F31C As t2,JISY08F31C As t3,JISY08F31C As t4,JISY08F31C As t5,JISY08F31C As t6"
                    strSQL2 = strSQL2 &
                        " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                        " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                        " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                        " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                        " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                        " AND  t1.NENDO='" & ROWDATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbsyobyo("tb1_TCD") & " AND t1.HCD=" & dbsyobyo("tb1_HCD")
                    ' The database evaluates each sum, so t1 to t6 need DIV 11, 12, 13, 14, 15 and
                    ' 16. For example, 03+10 is 13 for t3.
                    strSQL2 = strSQL2 & " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    ' The previous outer row's inner reader is disposed before the variable is
                    ' overwritten. Only one inner reader is open at a time.
                    If dbsyobyo2 IsNot Nothing Then dbsyobyo2.Dispose()
                    dbsyobyo2 = dbj.ExecuteSql2(strSQL2)
                    ' fpdt(60) holds 61 elements, 0 to 60, and only 0 to 59 are filled. Division k
                    ' (t1 to t6) takes slots (k-1)*10 to (k-1)*10+9. The first slot is its J0001
                    ' and the next nine are J0011 to J0019, so fpdt(23) is t3_J0013. A NULL
                    ' amount, or an empty join, leaves its slot at "0".
                    Dim fpdt(60) As String
                    ' Only slots with k0 Mod 10 <> 0 get "0". The J0001 slots 0, 10, 20, 30, 40
                    ' and 50 stay Nothing unless a non-null value is read for them.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then fpdt(k0) = "0"
                    Next

                    ' If the division join returned no rows, every fpdt amount slot keeps "0".
                    If dbsyobyo2.HasRows AndAlso dbsyobyo2.Read() Then
                        ' Only the first joined row is read, and any further rows are ignored.
                        ' Each IsDBNull guard leaves the slot's default in place for a NULL
                        ' column, so the amount slots keep "0" and the J0001 slots keep Nothing.
                        If Not IsDBNull(dbsyobyo2("t1_J0001")) Then
                            ' Each assignment converts the column value to String, because fpdt is
                            ' a String array. The later numeric parses work on these strings.
                            fpdt(0) = dbsyobyo2("t1_J0001")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0011")) Then
                            fpdt(1) = dbsyobyo2("t1_J0011")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0012")) Then
                            fpdt(2) = dbsyobyo2("t1_J0012")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0013")) Then
                            fpdt(3) = dbsyobyo2("t1_J0013")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0014")) Then
                            fpdt(4) = dbsyobyo2("t1_J0014")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0015")) Then
                            fpdt(5) = dbsyobyo2("t1_J0015")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0016")) Then
                            fpdt(6) = dbsyobyo2("t1_J0016")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0017")) Then
                            fpdt(7) = dbsyobyo2("t1_J0017")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0018")) Then
                            fpdt(8) = dbsyobyo2("t1_J0018")
                        End If
                        If Not IsDBNull(dbsyobyo2("t1_J0019")) Then
                            fpdt(9) = dbsyobyo2("t1_J0019")
                        End If
                        ' Division 2 starts at slot 10, following the (k-1)*10 layout the comment
                        ' above fpdt describes.
                        If Not IsDBNull(dbsyobyo2("t2_J0001")) Then
                            fpdt(10) = dbsyobyo2("t2_J0001")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0011")) Then
                            fpdt(11) = dbsyobyo2("t2_J0011")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0012")) Then
                            fpdt(12) = dbsyobyo2("t2_J0012")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0013")) Then
                            fpdt(13) = dbsyobyo2("t2_J0013")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0014")) Then
                            fpdt(14) = dbsyobyo2("t2_J0014")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0015")) Then
                            fpdt(15) = dbsyobyo2("t2_J0015")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0016")) Then
                            fpdt(16) = dbsyobyo2("t2_J0016")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0017")) Then
                            fpdt(17) = dbsyobyo2("t2_J0017")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0018")) Then
                            fpdt(18) = dbsyobyo2("t2_J0018")
                        End If
                        If Not IsDBNull(dbsyobyo2("t2_J0019")) Then
                            fpdt(19) = dbsyobyo2("t2_J0019")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0001")) Then
                            fpdt(20) = dbsyobyo2("t3_J0001")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0011")) Then
                            fpdt(21) = dbsyobyo2("t3_J0011")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0012")) Then
                            fpdt(22) = dbsyobyo2("t3_J0012")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0013")) Then
                            fpdt(23) = dbsyobyo2("t3_J0013")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0014")) Then
                            fpdt(24) = dbsyobyo2("t3_J0014")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0015")) Then
                            fpdt(25) = dbsyobyo2("t3_J0015")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0016")) Then
                            fpdt(26) = dbsyobyo2("t3_J0016")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0017")) Then
                            fpdt(27) = dbsyobyo2("t3_J0017")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0018")) Then
                            fpdt(28) = dbsyobyo2("t3_J0018")
                        End If
                        If Not IsDBNull(dbsyobyo2("t3_J0019")) Then
                            fpdt(29) = dbsyobyo2("t3_J0019")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0001")) Then
                            fpdt(30) = dbsyobyo2("t4_J0001")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0011")) Then
                            fpdt(31) = dbsyobyo2("t4_J0011")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0012")) Then
                            fpdt(32) = dbsyobyo2("t4_J0012")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0013")) Then
                            fpdt(33) = dbsyobyo2("t4_J0013")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0014")) Then
                            fpdt(34) = dbsyobyo2("t4_J0014")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0015")) Then
                            fpdt(35) = dbsyobyo2("t4_J0015")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0016")) Then
                            fpdt(36) = dbsyobyo2("t4_J0016")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0017")) Then
                            fpdt(37) = dbsyobyo2("t4_J0017")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0018")) Then
                            fpdt(38) = dbsyobyo2("t4_J0018")
                        End If
                        If Not IsDBNull(dbsyobyo2("t4_J0019")) Then
                            fpdt(39) = dbsyobyo2("t4_J0019")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0001")) Then
                            fpdt(40) = dbsyobyo2("t5_J0001")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0011")) Then
                            fpdt(41) = dbsyobyo2("t5_J0011")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0012")) Then
                            fpdt(42) = dbsyobyo2("t5_J0012")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0013")) Then
                            fpdt(43) = dbsyobyo2("t5_J0013")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0014")) Then
                            fpdt(44) = dbsyobyo2("t5_J0014")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0015")) Then
                            fpdt(45) = dbsyobyo2("t5_J0015")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0016")) Then
                            fpdt(46) = dbsyobyo2("t5_J0016")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0017")) Then
                            fpdt(47) = dbsyobyo2("t5_J0017")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0018")) Then
                            fpdt(48) = dbsyobyo2("t5_J0018")
                        End If
                        If Not IsDBNull(dbsyobyo2("t5_J0019")) Then
                            fpdt(49) = dbsyobyo2("t5_J0019")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0001")) Then
                            fpdt(50) = dbsyobyo2("t6_J0001")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0011")) Then
                            fpdt(51) = dbsyobyo2("t6_J0011")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0012")) Then
                            fpdt(52) = dbsyobyo2("t6_J0012")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0013")) Then
                            fpdt(53) = dbsyobyo2("t6_J0013")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0014")) Then
                            fpdt(54) = dbsyobyo2("t6_J0014")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0015")) Then
                            fpdt(55) = dbsyobyo2("t6_J0015")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0016")) Then
                            fpdt(56) = dbsyobyo2("t6_J0016")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0017")) Then
                            fpdt(57) = dbsyobyo2("t6_J0017")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0018")) Then
                            fpdt(58) = dbsyobyo2("t6_J0018")
                        End If
                        If Not IsDBNull(dbsyobyo2("t6_J0019")) Then
                            fpdt(59) = dbsyobyo2("t6_J0019")
                        End If
                    End If


                    ' valY is the J0001 value of division Y. For example, val04 is fpdt(30),
                    ' t4_J0001, and is Nothing when that column was NULL.
                    Dim val01 As String = fpdt(0)
                    Dim val02 As String = fpdt(10)
                    Dim val03 As String = fpdt(20)
                    Dim val04 As String = fpdt(30)
                    Dim val05 As String = fpdt(40)
                    Dim val06 As String = fpdt(50)

                    ' In bakXY, X selects the amount column (0 for J0011 up to 8 for J0019) and Y
                    ' selects the division 1 to 6. For example, bak52 = fpdt(16) = t2_J0016.
                    Dim bak01 As String = fpdt(1)
                    Dim bak02 As String = fpdt(11)
                    Dim bak03 As String = fpdt(21)
                    Dim bak04 As String = fpdt(31)
                    Dim bak05 As String = fpdt(41)
                    Dim bak06 As String = fpdt(51)

                    Dim bak11 As String = fpdt(2)
                    Dim bak12 As String = fpdt(12)
                    Dim bak13 As String = fpdt(22)
                    Dim bak14 As String = fpdt(32)
                    Dim bak15 As String = fpdt(42)
                    Dim bak16 As String = fpdt(52)

                    Dim bak21 As String = fpdt(3)
                    Dim bak22 As String = fpdt(13)
                    Dim bak23 As String = fpdt(23)
                    Dim bak24 As String = fpdt(33)
                    Dim bak25 As String = fpdt(43)
                    Dim bak26 As String = fpdt(53)

                    Dim bak31 As String = fpdt(4)
                    Dim bak32 As String = fpdt(14)
                    Dim bak33 As String = fpdt(24)
                    Dim bak34 As String = fpdt(34)
                    Dim bak35 As String = fpdt(44)
                    Dim bak36 As String = fpdt(54)

                    Dim bak41 As String = fpdt(5)
                    Dim bak42 As String = fpdt(15)
                    Dim bak43 As String = fpdt(25)
                    Dim bak44 As String = fpdt(35)
                    Dim bak45 As String = fpdt(45)
                    Dim bak46 As String = fpdt(55)

                    Dim bak51 As String = fpdt(6)
                    Dim bak52 As String = fpdt(16)
                    Dim bak53 As String = fpdt(26)
                    Dim bak54 As String = fpdt(36)
                    Dim bak55 As String = fpdt(46)
                    Dim bak56 As String = fpdt(56)

                    ' The bak6Y values are the J0017 amounts, the only division amounts multiplied
                    ' by 100000 before formatting below.
                    Dim bak61 As String = fpdt(7)
                    Dim bak62 As String = fpdt(17)
                    Dim bak63 As String = fpdt(27)
                    Dim bak64 As String = fpdt(37)
                    Dim bak65 As String = fpdt(47)
                    Dim bak66 As String = fpdt(57)

                    Dim bak71 As String = fpdt(8)
                    Dim bak72 As String = fpdt(18)
                    Dim bak73 As String = fpdt(28)
                    Dim bak74 As String = fpdt(38)
                    Dim bak75 As String = fpdt(48)
                    Dim bak76 As String = fpdt(58)

                    Dim bak81 As String = fpdt(9)
                    Dim bak82 As String = fpdt(19)
                    Dim bak83 As String = fpdt(29)
                    Dim bak84 As String = fpdt(39)
                    Dim bak85 As String = fpdt(49)
                    Dim bak86 As String = fpdt(59)

                    ' OUTCNT is class-level state, incremented before the row is written, so after
                    ' this line it is the column index this row fills.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only change the last dimension. The first dimension stays
                    ' 0 to 200 while the column count grows by one, and the existing contents are
                    ' copied on every row.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO. For example, a NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbsyobyo("tb1_NENDO")).ToString("yy")

                    ' Val reads the leading number and "00" pads it to two digits. For example,
                    ' TCD 7 gives "07".
                    JISYFDW(1, OUTCNT) = Val(dbsyobyo("tb1_TCD")).ToString("00")

                    ' Same as TCD but to three digits. For example, HCD 5 gives "005" and HCD 123
                    ' gives "123".
                    JISYFDW(2, OUTCNT) = Val(dbsyobyo("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "03"

                    ' The run date, not the data's date. Every column written in one call gets the
                    ' same value unless the run crosses midnight.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    ' The DIV of the matching 保険者マスタ entry is passed through Val, so a result with
                    ' no leading digits becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbsyobyo("tb1_HCD") & " and TCD=" & dbsyobyo("tb1_TCD"))).ToString("0")

                    ' Field 6 is a fixed 84-space filler.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' LenB's count decides the padding. For example, if LenB reports 6, four
                    ' spaces are appended. A value of 10 or more is stored unchanged, without
                    ' truncation.
                    If LenB(dbsyobyo("tb1_J0001")) < 10 Then
                        JISYFDW(47, OUTCNT) = dbsyobyo("tb1_J0001") & Space(10 - LenB(dbsyobyo("tb1_J0001")))
                    Else
                        JISYFDW(47, OUTCNT) = dbsyobyo("tb1_J0001")
                    End If

                    ' Each amount becomes 13 characters: "0" or "-" followed by the absolute value
                    ' padded to 12 digits, with any fraction rounded to a whole number. For
                    ' example, 56 gives "0000000000056" and -1234 gives "-000000001234". The tb1
                    ' amounts are used straight from the reader, with no IsDBNull check like the
                    ' fpdt values had.
                    JISYFDW(77, OUTCNT) = If(dbsyobyo("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0011"))).ToString("000000000000"))

                    JISYFDW(78, OUTCNT) = If(dbsyobyo("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0012"))).ToString("000000000000"))

                    JISYFDW(79, OUTCNT) = If(dbsyobyo("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0013"))).ToString("000000000000"))

                    JISYFDW(80, OUTCNT) = If(dbsyobyo("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0014"))).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If(dbsyobyo("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0015"))).ToString("000000000000"))

                    JISYFDW(82, OUTCNT) = If(dbsyobyo("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0016"))).ToString("000000000000"))

                    ' J0017 is scaled by 100000 before formatting, so five decimal places survive
                    ' as digits. For example, 0.12345 becomes 12345, giving "0000000012345". The
                    ' sign test uses the unscaled value, which has the same sign.
                    JISYFDW(83, OUTCNT) = If(dbsyobyo("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0017") * 100000)).ToString("000000000000"))

                    JISYFDW(84, OUTCNT) = If(dbsyobyo("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0018"))).ToString("000000000000"))

                    JISYFDW(85, OUTCNT) = If(dbsyobyo("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbsyobyo("tb1_J0019"))).ToString("000000000000"))

                    ' Labels go to fields 47 to 53: tb1's J0001 at 47, then division Y's J0001 at
                    ' 47+Y. A Nothing val01 has nothing to concatenate, so the field becomes only
                    ' the padding spaces.
                    If LenB(val01) < 10 Then
                        JISYFDW(48, OUTCNT) = val01 & Space(10 - LenB(val01))
                    Else
                        JISYFDW(48, OUTCNT) = val01
                    End If

                    ' Division Y's nine amounts occupy fields 86+(Y-1)*9 to 94+(Y-1)*9, in J0011
                    ' to J0019 order. For example, t3_J0017 (bak63) lands at 86+18+6 = 110. The
                    ' "0" defaults make a missing division write "0000000000000".
                    JISYFDW(86, OUTCNT) = If(CDbl(bak01) >= 0, "0" & Math.Abs(Decimal.Parse(bak01)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak01)).ToString("000000000000"))

                    JISYFDW(87, OUTCNT) = If(CDbl(bak11) >= 0, "0" & Math.Abs(Decimal.Parse(bak11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak11)).ToString("000000000000"))

                    JISYFDW(88, OUTCNT) = If(CDbl(bak21) >= 0, "0" & Math.Abs(Decimal.Parse(bak21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak21)).ToString("000000000000"))

                    JISYFDW(89, OUTCNT) = If(CDbl(bak31) >= 0, "0" & Math.Abs(Decimal.Parse(bak31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak31)).ToString("000000000000"))

                    JISYFDW(90, OUTCNT) = If(CDbl(bak41) >= 0, "0" & Math.Abs(Decimal.Parse(bak41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak41)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(CDbl(bak51) >= 0, "0" & Math.Abs(Decimal.Parse(bak51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak51)).ToString("000000000000"))

                    ' bak61 is a String, so the multiplication is late-bound and yields a Double,
                    ' which Decimal.Parse reads back. For example, "0.5" becomes 50000, giving
                    ' "0000000050000".
                    JISYFDW(92, OUTCNT) = If(CDbl(bak61) >= 0, "0" & Math.Abs(Decimal.Parse(bak61 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak61 * 100000)).ToString("000000000000"))

                    JISYFDW(93, OUTCNT) = If(CDbl(bak71) >= 0, "0" & Math.Abs(Decimal.Parse(bak71)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak71)).ToString("000000000000"))

                    JISYFDW(94, OUTCNT) = If(CDbl(bak81) >= 0, "0" & Math.Abs(Decimal.Parse(bak81)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak81)).ToString("000000000000"))

                    ' Division 2: its label goes to field 49 and its amounts to fields 95 to 103.
                    If LenB(val02) < 10 Then
                        JISYFDW(49, OUTCNT) = val02 & Space(10 - LenB(val02))
                    Else
                        JISYFDW(49, OUTCNT) = val02
                    End If

                    JISYFDW(95, OUTCNT) = If(CDbl(bak02) >= 0, "0" & Math.Abs(Decimal.Parse(bak02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak02)).ToString("000000000000"))

                    JISYFDW(96, OUTCNT) = If(CDbl(bak12) >= 0, "0" & Math.Abs(Decimal.Parse(bak12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak12)).ToString("000000000000"))

                    JISYFDW(97, OUTCNT) = If(CDbl(bak22) >= 0, "0" & Math.Abs(Decimal.Parse(bak22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak22)).ToString("000000000000"))

                    JISYFDW(98, OUTCNT) = If(CDbl(bak32) >= 0, "0" & Math.Abs(Decimal.Parse(bak32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak32)).ToString("000000000000"))

                    JISYFDW(99, OUTCNT) = If(CDbl(bak42) >= 0, "0" & Math.Abs(Decimal.Parse(bak42)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak42)).ToString("000000000000"))

                    JISYFDW(100, OUTCNT) = If(CDbl(bak52) >= 0, "0" & Math.Abs(Decimal.Parse(bak52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak52)).ToString("000000000000"))

                    JISYFDW(101, OUTCNT) = If(CDbl(bak62) >= 0, "0" & Math.Abs(Decimal.Parse(bak62 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak62 * 100000)).ToString("000000000000"))

                    JISYFDW(102, OUTCNT) = If(CDbl(bak72) >= 0, "0" & Math.Abs(Decimal.Parse(bak72)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak72)).ToString("000000000000"))

                    JISYFDW(103, OUTCNT) = If(CDbl(bak82) >= 0, "0" & Math.Abs(Decimal.Parse(bak82)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak82)).ToString("000000000000"))

                    ' Division 3: its label goes to field 50 and its amounts to fields 104 to 112.
                    If LenB(val03) < 10 Then
                        JISYFDW(50, OUTCNT) = val03 & Space(10 - LenB(val03))
                    Else
                        JISYFDW(50, OUTCNT) = val03
                    End If

                    JISYFDW(104, OUTCNT) = If(CDbl(bak03) >= 0, "0" & Math.Abs(Decimal.Parse(bak03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak03)).ToString("000000000000"))

                    JISYFDW(105, OUTCNT) = If(CDbl(bak13) >= 0, "0" & Math.Abs(Decimal.Parse(bak13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak13)).ToString("000000000000"))

                    JISYFDW(106, OUTCNT) = If(CDbl(bak23) >= 0, "0" & Math.Abs(Decimal.Parse(bak23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak23)).ToString("000000000000"))

                    JISYFDW(107, OUTCNT) = If(CDbl(bak33) >= 0, "0" & Math.Abs(Decimal.Parse(bak33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak33)).ToString("000000000000"))

                    JISYFDW(108, OUTCNT) = If(CDbl(bak43) >= 0, "0" & Math.Abs(Decimal.Parse(bak43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak43)).ToString("000000000000"))

                    JISYFDW(109, OUTCNT) = If(CDbl(bak53) >= 0, "0" & Math.Abs(Decimal.Parse(bak53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak53)).ToString("000000000000"))

                    JISYFDW(110, OUTCNT) = If(CDbl(bak63) >= 0, "0" & Math.Abs(Decimal.Parse(bak63 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak63 * 100000)).ToString("000000000000"))

                    JISYFDW(111, OUTCNT) = If(CDbl(bak73) >= 0, "0" & Math.Abs(Decimal.Parse(bak73)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak73)).ToString("000000000000"))

                    JISYFDW(112, OUTCNT) = If(CDbl(bak83) >= 0, "0" & Math.Abs(Decimal.Parse(bak83)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak83)).ToString("000000000000"))

                    ' Division 4: its label goes to field 51 and its amounts to fields 113 to 121.
                    If LenB(val04) < 10 Then
                        JISYFDW(51, OUTCNT) = val04 & Space(10 - LenB(val04))
                    Else
                        JISYFDW(51, OUTCNT) = val04
                    End If

                    JISYFDW(113, OUTCNT) = If(CDbl(bak04) >= 0, "0" & Math.Abs(Decimal.Parse(bak04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak04)).ToString("000000000000"))

                    JISYFDW(114, OUTCNT) = If(CDbl(bak14) >= 0, "0" & Math.Abs(Decimal.Parse(bak14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak14)).ToString("000000000000"))

                    JISYFDW(115, OUTCNT) = If(CDbl(bak24) >= 0, "0" & Math.Abs(Decimal.Parse(bak24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak24)).ToString("000000000000"))

                    JISYFDW(116, OUTCNT) = If(CDbl(bak34) >= 0, "0" & Math.Abs(Decimal.Parse(bak34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak34)).ToString("000000000000"))

                    JISYFDW(117, OUTCNT) = If(CDbl(bak44) >= 0, "0" & Math.Abs(Decimal.Parse(bak44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak44)).ToString("000000000000"))

                    JISYFDW(118, OUTCNT) = If(CDbl(bak54) >= 0, "0" & Math.Abs(Decimal.Parse(bak54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak54)).ToString("000000000000"))

                    JISYFDW(119, OUTCNT) = If(CDbl(bak64) >= 0, "0" & Math.Abs(Decimal.Parse(bak64 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak64 * 100000)).ToString("000000000000"))

                    JISYFDW(120, OUTCNT) = If(CDbl(bak74) >= 0, "0" & Math.Abs(Decimal.Parse(bak74)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak74)).ToString("000000000000"))

                    JISYFDW(121, OUTCNT) = If(CDbl(bak84) >= 0, "0" & Math.Abs(Decimal.Parse(bak84)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak84)).ToString("000000000000"))

                    ' Division 5: its label goes to field 52 and its amounts to fields 122 to 130.
                    If LenB(val05) < 10 Then
                        JISYFDW(52, OUTCNT) = val05 & Space(10 - LenB(val05))
                    Else
                        JISYFDW(52, OUTCNT) = val05
                    End If

                    JISYFDW(122, OUTCNT) = If(CDbl(bak05) >= 0, "0" & Math.Abs(Decimal.Parse(bak05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak05)).ToString("000000000000"))

                    JISYFDW(123, OUTCNT) = If(CDbl(bak15) >= 0, "0" & Math.Abs(Decimal.Parse(bak15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak15)).ToString("000000000000"))

                    JISYFDW(124, OUTCNT) = If(CDbl(bak25) >= 0, "0" & Math.Abs(Decimal.Parse(bak25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak25)).ToString("000000000000"))

                    JISYFDW(125, OUTCNT) = If(CDbl(bak35) >= 0, "0" & Math.Abs(Decimal.Parse(bak35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak35)).ToString("000000000000"))

                    JISYFDW(126, OUTCNT) = If(CDbl(bak45) >= 0, "0" & Math.Abs(Decimal.Parse(bak45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak45)).ToString("000000000000"))

                    JISYFDW(127, OUTCNT) = If(CDbl(bak55) >= 0, "0" & Math.Abs(Decimal.Parse(bak55)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak55)).ToString("000000000000"))

                    JISYFDW(128, OUTCNT) = If(CDbl(bak65) >= 0, "0" & Math.Abs(Decimal.Parse(bak65 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak65 * 100000)).ToString("000000000000"))

                    JISYFDW(129, OUTCNT) = If(CDbl(bak75) >= 0, "0" & Math.Abs(Decimal.Parse(bak75)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak75)).ToString("000000000000"))

                    JISYFDW(130, OUTCNT) = If(CDbl(bak85) >= 0, "0" & Math.Abs(Decimal.Parse(bak85)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak85)).ToString("000000000000"))

                    ' Division 6: its label goes to field 53 and its amounts to fields 131 to 139.
                    If LenB(val06) < 10 Then
                        JISYFDW(53, OUTCNT) = val06 & Space(10 - LenB(val06))
                    Else
                        JISYFDW(53, OUTCNT) = val06
                    End If

                    JISYFDW(131, OUTCNT) = If(CDbl(bak06) >= 0, "0" & Math.Abs(Decimal.Parse(bak06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak06)).ToString("000000000000"))

                    JISYFDW(132, OUTCNT) = If(CDbl(bak16) >= 0, "0" & Math.Abs(Decimal.Parse(bak16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak16)).ToString("000000000000"))

                    JISYFDW(133, OUTCNT) = If(CDbl(bak26) >= 0, "0" & Math.Abs(Decimal.Parse(bak26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak26)).ToString("000000000000"))

                    JISYFDW(134, OUTCNT) = If(CDbl(bak36) >= 0, "0" & Math.Abs(Decimal.Parse(bak36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak36)).ToString("000000000000"))

                    JISYFDW(135, OUTCNT) = If(CDbl(bak46) >= 0, "0" & Math.Abs(Decimal.Parse(bak46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak46)).ToString("000000000000"))

                    JISYFDW(136, OUTCNT) = If(CDbl(bak56) >= 0, "0" & Math.Abs(Decimal.Parse(bak56)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak56)).ToString("000000000000"))

                    JISYFDW(137, OUTCNT) = If(CDbl(bak66) >= 0, "0" & Math.Abs(Decimal.Parse(bak66 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak66 * 100000)).ToString("000000000000"))

                    JISYFDW(138, OUTCNT) = If(CDbl(bak76) >= 0, "0" & Math.Abs(Decimal.Parse(bak76)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak76)).ToString("000000000000"))

                    ' Field 139 is the last one this method writes. Fields 7 to 46, 54 to 76 and
                    ' 140 to 200 of each column are left as they are.
                    JISYFDW(139, OUTCNT) = If(CDbl(bak86) >= 0, "0" & Math.Abs(Decimal.Parse(bak86)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(bak86)).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception

            ' The rethrow prefixes the method name and keeps the original exception as
            ' InnerException, so the failing query or conversion can still be traced.
            Throw New Exception("DJOY07033F03 " & ex.Message, ex)
        Finally
            ' Finally runs on both the normal and the exception path. It closes the inner reader
            ' first, then the outer reader.
            If dbsyobyo2 IsNot Nothing Then dbsyobyo2.Dispose()
            If Not dbsyobyo Is Nothing Then dbsyobyo.Dispose()
        End Try

        ' Reached only when no exception escaped the Try, including when the outer query returned
        ' no rows and nothing was written.
        DJOY07033F03 = True
    End Function

    ''' <summary>
    ''' Accepts a code only if it parses as a signed 64-bit integer, then returns the trimmed text
    ''' for direct insertion into SQL. Anything else throws ArgumentException, which keeps quotes
    ''' and other SQL text out of the TCD and HCD conditions.
    ''' </summary>
    Private Shared Function NumericSqlLiteral(ByVal value As String) As String
        ' If(value, "") turns Nothing into an empty string, so Nothing fails the parse below
        ' instead of raising a null reference error.
        Dim text As String = If(value, "").Trim()
        Dim number As Long
        ' Only a leading sign is allowed, with invariant culture. "12", "-3", "+4" and "007" pass.
        ' "", "1.0", "1,000", "12a" and values beyond the Long range fail.
        If Not Long.TryParse(text, System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture, number) Then
            Throw New ArgumentException("Numeric code expected: " & text)
        End If
        ' The validated text is returned instead of the parsed number, so "007" goes into the SQL
        ' as 007 and "+4" as +4.
        Return text
    End Function

End Class
