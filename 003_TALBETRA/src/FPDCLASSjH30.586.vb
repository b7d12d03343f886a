' Builds fixed-width output records in the class-level JISYFDW array from rows of JISY08F21B for a
' range of NENDO values and one TCD, optionally narrowed to one HCD. A first query selects the DIV
' 28 rows that pass checks against 保険者マスタ and 報告マスタ. For each of those rows, a second query
' fetches the six sibling rows with DIV 29 through 34 that share its NENDO, TCD and HCD. The
' values of all seven rows become a header block, space-padded text slots and signed twelve-digit
' numeric slots. Each record goes into a new second-dimension index of JISYFDW after OUTCNT is
' raised by one; this method never resets either field, so records append to whatever earlier
' calls left.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' g開始年度 and g終了年度 are inclusive bounds on NENDO, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is matched against TCD and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ against HCD, unless it is empty. The result goes into JISYFDW and OUTCNT; the
    ''' Boolean is True on every normal return, and failures arrive as exceptions instead.
    ''' </summary>
    Function DJOY07026F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the DIV 28 rows; it stays open for the whole loop while each jyoken2 query
        ' runs.
        Dim jyoken1 As OdbcDataReader = Nothing
        ' Reader for the six sibling rows, replaced once per outer row and disposed in the Finally
        ' block.
        Dim jyoken2 As OdbcDataReader = Nothing
        ' SQLSTR holds the outer query, built once; SQLSTR2 is rebuilt from scratch for every
        ' outer row.
        Dim SQLSTR As String = ""
        Dim SQLSTR2 As String = ""

        '****************************************************************************************************
        'SQL文編集
        '****************************************************************************************************

        SQLSTR = "Select "
        ' The key columns and the nine value columns J0001, J0011 to J0015 and J0017 to J0019 of
        ' the DIV 28 row feed header slots 0 to 5 and data slots 47 and 77 to 84.
        SQLSTR = SQLSTR + " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR + ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR + ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR + ", tb1.J0001 As tb1_J0001"
        SQLSTR = SQLSTR + ", tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR + ", tb1.J0012 As tb1_J0012"
        SQLSTR = SQLSTR + ", tb1.J0013 As tb1_J0013"
        SQLSTR = SQLSTR + ", tb1.J0014 As tb1_J0014"
        SQLSTR = SQLSTR + ", tb1.J0015 As tb1_J0015"
        SQLSTR = SQLSTR + ", tb1.J0017 As tb1_J0017"
        SQLSTR = SQLSTR + ", tb1.J0018 As tb1_J0018"
        SQLSTR = SQLSTR + ", tb1.J0019 As tb1_J0019"
        SQLSTR = SQLSTR + ", tb1.NENDO  As tb1_NENDO "
        SQLSTR = SQLSTR + ", tb1.TCD  As tb1_TCD "
        SQLSTR = SQLSTR + ", tb1.HCD  As tb1_HCD "
        SQLSTR = SQLSTR + " from JISY08F21B As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ keeps every HCD of the TCD; any other value keeps only that HCD.
        ' With VB string comparison, Nothing also equals "", so a Nothing argument takes this
        ' branch too.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR = SQLSTR + " where "

            ' BETWEEN includes both bounds. Single quotes in the bounds are doubled so that each
            ' value stays inside its quoted SQL literal.
            SQLSTR = SQLSTR + " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Unlike the year bounds, the TCD value is appended without quotes, so it must be text
            ' the database can compare with tb1.TCD as it stands, such as 13.
            SQLSTR = SQLSTR + "  and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            ' Only the DIV 28 row of each NENDO/TCD/HCD is read here; its DIV 29 to 34 siblings
            ' are fetched per row inside the loop.
            SQLSTR = SQLSTR + "  and " & "  tb1.DIV=28"

            ' The row is kept only if a 保険者マスタ entry with the same HCD and TCD exists, and the
            ' 報告マスタ subquery returns J_FPD = 1. When 報告マスタ has no matching row, the subquery
            ' yields NULL, NULL = 1 is not true, and the row is dropped. HCD values 901 to 914 are
            ' then excluded, compared as quoted strings.
            SQLSTR = SQLSTR + " and " & "  EXISTS" & "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            '報告マスタ使用可能だけはかす
            SQLSTR = SQLSTR + " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1"

            '合計ワークは除外　古いデータも除外
            SQLSTR = SQLSTR + " and " & " (tb1.HCD<>'901' and " & _
                                "tb1.HCD<>'902' and " & _
                                "tb1.HCD<>'903' and " & _
                                "tb1.HCD<>'904' and " & _
                                "tb1.HCD<>'905' and " & _
                                "tb1.HCD<>'906' and " & _
                                "tb1.HCD<>'907' and " & _
                                "tb1.HCD<>'908' and " & _
                                "tb1.HCD<>'909' and " & _
                                "tb1.HCD<>'910' and " & _
                                "tb1.HCD<>'911' and " & _
                                "tb1.HCD<>'912' and " & _
                                "tb1.HCD<>'913' and " & _
                                "tb1.HCD<>'914'" & _
                                ")"
        Else
            ' Same filters as the first branch, plus tb1.HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, appended
            ' unquoted like the TCD value. The 901 to 914 exclusion still applies, so passing 905
            ' returns no rows. Both branches must change together when a shared filter changes.
            SQLSTR = SQLSTR + " where "

            SQLSTR = SQLSTR + " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQLSTR = SQLSTR + "  and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
            SQLSTR = SQLSTR + "  and " & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
            SQLSTR = SQLSTR + "  and " & "  tb1.DIV=28"

            SQLSTR = SQLSTR + " and " & "  EXISTS" & "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            '報告マスタ使用可能だけはかす
            SQLSTR = SQLSTR + " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " & "  HCD=tb1.HCD)=1"

            '合計ワークは除外　古いデータも除外
            SQLSTR = SQLSTR + " and " & " (tb1.HCD<>'901' and " & _
                                "tb1.HCD<>'902' and " & _
                                "tb1.HCD<>'903' and " & _
                                "tb1.HCD<>'904' and " & _
                                "tb1.HCD<>'905' and " & _
                                "tb1.HCD<>'906' and " & _
                                "tb1.HCD<>'907' and " & _
                                "tb1.HCD<>'908' and " & _
                                "tb1.HCD<>'909' and " & _
                                "tb1.HCD<>'910' and " & _
                                "tb1.HCD<>'911' and " & _
                                "tb1.HCD<>'912' and " & _
                                "tb1.HCD<>'913' and " & _
                                "tb1.HCD<>'914'" & _
                                ") "
        End If

        '2010/09/06 Add End 
        DJOY07026F07 = False
        ' The result was just set to False, but the catch block rethrows every failure, so False
        ' is never what a caller receives. A run that matches no rows still returns True.
        Try


            ' The query text goes to dbj.ExecuteSql2, and the reader it returns is walked row by
            ' row.
            jyoken1 = dbj.ExecuteSql2(SQLSTR)
            ' With no matching rows, the loop is skipped, nothing is appended and OUTCNT keeps its
            ' value.
            If jyoken1.HasRows = True Then
                While jyoken1.Read

                    ' Under Option Strict Off, the Object from the reader converts implicitly to
                    ' Date. Its yyyy/MM/dd form ties the second query to the same NENDO, and "/"
                    ' in a custom format becomes the current culture's date separator.
                    Dim NENDO1 As Date

                    NENDO1 = jyoken1.Item("tb1_NENDO")

                    Dim SVALDATA() As String

                    SQLSTR2 = ""
                    ' The six aliases t1 to t6 each contribute the same nine columns under a tN_
                    ' prefix, and the reads below rely on those prefixes.
                    SQLSTR2 = SQLSTR2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    SQLSTR2 = SQLSTR2 + " FROM JISY08F21B As t1,JISY08F21B As t2,JISY08F21B As t3,JISY08F21B As t4,JISY08F21B As t5,JISY08F21B As t6"
                    ' All six aliases are joined on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row. TCD and HCD are appended unquoted, taken straight from
                    ' jyoken1.
                    SQLSTR2 = SQLSTR2 + " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND" & "  t1.NENDO='" & NENDO1.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jyoken1.Item("tb1_TCD") & " AND t1.HCD=" & jyoken1.Item("tb1_HCD")
                    ' SQL evaluates 01+28 as 29, so t1 to t6 take DIV 29 to 34. These are inner
                    ' joins, so if any one of the six rows is missing, the query returns no row
                    ' and every slot keeps its default.
                    SQLSTR2 = SQLSTR2 & " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' The previous row's reader is disposed before a new one is opened, so at most
                    ' one jyoken2 is open; the Finally block disposes the last one.
                    If jyoken2 IsNot Nothing Then jyoken2.Dispose()
                    jyoken2 = dbj.ExecuteSql2(SQLSTR2)

                    ' ReDim gives 55 fresh slots, 0 to 54, per row, so no value leaks from the
                    ' previous row. The slot for alias group g (0 to 5) and column position p is
                    ' 9*g + p. The column order is J0001, J0011, J0012, J0013, J0014, J0015,
                    ' J0017, J0018, J0019, so t3_J0014 lands in 9*2+4 = 22. Slot 54 is never
                    ' written.
                    ReDim SVALDATA(54)
                    ' Numeric slots default to "0", except positions 0 (J0001) and 6 (J0017),
                    ' which stay Nothing. For k = 10, 10 Mod 9 = 1, so slot 10 gets "0". For k =
                    ' 15, 15 Mod 9 = 6, so slot 15 (t2_J0017) is skipped. Slot 0 lies outside the
                    ' loop range.
                    For k As Integer = 1 To 53
                        If k Mod 9 <> 0 AndAlso k Mod 9 <> 6 Then SVALDATA(k) = "0"
                    Next

                    ' Only the first joined row is read. If there is none, the defaults from the
                    ' loop above stand. A DBNull column likewise leaves its slot at the default.
                    If jyoken2.HasRows = True AndAlso jyoken2.Read() Then


                        ' Slots 0 to 8 take the t1 (DIV 29) values. Option Strict Off lets each
                        ' Object convert implicitly to String.
                        If Not IsDBNull(jyoken2.Item("t1_J0001")) Then
                            SVALDATA(0) = jyoken2.Item("t1_J0001")
                        End If
                        If Not IsDBNull(jyoken2.Item("t1_J0011")) Then
                            SVALDATA(1) = jyoken2.Item("t1_J0011")
                        End If
                        If Not IsDBNull(jyoken2.Item("t1_J0012")) Then
                            SVALDATA(2) = jyoken2.Item("t1_J0012")
                        End If
                        If Not IsDBNull(jyoken2.Item("t1_J0013")) Then
                            SVALDATA(3) = jyoken2.Item("t1_J0013")
                        End If
                        If Not IsDBNull(jyoken2.Item("t1_J0014")) Then
                            SVALDATA(4) = jyoken2.Item("t1_J0014")
                        End If
                        If Not IsDBNull(jyoken2.Item("t1_J0015")) Then
                            SVALDATA(5) = jyoken2.Item("t1_J0015")
                        End If
                        If Not IsDBNull(jyoken2.Item("t1_J0017")) Then
                            SVALDATA(6) = jyoken2.Item("t1_J0017")
                        End If
                        If Not IsDBNull(jyoken2.Item("t1_J0018")) Then
                            SVALDATA(7) = jyoken2.Item("t1_J0018")
                        End If
                        If Not IsDBNull(jyoken2.Item("t1_J0019")) Then
                            SVALDATA(8) = jyoken2.Item("t1_J0019")
                        End If


                        ' Slots 9 to 17 take the t2 (DIV 30) values in the same column order.
                        If Not IsDBNull(jyoken2.Item("t2_J0001")) Then
                            SVALDATA(9) = jyoken2.Item("t2_J0001")
                        End If
                        If Not IsDBNull(jyoken2.Item("t2_J0011")) Then
                            SVALDATA(10) = jyoken2.Item("t2_J0011")
                        End If
                        If Not IsDBNull(jyoken2.Item("t2_J0012")) Then
                            SVALDATA(11) = jyoken2.Item("t2_J0012")
                        End If
                        If Not IsDBNull(jyoken2.Item("t2_J0013")) Then
                            SVALDATA(12) = jyoken2.Item("t2_J0013")
                        End If
                        If Not IsDBNull(jyoken2.Item("t2_J0014")) Then
                            SVALDATA(13) = jyoken2.Item("t2_J0014")
                        End If
                        If Not IsDBNull(jyoken2.Item("t2_J0015")) Then
                            SVALDATA(14) = jyoken2.Item("t2_J0015")
                        End If
                        If Not IsDBNull(jyoken2.Item("t2_J0017")) Then
                            SVALDATA(15) = jyoken2.Item("t2_J0017")
                        End If
                        If Not IsDBNull(jyoken2.Item("t2_J0018")) Then
                            SVALDATA(16) = jyoken2.Item("t2_J0018")
                        End If
                        If Not IsDBNull(jyoken2.Item("t2_J0019")) Then
                            SVALDATA(17) = jyoken2.Item("t2_J0019")
                        End If

                        ' Slots 18 to 26 take the t3 (DIV 31) values.
                        If Not IsDBNull(jyoken2.Item("t3_J0001")) Then
                            SVALDATA(18) = jyoken2.Item("t3_J0001")
                        End If
                        If Not IsDBNull(jyoken2.Item("t3_J0011")) Then
                            SVALDATA(19) = jyoken2.Item("t3_J0011")
                        End If
                        If Not IsDBNull(jyoken2.Item("t3_J0012")) Then
                            SVALDATA(20) = jyoken2.Item("t3_J0012")
                        End If
                        If Not IsDBNull(jyoken2.Item("t3_J0013")) Then
                            SVALDATA(21) = jyoken2.Item("t3_J0013")
                        End If
                        If Not IsDBNull(jyoken2.Item("t3_J0014")) Then
                            SVALDATA(22) = jyoken2.Item("t3_J0014")
                        End If
                        If Not IsDBNull(jyoken2.Item("t3_J0015")) Then
                            SVALDATA(23) = jyoken2.Item("t3_J0015")
                        End If
                        If Not IsDBNull(jyoken2.Item("t3_J0017")) Then
                            SVALDATA(24) = jyoken2.Item("t3_J0017")
                        End If
                        If Not IsDBNull(jyoken2.Item("t3_J0018")) Then
                            SVALDATA(25) = jyoken2.Item("t3_J0018")
                        End If
                        If Not IsDBNull(jyoken2.Item("t3_J0019")) Then
                            SVALDATA(26) = jyoken2.Item("t3_J0019")
                        End If

                        ' Slots 27 to 35 take the t4 (DIV 32) values.
                        If Not IsDBNull(jyoken2.Item("t4_J0001")) Then
                            SVALDATA(27) = jyoken2.Item("t4_J0001")
                        End If
                        If Not IsDBNull(jyoken2.Item("t4_J0011")) Then
                            SVALDATA(28) = jyoken2.Item("t4_J0011")
                        End If
                        If Not IsDBNull(jyoken2.Item("t4_J0012")) Then
                            SVALDATA(29) = jyoken2.Item("t4_J0012")
                        End If
                        If Not IsDBNull(jyoken2.Item("t4_J0013")) Then
                            SVALDATA(30) = jyoken2.Item("t4_J0013")
                        End If
                        If Not IsDBNull(jyoken2.Item("t4_J0014")) Then
                            SVALDATA(31) = jyoken2.Item("t4_J0014")
                        End If
                        If Not IsDBNull(jyoken2.Item("t4_J0015")) Then
                            SVALDATA(32) = jyoken2.Item("t4_J0015")
                        End If
                        If Not IsDBNull(jyoken2.Item("t4_J0017")) Then
                            SVALDATA(33) = jyoken2.Item("t4_J0017")
                        End If
                        If Not IsDBNull(jyoken2.Item("t4_J0018")) Then
                            SVALDATA(34) = jyoken2.Item("t4_J0018")
                        End If
                        If Not IsDBNull(jyoken2.Item("t4_J0019")) Then
                            SVALDATA(35) = jyoken2.Item("t4_J0019")
                        End If

                        ' Slots 36 to 44 take the t5 (DIV 33) values.
                        If Not IsDBNull(jyoken2.Item("t5_J0001")) Then
                            SVALDATA(36) = jyoken2.Item("t5_J0001")
                        End If
                        If Not IsDBNull(jyoken2.Item("t5_J0011")) Then
                            SVALDATA(37) = jyoken2.Item("t5_J0011")
                        End If
                        If Not IsDBNull(jyoken2.Item("t5_J0012")) Then
                            SVALDATA(38) = jyoken2.Item("t5_J0012")
                        End If
                        If Not IsDBNull(jyoken2.Item("t5_J0013")) Then
                            SVALDATA(39) = jyoken2.Item("t5_J0013")
                        End If
                        If Not IsDBNull(jyoken2.Item("t5_J0014")) Then
                            SVALDATA(40) = jyoken2.Item("t5_J0014")
                        End If
                        If Not IsDBNull(jyoken2.Item("t5_J0015")) Then
                            SVALDATA(41) = jyoken2.Item("t5_J0015")
                        End If
                        If Not IsDBNull(jyoken2.Item("t5_J0017")) Then
                            SVALDATA(42) = jyoken2.Item("t5_J0017")
                        End If
                        If Not IsDBNull(jyoken2.Item("t5_J0018")) Then
                            SVALDATA(43) = jyoken2.Item("t5_J0018")
                        End If
                        If Not IsDBNull(jyoken2.Item("t5_J0019")) Then
                            SVALDATA(44) = jyoken2.Item("t5_J0019")
                        End If

                        ' Slots 45 to 53 take the t6 (DIV 34) values.
                        If Not IsDBNull(jyoken2.Item("t6_J0001")) Then
                            SVALDATA(45) = jyoken2.Item("t6_J0001")
                        End If
                        If Not IsDBNull(jyoken2.Item("t6_J0011")) Then
                            SVALDATA(46) = jyoken2.Item("t6_J0011")
                        End If
                        If Not IsDBNull(jyoken2.Item("t6_J0012")) Then
                            SVALDATA(47) = jyoken2.Item("t6_J0012")
                        End If
                        If Not IsDBNull(jyoken2.Item("t6_J0013")) Then
                            SVALDATA(48) = jyoken2.Item("t6_J0013")
                        End If
                        If Not IsDBNull(jyoken2.Item("t6_J0014")) Then
                            SVALDATA(49) = jyoken2.Item("t6_J0014")
                        End If
                        If Not IsDBNull(jyoken2.Item("t6_J0015")) Then
                            SVALDATA(50) = jyoken2.Item("t6_J0015")
                        End If
                        If Not IsDBNull(jyoken2.Item("t6_J0017")) Then
                            SVALDATA(51) = jyoken2.Item("t6_J0017")
                        End If
                        If Not IsDBNull(jyoken2.Item("t6_J0018")) Then
                            SVALDATA(52) = jyoken2.Item("t6_J0018")
                        End If
                        If Not IsDBNull(jyoken2.Item("t6_J0019")) Then
                            SVALDATA(53) = jyoken2.Item("t6_J0019")
                        End If

                    End If

                    ' The prefixes V, W, X, Y, Z and AA stand for groups t1 to t6, so V_J0011 is
                    ' slot 1 and AA_J0019 is slot 53.
                    Dim V_J0001 As String = SVALDATA(0)
                    Dim W_J0001 As String = SVALDATA(9)
                    Dim X_J0001 As String = SVALDATA(18)
                    Dim Y_J0001 As String = SVALDATA(27)
                    Dim Z_J0001 As String = SVALDATA(36)
                    Dim AA_J0001 As String = SVALDATA(45)
                    Dim V_J0011 As String = SVALDATA(1)
                    Dim W_J0011 As String = SVALDATA(10)
                    Dim X_J0011 As String = SVALDATA(19)
                    Dim Y_J0011 As String = SVALDATA(28)
                    Dim Z_J0011 As String = SVALDATA(37)
                    Dim AA_J0011 As String = SVALDATA(46)
                    Dim V_J0012 As String = SVALDATA(2)
                    Dim W_J0012 As String = SVALDATA(11)
                    Dim X_J0012 As String = SVALDATA(20)
                    Dim Y_J0012 As String = SVALDATA(29)
                    Dim Z_J0012 As String = SVALDATA(38)
                    Dim AA_J0012 As String = SVALDATA(47)
                    Dim V_J0013 As String = SVALDATA(3)
                    Dim W_J0013 As String = SVALDATA(12)
                    Dim X_J0013 As String = SVALDATA(21)
                    Dim Y_J0013 As String = SVALDATA(30)
                    Dim Z_J0013 As String = SVALDATA(39)
                    Dim AA_J0013 As String = SVALDATA(48)
                    Dim V_J0014 As String = SVALDATA(4)
                    Dim W_J0014 As String = SVALDATA(13)
                    Dim X_J0014 As String = SVALDATA(22)
                    Dim Y_J0014 As String = SVALDATA(31)
                    Dim Z_J0014 As String = SVALDATA(40)
                    Dim AA_J0014 As String = SVALDATA(49)
                    Dim V_J0015 As String = SVALDATA(5)
                    Dim W_J0015 As String = SVALDATA(14)
                    Dim X_J0015 As String = SVALDATA(23)
                    Dim Y_J0015 As String = SVALDATA(32)
                    Dim Z_J0015 As String = SVALDATA(41)
                    Dim AA_J0015 As String = SVALDATA(50)
                    Dim V_J0017 As String = SVALDATA(6)
                    Dim W_J0017 As String = SVALDATA(15)
                    Dim X_J0017 As String = SVALDATA(24)
                    Dim Y_J0017 As String = SVALDATA(33)
                    Dim Z_J0017 As String = SVALDATA(42)
                    Dim AA_J0017 As String = SVALDATA(51)
                    Dim V_J0018 As String = SVALDATA(7)
                    Dim W_J0018 As String = SVALDATA(16)
                    Dim X_J0018 As String = SVALDATA(25)
                    Dim Y_J0018 As String = SVALDATA(34)
                    Dim Z_J0018 As String = SVALDATA(43)
                    Dim AA_J0018 As String = SVALDATA(52)
                    Dim V_J0019 As String = SVALDATA(8)
                    Dim W_J0019 As String = SVALDATA(17)
                    Dim X_J0019 As String = SVALDATA(26)
                    Dim Y_J0019 As String = SVALDATA(35)
                    Dim Z_J0019 As String = SVALDATA(44)
                    Dim AA_J0019 As String = SVALDATA(53)

                    '-------------------------------------------------------------------------------
                    '出力処理（ヘッダー)
                    '-------------------------------------------------------------------------------
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so the record number is
                    ' the second index while slots 0 to 200 stay fixed. OUTCNT is raised before
                    ' any slot is filled, so a failure further down leaves a partly filled record
                    ' counted. Slot 0 then gets NENDO parsed by Date.Parse and formatted with yy,
                    ' which is the year modulo 100, zero-padded to two digits.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'ファイル作成
                    '作成基準日
                    '連番
                    'データ識別番号
                    JISYFDW(0, OUTCNT) = Date.Parse(jyoken1.Item("tb1_NENDO")).ToString("yy")        '作成年度
                    ' Val reads the leading numeric part, and "00" pads to at least two digits.
                    ' TCD 7 gives "07", and text with no leading digits gives "00".
                    JISYFDW(1, OUTCNT) = Val(jyoken1.Item("tb1_TCD")).ToString("00")               '都道府県番号
                    ' HCD 12 becomes "012"; values of 1000 or more print all their digits, so the
                    ' field is wider than three characters.
                    JISYFDW(2, OUTCNT) = Val(jyoken1.Item("tb1_HCD")).ToString("000")     '事業所番号
                    ' The same constant "07" is written for every record.
                    JISYFDW(3, OUTCNT) = "07"
                    ' This is the run date, not a stored value, so two runs on different days
                    ' produce different records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Refer2 looks up the DIV column of 保険者マスタ for this row's HCD and TCD. Val and
                    ' the "0" format turn the result into plain digits, so 12 stays "12" and a
                    ' result without leading digits becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jyoken1.Item("tb1_HCD") & " and TCD=" & jyoken1.Item("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)


                    'データ部 --------------------------------------------------------------------------------
                    '新旧区分
                    '旧_１２右
                    '旧_１２円
                    '旧_１０右
                    '旧_１０円
                    '旧_８右
                    '旧_８円
                    '新_１２右
                    '新_１２円
                    '新_１０右
                    '新_１０円
                    '新_８右
                    '新_８円

                    '2011/09/02 Update Start 表作成時リストとフォーマットに合わせて処理を改修
                    JISYFDW(47, OUTCNT) = If(LenB(jyoken1.Item("tb1_J0001")) < 10, jyoken1.Item("tb1_J0001") & New String(" ", 10 - LenB(jyoken1.Item("tb1_J0001"))), jyoken1.Item("tb1_J0001"))
                    ' The line above pads tb1_J0001 on the right with spaces until LenB reaches
                    ' 10; longer values pass unchanged. Each numeric slot is a sign character, "0"
                    ' for zero or above and "-" below zero, followed by the absolute value in
                    ' twelve digits. For example, 567 gives "0000000000567" and -1234 gives
                    ' "-000000001234". The format has no decimal point, so 12.6 rounds to 13, and
                    ' values over twelve digits widen the field. Slots 77 to 84 hold tb1's J0011
                    ' to J0019, with no J0016.
                    JISYFDW(77, OUTCNT) = If(jyoken1.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(jyoken1.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(jyoken1.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(jyoken1.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(jyoken1.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 0.12345 becomes 12345,
                    ' written as "0000000012345". The sign test uses the unscaled value.
                    JISYFDW(82, OUTCNT) = If(jyoken1.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(jyoken1.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(jyoken1.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jyoken1.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Group g (tb1 = 0, V to AA = 1 to 6) writes its text slot at 47+g and its
                    ' numeric slots at 77+8g through 84+8g. For V (g = 1), that is text slot 48
                    ' and numeric slots 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(V_J0001) < 10, V_J0001 & New String(" ", 10 - LenB(V_J0001)), V_J0001)
                    ' CDbl drives the sign test. When the second query returned no row, the "0"
                    ' defaults come out as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(CDbl(V_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(V_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(CDbl(V_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(V_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(V_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(V_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(V_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(V_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(V_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(V_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V_J0015)).ToString("000000000000"))
                    ' The scaled Double is turned back into text and parsed by Decimal.Parse under
                    ' the current culture. For example, "0.5" becomes 50000, written as
                    ' "0000000050000".
                    JISYFDW(90, OUTCNT) = If(CDbl(V_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(V_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(V_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(V_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(V_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(V_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(V_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(V_J0019)).ToString("000000000000"))

                    ' The W group (t2) writes text slot 49 and numeric slots 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(W_J0001) < 10, W_J0001 & New String(" ", 10 - LenB(W_J0001)), W_J0001)
                    JISYFDW(93, OUTCNT) = If(CDbl(W_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(W_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(W_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(W_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(W_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(W_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(W_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(W_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(W_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(W_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(W_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W_J0019)).ToString("000000000000"))

                    ' The X group (t3) writes text slot 50 and numeric slots 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(X_J0001) < 10, X_J0001 & New String(" ", 10 - LenB(X_J0001)), X_J0001)
                    JISYFDW(101, OUTCNT) = If(CDbl(X_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(X_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(X_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(X_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(X_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(X_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(X_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(X_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(X_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(X_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(X_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(X_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(X_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(X_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(X_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(X_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(X_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(X_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(X_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(X_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(X_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(X_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(X_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(X_J0019)).ToString("000000000000"))

                    ' The Y group (t4, g = 4) writes text slot 51 and numeric slots 77+32 = 109
                    ' through 116.
                    JISYFDW(51, OUTCNT) = If(LenB(Y_J0001) < 10, Y_J0001 & New String(" ", 10 - LenB(Y_J0001)), Y_J0001)
                    JISYFDW(109, OUTCNT) = If(CDbl(Y_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(Y_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(Y_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(Y_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(Y_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(Y_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(Y_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(Y_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(Y_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(Y_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(Y_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(Y_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(Y_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(Y_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(Y_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(Y_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(Y_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Y_J0019)).ToString("000000000000"))

                    ' The Z group (t5) writes text slot 52 and numeric slots 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(Z_J0001) < 10, Z_J0001 & New String(" ", 10 - LenB(Z_J0001)), Z_J0001)
                    JISYFDW(117, OUTCNT) = If(CDbl(Z_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(Z_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Z_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(Z_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(Z_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Z_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(Z_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(Z_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Z_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(Z_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(Z_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Z_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(Z_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(Z_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Z_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(Z_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(Z_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(Z_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(Z_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(Z_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Z_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(Z_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(Z_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Z_J0019)).ToString("000000000000"))
                    '2011/09/02 Update End

                    JISYFDW(53, OUTCNT) = If(LenB(AA_J0001) < 10, AA_J0001 & New String(" ", 10 - LenB(AA_J0001)), AA_J0001)
                    ' The AA group (t6) writes text slot 53 and numeric slots 125 to 132. Slots 54
                    ' to 76 and 133 to 200 are not written by this method.
                    JISYFDW(125, OUTCNT) = If(CDbl(AA_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(AA_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AA_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(AA_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(AA_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AA_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(AA_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(AA_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AA_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(AA_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(AA_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AA_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(AA_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(AA_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AA_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(AA_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(AA_J0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(AA_J0017) * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(AA_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(AA_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AA_J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(AA_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(AA_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(AA_J0019)).ToString("000000000000"))
                '2010/09/06 Add End 

                End While
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original is kept as
            ' InnerException. Records already appended to JISYFDW, and the raised OUTCNT, remain
            ' after the throw.
            Throw New Exception("DJOY07026F07 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure: the inner reader is disposed first, then the
            ' outer one.
            If jyoken2 IsNot Nothing Then jyoken2.Dispose()
            If Not jyoken1 Is Nothing Then
                jyoken1.Dispose()
            End If
        End Try

        ' This line is reached only when the Try block finished without an exception.
        DJOY07026F07 = True

    End Function

End Class
