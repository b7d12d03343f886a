' Builds fixed-width output records, one per insurer and year, into the JISYFDW array, with OUTCNT
' holding the index of the last record written. DJOY07026F01 first selects the DIV=1 rows of
' JISY08F21B for one prefecture, a year range and, optionally, one insurer. For each such row it
' runs two more queries. The first is a six-way self-join on the same table that fetches the DIV 2
' to 7 rows for the same NENDO, TCD and HCD. The second looks up J0151 in JISY08F22B. Every
' numeric value is written as a sign character plus twelve zero-padded digits. The array is
' rebuilt on every call, so callers must read it before calling again.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports System.Web

Partial Public Class FPDCLASSjH30

    'ID = "DJOY070", "26", "01"
    '着手No = 867 TempWork_精算審査状況_診療年月別_総括表
    Public Function DJOY07026F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Rs holds the outer DIV=1 rows and stays open for the whole loop, because each iteration
        ' reads tb1_ columns from it again after the follow-up queries have run.
        Dim Rs As OdbcDataReader = Nothing
        ' Rs2 is shared by the join query and the JISY08F22B lookup of each iteration, so it is
        ' disposed before every reassignment.
        Dim Rs2 As OdbcDataReader = Nothing
        Dim SqlSc As String = ""
        Dim SqlSc2 As String = ""
        ' OUTCNT is the index of the last record, not a count. It starts at -1, so the first
        ' matching row lands in column 0, and it stays -1 when the outer query returns nothing.
        ' After three rows it is 2.
        OUTCNT = -1
        ' Each call starts from a fresh array with 201 field slots (0 to 200) and one record
        ' column; fields that are never assigned stay Nothing. Only the second dimension grows
        ' later, because ReDim Preserve can resize just the last dimension.
        JISYFDW = New String(200, 0) {}

        ' The outer query reads only DIV=1 rows. Its tb1_ aliases are the names used with Rs
        ' below, and its J0011 to J0019 columns fill output fields 77 to 85 of each record.
        SqlSc = "Select "
        SqlSc &= " tb1.NENDO As tb1_NENDO"
        SqlSc &= ", tb1.TCD As tb1_TCD"
        SqlSc &= ", tb1.HCD As tb1_HCD"
        SqlSc &= ", tb1.NENDO  As tb1_NENDO "
        SqlSc &= ", tb1.TCD  As tb1_TCD "
        SqlSc &= ", tb1.J0001 As tb1_J0001"
        SqlSc &= ", tb1.J0011 As tb1_J0011"
        SqlSc &= ", tb1.J0012 As tb1_J0012"
        SqlSc &= ", tb1.J0013 As tb1_J0013"
        SqlSc &= ", tb1.J0014 As tb1_J0014"
        SqlSc &= ", tb1.J0015 As tb1_J0015"
        SqlSc &= ", tb1.J0016 As tb1_J0016"
        SqlSc &= ", tb1.J0017 As tb1_J0017"
        SqlSc &= ", tb1.J0018 As tb1_J0018"
        SqlSc &= ", tb1.J0019 As tb1_J0019"
        SqlSc &= ", tb1.HCD  As tb1_HCD "
        SqlSc &= " from JISY08F21B As tb1 "
        ' An empty insurer number selects every insurer of the prefecture that passes the other
        ' filters. Years are embedded as quoted text with single quotes doubled. The prefecture
        ' number goes through Val, so "13" becomes 13 and non-numeric text becomes 0. An insurer
        ' must exist in 保険者マスタ under the same TCD and have J_FPD=1 in 報告マスタ, and the fourteen
        ' codes 901 to 914 are excluded.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SqlSc &= " where " &
                            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                            "  and " &
                            "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                            "  and " &
                            "  tb1.DIV=1 " &
                            "and " &
                            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                            " and " &
                            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                            "  and " &
                            "  HCD=tb1.HCD)=1 " &
                            "and " &
                            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1." &
                            "HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'9" &
                            "11' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' With an insurer number, the same filters apply plus an HCD match on Val of the given
            ' text, so "012" is compared as 12. The two branches repeat every other condition, so
            ' a change to one filter has to be made in both.
            SqlSc &= " where " &
                            " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                            "  and " &
                            "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                            "  and " &
                            "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                            "  and " &
                            "  tb1.DIV=1 " &
                            "and " &
                            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                            " and " &
                            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                            "  and " &
                            "  HCD=tb1.HCD)=1 " &
                            "and " &
                            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1." &
                            "HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'9" &
                            "11' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' A caller never receives this False on failure, because the Catch block rethrows. A
        ' normal run reaches the True at the end even when no rows match.
        DJOY07026F01 = False

        Try
            'SQL文の実行
            Rs = dbj.ExecuteSql2(SqlSc)

            ' With no matching rows the loop is skipped, JISYFDW keeps its single empty record
            ' column and OUTCNT stays -1.
            If Rs.HasRows Then
                Do Until Rs.Read = False
                    ' The year column is read as a Date and rewritten as yyyy/MM/dd text for both
                    ' follow-up queries, so they match the NENDO of this outer row.
                    Dim DJY As Date = Rs("tb1_NENDO")

                    ' The join query returns one row that combines the DIV 2 to DIV 7 rows of the
                    ' same NENDO, TCD and HCD, taking ten columns from each.
                    SqlSc2 = ""
                    SqlSc2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' All six aliases refer to JISY08F21B. Each one is narrowed to a single DIV
                    ' value by the conditions that follow.
                    SqlSc2 &= " FROM JISY08F21B As t1,JISY08F21B As t2,JISY08F21B As t3,JISY08F21B As t4,JISY08F21B As t5,JISY08F21B As t6"
                    ' t2 to t6 are tied to t1 by NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row. TCD and HCD are concatenated from the reader without
                    ' quotes, unlike NENDO.
                    SqlSc2 &= " WHERE" &
                            " t1.NENDO = t2.NENDO AND" &
                            " t1.TCD   = t2.TCD AND" &
                            " t1.HCD   = t2.HCD AND" &
                            " t1.NENDO = t3.NENDO AND" &
                            " t1.TCD   = t3.TCD AND" &
                            " t1.HCD   = t3.HCD AND" &
                            " t1.NENDO = t4.NENDO AND" &
                            " t1.TCD   = t4.TCD AND" &
                            " t1.HCD   = t4.HCD AND" &
                            " t1.NENDO = t5.NENDO AND" &
                            " t1.TCD   = t5.TCD AND" &
                            " t1.HCD   = t5.HCD AND" &
                            " t1.NENDO = t6.NENDO AND" &
                            " t1.TCD   = t6.TCD AND" &
                            " t1.HCD   = t6.HCD AND " &
                            " t1.NENDO='" & DJY.ToString("yyyy/MM/dd") & "' AND" &
                            " t1.TCD=" & Rs("tb1_TCD") & " AND" &
                            " t1.HCD=" & Rs("tb1_HCD")
                    ' The SQL engine evaluates 01+1 as 2, so t1 to t6 read DIV 2, 3, 4, 5, 6 and 7
                    ' in that order. None of them is the DIV=1 row already held in Rs.
                    SqlSc2 &= " AND t1.DIV=01+1" &
                            " AND t2.DIV=02+1" &
                            " AND t3.DIV=03+1" &
                            " AND t4.DIV=04+1" &
                            " AND t5.DIV=05+1" &
                            " AND t6.DIV=06+1"

                    ' This is an inner self-join. All six DIV rows must exist for the same
                    ' NENDO/TCD/HCD, otherwise no row comes back and every amount slot keeps "0".
                    If Rs2 IsNot Nothing Then Rs2.Dispose()
                    ' Because Rs2 was disposed just before, only this one extra reader is open
                    ' beside Rs while the join is read.
                    Rs2 = dbj.ExecuteSql2(SqlSc2)             'SQL文の実行

                    ' String(60) holds 61 elements, indices 0 to 60, of which only 0 to 59 are
                    ' used. Slot n*10 carries the J0001 column of alias t(n+1), and slots n*10+1
                    ' to n*10+9 carry its J0011 to J0019 columns. For example, slot 34 is
                    ' t4_J0014, a value from the DIV 5 row.
                    Dim J0001 As String() = New String(60) {}
                    For k As Integer = 0 To 59
                        ' Value slots default to "0" so the numeric formatting below still works
                        ' when the join returns no row or a column is NULL. The six label slots 0,
                        ' 10, 20, 30, 40 and 50 get no default and stay Nothing.
                        If k Mod 10 <> 0 Then J0001(k) = "0"
                    Next
                    ' Only the first row is read; any further rows the join produces are ignored.
                    If Rs2.HasRows AndAlso Rs2.Read() Then
                        ' NULL columns are skipped so the defaults set above survive. The t1
                        ' block, the DIV 2 row, fills slots 0 to 9.
                        If Not IsDBNull(Rs2("t1_J0001")) Then J0001(0) = Rs2("t1_J0001")
                        If Not IsDBNull(Rs2("t1_J0011")) Then J0001(1) = Rs2("t1_J0011")
                        If Not IsDBNull(Rs2("t1_J0012")) Then J0001(2) = Rs2("t1_J0012")
                        If Not IsDBNull(Rs2("t1_J0013")) Then J0001(3) = Rs2("t1_J0013")
                        If Not IsDBNull(Rs2("t1_J0014")) Then J0001(4) = Rs2("t1_J0014")
                        If Not IsDBNull(Rs2("t1_J0015")) Then J0001(5) = Rs2("t1_J0015")
                        If Not IsDBNull(Rs2("t1_J0016")) Then J0001(6) = Rs2("t1_J0016")
                        If Not IsDBNull(Rs2("t1_J0017")) Then J0001(7) = Rs2("t1_J0017")
                        If Not IsDBNull(Rs2("t1_J0018")) Then J0001(8) = Rs2("t1_J0018")
                        If Not IsDBNull(Rs2("t1_J0019")) Then J0001(9) = Rs2("t1_J0019")
                        ' t2, the DIV 3 row, fills slots 10 to 19. Each later alias moves on by
                        ' ten.
                        If Not IsDBNull(Rs2("t2_J0001")) Then J0001(10) = Rs2("t2_J0001")
                        If Not IsDBNull(Rs2("t2_J0011")) Then J0001(11) = Rs2("t2_J0011")
                        If Not IsDBNull(Rs2("t2_J0012")) Then J0001(12) = Rs2("t2_J0012")
                        If Not IsDBNull(Rs2("t2_J0013")) Then J0001(13) = Rs2("t2_J0013")
                        If Not IsDBNull(Rs2("t2_J0014")) Then J0001(14) = Rs2("t2_J0014")
                        If Not IsDBNull(Rs2("t2_J0015")) Then J0001(15) = Rs2("t2_J0015")
                        If Not IsDBNull(Rs2("t2_J0016")) Then J0001(16) = Rs2("t2_J0016")
                        If Not IsDBNull(Rs2("t2_J0017")) Then J0001(17) = Rs2("t2_J0017")
                        If Not IsDBNull(Rs2("t2_J0018")) Then J0001(18) = Rs2("t2_J0018")
                        If Not IsDBNull(Rs2("t2_J0019")) Then J0001(19) = Rs2("t2_J0019")
                        ' t3, the DIV 4 row, fills slots 20 to 29.
                        If Not IsDBNull(Rs2("t3_J0001")) Then J0001(20) = Rs2("t3_J0001")
                        If Not IsDBNull(Rs2("t3_J0011")) Then J0001(21) = Rs2("t3_J0011")
                        If Not IsDBNull(Rs2("t3_J0012")) Then J0001(22) = Rs2("t3_J0012")
                        If Not IsDBNull(Rs2("t3_J0013")) Then J0001(23) = Rs2("t3_J0013")
                        If Not IsDBNull(Rs2("t3_J0014")) Then J0001(24) = Rs2("t3_J0014")
                        If Not IsDBNull(Rs2("t3_J0015")) Then J0001(25) = Rs2("t3_J0015")
                        If Not IsDBNull(Rs2("t3_J0016")) Then J0001(26) = Rs2("t3_J0016")
                        If Not IsDBNull(Rs2("t3_J0017")) Then J0001(27) = Rs2("t3_J0017")
                        If Not IsDBNull(Rs2("t3_J0018")) Then J0001(28) = Rs2("t3_J0018")
                        If Not IsDBNull(Rs2("t3_J0019")) Then J0001(29) = Rs2("t3_J0019")
                        ' t4, the DIV 5 row, fills slots 30 to 39.
                        If Not IsDBNull(Rs2("t4_J0001")) Then J0001(30) = Rs2("t4_J0001")
                        If Not IsDBNull(Rs2("t4_J0011")) Then J0001(31) = Rs2("t4_J0011")
                        If Not IsDBNull(Rs2("t4_J0012")) Then J0001(32) = Rs2("t4_J0012")
                        If Not IsDBNull(Rs2("t4_J0013")) Then J0001(33) = Rs2("t4_J0013")
                        If Not IsDBNull(Rs2("t4_J0014")) Then J0001(34) = Rs2("t4_J0014")
                        If Not IsDBNull(Rs2("t4_J0015")) Then J0001(35) = Rs2("t4_J0015")
                        If Not IsDBNull(Rs2("t4_J0016")) Then J0001(36) = Rs2("t4_J0016")
                        If Not IsDBNull(Rs2("t4_J0017")) Then J0001(37) = Rs2("t4_J0017")
                        If Not IsDBNull(Rs2("t4_J0018")) Then J0001(38) = Rs2("t4_J0018")
                        If Not IsDBNull(Rs2("t4_J0019")) Then J0001(39) = Rs2("t4_J0019")
                        ' t5, the DIV 6 row, fills slots 40 to 49.
                        If Not IsDBNull(Rs2("t5_J0001")) Then J0001(40) = Rs2("t5_J0001")
                        If Not IsDBNull(Rs2("t5_J0011")) Then J0001(41) = Rs2("t5_J0011")
                        If Not IsDBNull(Rs2("t5_J0012")) Then J0001(42) = Rs2("t5_J0012")
                        If Not IsDBNull(Rs2("t5_J0013")) Then J0001(43) = Rs2("t5_J0013")
                        If Not IsDBNull(Rs2("t5_J0014")) Then J0001(44) = Rs2("t5_J0014")
                        If Not IsDBNull(Rs2("t5_J0015")) Then J0001(45) = Rs2("t5_J0015")
                        If Not IsDBNull(Rs2("t5_J0016")) Then J0001(46) = Rs2("t5_J0016")
                        If Not IsDBNull(Rs2("t5_J0017")) Then J0001(47) = Rs2("t5_J0017")
                        If Not IsDBNull(Rs2("t5_J0018")) Then J0001(48) = Rs2("t5_J0018")
                        If Not IsDBNull(Rs2("t5_J0019")) Then J0001(49) = Rs2("t5_J0019")
                        ' t6, the DIV 7 row, fills slots 50 to 59.
                        If Not IsDBNull(Rs2("t6_J0001")) Then J0001(50) = Rs2("t6_J0001")
                        If Not IsDBNull(Rs2("t6_J0011")) Then J0001(51) = Rs2("t6_J0011")
                        If Not IsDBNull(Rs2("t6_J0012")) Then J0001(52) = Rs2("t6_J0012")
                        If Not IsDBNull(Rs2("t6_J0013")) Then J0001(53) = Rs2("t6_J0013")
                        If Not IsDBNull(Rs2("t6_J0014")) Then J0001(54) = Rs2("t6_J0014")
                        If Not IsDBNull(Rs2("t6_J0015")) Then J0001(55) = Rs2("t6_J0015")
                        If Not IsDBNull(Rs2("t6_J0016")) Then J0001(56) = Rs2("t6_J0016")
                        If Not IsDBNull(Rs2("t6_J0017")) Then J0001(57) = Rs2("t6_J0017")
                        If Not IsDBNull(Rs2("t6_J0018")) Then J0001(58) = Rs2("t6_J0018")
                        If Not IsDBNull(Rs2("t6_J0019")) Then J0001(59) = Rs2("t6_J0019")
                    End If

                    ' The third query fetches J0151 from JISY08F22B for the same NENDO, TCD and
                    ' HCD; it becomes output field 140.
                    SqlSc2 = ""
                    SqlSc2 &= "SELECT t1.J0151 As t1_J0151"
                    SqlSc2 &= " FROM JISY08F22B As t1"
                    SqlSc2 &= " WHERE " &
                            " t1.NENDO='" & DJY.ToString("yyyy/MM/dd") & "' AND" &
                            " t1.TCD=" & Rs("tb1_TCD") & " AND" &
                            " t1.HCD=" & Rs("tb1_HCD")

                    ' This closes the join reader before the variable takes the lookup result.
                    If Rs2 IsNot Nothing Then Rs2.Dispose()
                    Rs2 = dbj.ExecuteSql2(SqlSc2)             'SQL文の実行

                    ' Two elements are allocated but only element 0 is used. It defaults to "0",
                    ' so a missing row or a NULL J0151 is written as zero.
                    Dim J0002 As String() = New String(1) {}
                    J0002(0) = "0"

                    ' As with the join, only the first returned row is used.
                    If Rs2.HasRows AndAlso Rs2.Read() Then
                        If Not IsDBNull(Rs2("t1_J0151")) Then J0002(0) = Rs2("t1_J0151")
                    End If

                    ' J1581 keeps the JISY08F22B value as text until it is scaled and formatted
                    ' into field 140.
                    Dim J1581 As String = J0002(0)
                    ' The locals below rename array slots for the formatting blocks. Their names
                    ' follow slot index plus one, not source column: J001 is slot 0 (the DIV 2
                    ' label), J0010 is slot 9 (t1_J0019), and J0021 is slot 20 (the DIV 4 label).
                    Dim J001 As String = J0001(0)
                    Dim J0011 As String = J0001(10)
                    Dim J0021 As String = J0001(20)
                    Dim J0031 As String = J0001(30)
                    Dim J0041 As String = J0001(40)
                    Dim J0051 As String = J0001(50)
                    ' Each group of six takes the same column position from the six DIV rows. For
                    ' example, J002, J0012, J0022, J0032, J0042 and J0052 are the J0011 values of
                    ' DIV 2 through DIV 7.
                    Dim J002 As String = J0001(1)
                    Dim J0012 As String = J0001(11)
                    Dim J0022 As String = J0001(21)
                    Dim J0032 As String = J0001(31)
                    Dim J0042 As String = J0001(41)
                    Dim J0052 As String = J0001(51)
                    Dim J003 As String = J0001(2)
                    Dim J0013 As String = J0001(12)
                    Dim J0023 As String = J0001(22)
                    Dim J0033 As String = J0001(32)
                    Dim J0043 As String = J0001(42)
                    Dim J0053 As String = J0001(52)
                    Dim J004 As String = J0001(3)
                    Dim J0014 As String = J0001(13)
                    Dim J0024 As String = J0001(23)
                    Dim J0034 As String = J0001(33)
                    Dim J0044 As String = J0001(43)
                    Dim J0054 As String = J0001(53)
                    Dim J005 As String = J0001(4)
                    Dim J0015 As String = J0001(14)
                    Dim J0025 As String = J0001(24)
                    Dim J0035 As String = J0001(34)
                    Dim J0045 As String = J0001(44)
                    Dim J0055 As String = J0001(54)
                    Dim J006 As String = J0001(5)
                    Dim J0016 As String = J0001(15)
                    Dim J0026 As String = J0001(25)
                    Dim J0036 As String = J0001(35)
                    Dim J0046 As String = J0001(45)
                    Dim J0056 As String = J0001(55)
                    Dim J007 As String = J0001(6)
                    Dim J0017 As String = J0001(16)
                    Dim J0027 As String = J0001(26)
                    Dim J0037 As String = J0001(36)
                    Dim J0047 As String = J0001(46)
                    Dim J0057 As String = J0001(56)
                    ' This group (slots 7, 17, 27, 37, 47 and 57) holds the J0017 columns, which
                    ' the ratio fields scale by 100000.
                    Dim J008 As String = J0001(7)
                    Dim J0018 As String = J0001(17)
                    Dim J0028 As String = J0001(27)
                    Dim J0038 As String = J0001(37)
                    Dim J0048 As String = J0001(47)
                    Dim J0058 As String = J0001(57)
                    Dim J009 As String = J0001(8)
                    Dim J0019 As String = J0001(18)
                    Dim J0029 As String = J0001(28)
                    Dim J0039 As String = J0001(38)
                    Dim J0049 As String = J0001(48)
                    Dim J0059 As String = J0001(58)
                    ' The last group takes slot 9 of each block, the J0019 column.
                    Dim J0010 As String = J0001(9)
                    Dim J0020 As String = J0001(19)
                    Dim J0030 As String = J0001(29)
                    Dim J0040 As String = J0001(39)
                    Dim J0050 As String = J0001(49)
                    Dim J0060 As String = J0001(59)

                    ' Every outer row produces exactly one record, even when both follow-up
                    ' queries return nothing.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the earlier records while adding column OUTCNT. Growing by
                    ' one column per row reallocates the whole array each time.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO; a NENDO of 2021/04/01 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(Rs("tb1_NENDO")).ToString("yy")
                    ' Val drops any leading zeros and the format restores a fixed width, so TCD 3
                    ' becomes "03". A value above 99 would print in full and widen the field.
                    JISYFDW(1, OUTCNT) = Val(Rs("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits the same way, so 7 becomes "007".
                    JISYFDW(2, OUTCNT) = Val(Rs("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "01"
                    ' Field 4 stamps the run date as yyMMdd, so identical data yields different
                    ' output on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Field 5 is the DIV column of 保険者マスタ for this HCD and TCD, fetched through
                    ' Refer2. Val turns the result into a number and the "0" format prints it
                    ' without padding, so non-numeric text gives "0" and a two-digit value widens
                    ' the field.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Rs("tb1_HCD") & " and TCD=" & Rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces of filler. Fields 7 to 46, 54 to 76 and 141 to 200 are
                    ' not assigned by this method and stay Nothing.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' The comparison converts the J1581 text to a number. The value is multiplied
                    ' by 100000000 before formatting, so 0.25 becomes 25000000 and is written
                    ' "0000025000000", while -0.25 gives "-000025000000".
                    If J1581 >= 0 Then
                        JISYFDW(47 + 93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J1581 * 100000000)).ToString("000000000000")        '短期給付繰入金に対する返還額 7
                    Else
                        JISYFDW(47 + 93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J1581 * 100000000)).ToString("000000000000")        '短期給付繰入金に対する返還額 7
                    End If
                    ' Field 47 is the J0001 label of the DIV=1 row. Trailing spaces are added
                    ' until LenB reaches 10; a label already at 10 or more is copied unchanged and
                    ' can make the field longer.
                    JISYFDW(47, OUTCNT) = If(LenB(Rs("tb1_J0001")) < 10, Rs("tb1_J0001") & Space(10 - LenB(Rs("tb1_J0001"))), Rs("tb1_J0001"))
                    ' Every numeric field uses one layout: "0" for zero or positive values or "-"
                    ' for negative ones, followed by twelve zero-padded digits of the absolute
                    ' value. For example, 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". The format has no decimal places, so fractions are rounded
                    ' to whole numbers.
                    If Rs("tb1_J0011") >= 0 Then
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000")       '総審査件数
                    Else
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0011"))).ToString("000000000000")       '総審査件数
                    End If
                    ' Fields 77 to 85 take tb1_J0011 to tb1_J0019 in column order, one field per
                    ' column.
                    If Rs("tb1_J0012") >= 0 Then
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000")       '支払金額
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0012"))).ToString("000000000000")       '支払金額
                    End If
                    If Rs("tb1_J0013") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000")       '再審査件数
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0013"))).ToString("000000000000")       '再審査件数
                    End If
                    If Rs("tb1_J0014") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000")       '再審査返還回数
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0014"))).ToString("000000000000")       '再審査返還回数
                    End If
                    If Rs("tb1_J0015") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000")       '調査決定件数
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0015"))).ToString("000000000000")       '調査決定件数
                    End If
                    If Rs("tb1_J0016") >= 0 Then
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0016"))).ToString("000000000000")       '調査返還回数
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0016"))).ToString("000000000000")       '調査返還回数
                    End If
                    ' J0017 is scaled by 100000 before rounding, so a ratio of 0.12345 is written
                    ' as "0000000012345" and digits past the fifth decimal place are rounded away.
                    If Rs("tb1_J0017") >= 0 Then
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000")       '返還比率
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0017") * 100000)).ToString("000000000000")       '返還比率
                    End If
                    ' Fields 84 and 85 go back to the unscaled layout.
                    If Rs("tb1_J0018") >= 0 Then
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000")       '返還額（総括表）
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0018"))).ToString("000000000000")       '返還額（総括表）
                    End If
                    If Rs("tb1_J0019") >= 0 Then
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Rs("tb1_J0019"))).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    End If

                    ' Fields 48 and 86 to 94 repeat the same layout for the DIV 2 row, from slots
                    ' 0 to 9. If the join returned no row, J001 is still Nothing here, because
                    ' label slots get no default.
                    JISYFDW(48, OUTCNT) = If(LenB(J001) < 10, J001 & Space(10 - LenB(J001)), J001)
                    ' J002 is text. Comparing it with 0 converts it to a number, and the "0"
                    ' default set earlier gives this a value when data is missing.
                    If J002 >= 0 Then
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J002)).ToString("000000000000")       '総審査件数
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J002)).ToString("000000000000")       '総審査件数
                    End If
                    If J003 >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J003)).ToString("000000000000")       '支払金額
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J003)).ToString("000000000000")       '支払金額
                    End If
                    If J004 >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J004)).ToString("000000000000")       '再審査件数
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J004)).ToString("000000000000")       '再審査件数
                    End If
                    If J005 >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J005)).ToString("000000000000")       '再審査返還回数
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J005)).ToString("000000000000")       '再審査返還回数
                    End If
                    If J006 >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J006)).ToString("000000000000")       '調査決定件数
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J006)).ToString("000000000000")       '調査決定件数
                    End If
                    If J007 >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J007)).ToString("000000000000")       '調査返還回数
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J007)).ToString("000000000000")       '調査返還回数
                    End If
                    ' J008 is the DIV 2 counterpart of the ratio column and gets the same 100000
                    ' scaling, as do J0018, J0028, J0038, J0048 and J0058 below.
                    If J008 >= 0 Then
                        JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J008 * 100000)).ToString("000000000000")       '返還比率
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J008 * 100000)).ToString("000000000000")       '返還比率
                    End If
                    If J009 >= 0 Then
                        JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J009)).ToString("000000000000")       '返還額（総括表）
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J009)).ToString("000000000000")       '返還額（総括表）
                    End If
                    If J0010 >= 0 Then
                        JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0010)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0010)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    End If

                    ' Fields 49 and 95 to 103 carry the DIV 3 row, from slots 10 to 19.
                    JISYFDW(49, OUTCNT) = If(LenB(J0011) < 10, J0011 & Space(10 - LenB(J0011)), J0011)
                    If J0012 >= 0 Then
                        JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000")       '総審査件数
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000")       '総審査件数
                    End If
                    If J0013 >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000")       '支払金額
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000")       '支払金額
                    End If
                    If J0014 >= 0 Then
                        JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000")       '再審査件数
                    Else
                        JISYFDW(97, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000")       '再審査件数
                    End If
                    If J0015 >= 0 Then
                        JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000")       '再審査返還回数
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000")       '再審査返還回数
                    End If
                    If J0016 >= 0 Then
                        JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000")       '調査決定件数
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000")       '調査決定件数
                    End If
                    If J0017 >= 0 Then
                        JISYFDW(100, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0017)).ToString("000000000000")       '調査返還回数
                    Else
                        JISYFDW(100, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0017)).ToString("000000000000")       '調査返還回数
                    End If
                    ' J0018 here is slot 17, the DIV 3 J0017 column, not a J0018 column, which is
                    ' why it is scaled.
                    If J0018 >= 0 Then
                        JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0018 * 100000)).ToString("000000000000")       '返還比率
                    Else
                        JISYFDW(101, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0018 * 100000)).ToString("000000000000")       '返還比率
                    End If
                    ' J0019 is slot 18, the J0018 column of the DIV 3 row.
                    If J0019 >= 0 Then
                        JISYFDW(102, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000")       '返還額（総括表）
                    Else
                        JISYFDW(102, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000")       '返還額（総括表）
                    End If
                    ' J0020 is slot 19, the DIV 3 J0019 column, and it closes this group.
                    If J0020 >= 0 Then
                        JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0020)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    Else
                        JISYFDW(103, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0020)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    End If

                    ' Fields 50 and 104 to 112 carry the DIV 4 row, from slots 20 to 29.
                    JISYFDW(50, OUTCNT) = If(LenB(J0021) < 10, J0021 & Space(10 - LenB(J0021)), J0021)
                    If J0022 >= 0 Then
                        JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0022)).ToString("000000000000")       '総審査件数
                    Else
                        JISYFDW(104, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0022)).ToString("000000000000")       '総審査件数
                    End If
                    If J0023 >= 0 Then
                        JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0023)).ToString("000000000000")       '支払金額
                    Else
                        JISYFDW(105, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0023)).ToString("000000000000")       '支払金額
                    End If
                    If J0024 >= 0 Then
                        JISYFDW(106, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0024)).ToString("000000000000")       '再審査件数
                    Else
                        JISYFDW(106, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0024)).ToString("000000000000")       '再審査件数
                    End If
                    If J0025 >= 0 Then
                        JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0025)).ToString("000000000000")       '再審査返還回数
                    Else
                        JISYFDW(107, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0025)).ToString("000000000000")       '再審査返還回数
                    End If
                    If J0026 >= 0 Then
                        JISYFDW(108, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0026)).ToString("000000000000")       '調査決定件数
                    Else
                        JISYFDW(108, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0026)).ToString("000000000000")       '調査決定件数
                    End If
                    If J0027 >= 0 Then
                        JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0027)).ToString("000000000000")       '調査返還回数
                    Else
                        JISYFDW(109, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0027)).ToString("000000000000")       '調査返還回数
                    End If
                    If J0028 >= 0 Then
                        JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0028 * 100000)).ToString("000000000000")       '返還比率
                    Else
                        JISYFDW(110, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0028 * 100000)).ToString("000000000000")       '返還比率
                    End If
                    If J0029 >= 0 Then
                        JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0029)).ToString("000000000000")       '返還額（総括表）
                    Else
                        JISYFDW(111, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0029)).ToString("000000000000")       '返還額（総括表）
                    End If
                    If J0030 >= 0 Then
                        JISYFDW(112, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0030)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    Else
                        JISYFDW(112, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0030)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    End If

                    ' Fields 51 and 113 to 121 carry the DIV 5 row, from slots 30 to 39.
                    JISYFDW(51, OUTCNT) = If(LenB(J0031) < 10, J0031 & Space(10 - LenB(J0031)), J0031)
                    If J0032 >= 0 Then
                        JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0032)).ToString("000000000000")       '総審査件数
                    Else
                        JISYFDW(113, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0032)).ToString("000000000000")       '総審査件数
                    End If
                    If J0033 >= 0 Then
                        JISYFDW(114, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0033)).ToString("000000000000")       '支払金額
                    Else
                        JISYFDW(114, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0033)).ToString("000000000000")       '支払金額
                    End If
                    If J0034 >= 0 Then
                        JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0034)).ToString("000000000000")       '再審査件数
                    Else
                        JISYFDW(115, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0034)).ToString("000000000000")       '再審査件数
                    End If
                    If J0035 >= 0 Then
                        JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0035)).ToString("000000000000")       '再審査返還回数
                    Else
                        JISYFDW(116, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0035)).ToString("000000000000")       '再審査返還回数
                    End If
                    If J0036 >= 0 Then
                        JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0036)).ToString("000000000000")       '調査決定件数
                    Else
                        JISYFDW(117, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0036)).ToString("000000000000")       '調査決定件数
                    End If
                    If J0037 >= 0 Then
                        JISYFDW(118, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0037)).ToString("000000000000")       '調査返還回数
                    Else
                        JISYFDW(118, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0037)).ToString("000000000000")       '調査返還回数
                    End If
                    If J0038 >= 0 Then
                        JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0038 * 100000)).ToString("000000000000")       '返還比率
                    Else
                        JISYFDW(119, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0038 * 100000)).ToString("000000000000")       '返還比率
                    End If
                    If J0039 >= 0 Then
                        JISYFDW(120, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0039)).ToString("000000000000")       '返還額（総括表）
                    Else
                        JISYFDW(120, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0039)).ToString("000000000000")       '返還額（総括表）
                    End If
                    If J0040 >= 0 Then
                        JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0040)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    Else
                        JISYFDW(121, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0040)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    End If

                    ' Fields 52 and 122 to 130 carry the DIV 6 row, from slots 40 to 49.
                    JISYFDW(52, OUTCNT) = If(LenB(J0041) < 10, J0041 & Space(10 - LenB(J0041)), J0041)
                    If J0042 >= 0 Then
                        JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0042)).ToString("000000000000")       '総審査件数
                    Else
                        JISYFDW(122, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0042)).ToString("000000000000")       '総審査件数
                    End If
                    If J0043 >= 0 Then
                        JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0043)).ToString("000000000000")       '支払金額
                    Else
                        JISYFDW(123, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0043)).ToString("000000000000")       '支払金額
                    End If
                    If J0044 >= 0 Then
                        JISYFDW(124, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0044)).ToString("000000000000")       '再審査件数
                    Else
                        JISYFDW(124, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0044)).ToString("000000000000")       '再審査件数
                    End If
                    If J0045 >= 0 Then
                        JISYFDW(125, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0045)).ToString("000000000000")       '再審査返還回数
                    Else
                        JISYFDW(125, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0045)).ToString("000000000000")       '再審査返還回数
                    End If
                    If J0046 >= 0 Then
                        JISYFDW(126, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0046)).ToString("000000000000")       '調査決定件数
                    Else
                        JISYFDW(126, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0046)).ToString("000000000000")       '調査決定件数
                    End If
                    If J0047 >= 0 Then
                        JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0047)).ToString("000000000000")       '調査返還回数
                    Else
                        JISYFDW(127, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0047)).ToString("000000000000")       '調査返還回数
                    End If
                    If J0048 >= 0 Then
                        JISYFDW(128, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0048 * 100000)).ToString("000000000000")       '返還比率
                    Else
                        JISYFDW(128, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0048 * 100000)).ToString("000000000000")       '返還比率
                    End If
                    If J0049 >= 0 Then
                        JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0049)).ToString("000000000000")       '返還額（総括表）
                    Else
                        JISYFDW(129, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0049)).ToString("000000000000")       '返還額（総括表）
                    End If
                    If J0050 >= 0 Then
                        JISYFDW(130, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0050)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    Else
                        JISYFDW(130, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0050)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    End If

                    ' Fields 53 and 131 to 139 carry the DIV 7 row, from slots 50 to 59.
                    JISYFDW(53, OUTCNT) = If(LenB(J0051) < 10, J0051 & Space(10 - LenB(J0051)), J0051)
                    If J0052 >= 0 Then
                        JISYFDW(131, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0052)).ToString("000000000000")       '総審査件数
                    Else
                        JISYFDW(131, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0052)).ToString("000000000000")       '総審査件数
                    End If
                    If J0053 >= 0 Then
                        JISYFDW(132, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0053)).ToString("000000000000")       '支払金額
                    Else
                        JISYFDW(132, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0053)).ToString("000000000000")       '支払金額
                    End If
                    If J0054 >= 0 Then
                        JISYFDW(133, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0054)).ToString("000000000000")       '再審査件数
                    Else
                        JISYFDW(133, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0054)).ToString("000000000000")       '再審査件数
                    End If
                    If J0055 >= 0 Then
                        JISYFDW(134, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0055)).ToString("000000000000")       '再審査返還回数
                    Else
                        JISYFDW(134, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0055)).ToString("000000000000")       '再審査返還回数
                    End If
                    If J0056 >= 0 Then
                        JISYFDW(135, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0056)).ToString("000000000000")       '調査決定件数
                    Else
                        JISYFDW(135, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0056)).ToString("000000000000")       '調査決定件数
                    End If
                    If J0057 >= 0 Then
                        JISYFDW(136, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0057)).ToString("000000000000")       '調査返還回数
                    Else
                        JISYFDW(136, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0057)).ToString("000000000000")       '調査返還回数
                    End If
                    If J0058 >= 0 Then
                        JISYFDW(137, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0058 * 100000)).ToString("000000000000")       '返還比率
                    Else
                        JISYFDW(137, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0058 * 100000)).ToString("000000000000")       '返還比率
                    End If
                    If J0059 >= 0 Then
                        JISYFDW(138, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0059)).ToString("000000000000")       '返還額（総括表）
                    Else
                        JISYFDW(138, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0059)).ToString("000000000000")       '返還額（総括表）
                    End If
                    ' J0060 is slot 59, the last used slot; slot 60 of the array is never touched.
                    If J0060 >= 0 Then
                        JISYFDW(139, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0060)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    Else
                        JISYFDW(139, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0060)).ToString("000000000000")       '返還額（総括表）仮決定（自主返還を含む）
                    End If
                Loop
            End If

        Catch ex As Exception
            ' Any failure in a query, conversion or format ends the whole call. The message gets
            ' the method name as a prefix and the original exception is kept as InnerException.
            ' Records written before the failure remain in JISYFDW, and OUTCNT points at the last
            ' one, which may be only partly filled.
            Throw New Exception("DJOY07026F01 " & ex.Message, ex)
        Finally
            ' This Finally block runs after success and failure alike, so neither reader stays
            ' open, whichever query or conversion threw.
            If Rs2 IsNot Nothing Then Rs2.Dispose()
            ' The readers are disposed here.
            If Rs IsNot Nothing Then Rs.Dispose()
        End Try
        ' This is reached only when no exception occurred, including when no rows matched. True
        ' therefore does not mean that any record was produced; OUTCNT shows that.
        DJOY07026F01 = True
    End Function
End Class
