' Builds fixed-width output rows from table JISY08F121Z. Each output row starts from one DIV=8 row
' for a year, TCD and HCD, and adds six companion rows with the same key whose DIV runs from 9 to
' 14. DJOY07011FZ02 first runs a filtering query through dbj.ExecuteSql2. For each row it reads,
' it runs a second query that joins the table to itself six times, gathers sixty values into a
' local array, and formats them into padded text and signed thirteen-character amounts. Each
' result is appended to the class-level array JISYFDW after the shared counter OUTCNT is raised,
' so repeated calls keep adding rows.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '************************************************************************************************
    '　関 数 名　：　DJOY07011FZ02
    '　機　　能　：　ヘッタ゛ー　CSV作成処理
    '　返　　値　：　なし
    '　引　　数　：　なし
    '　備　　考　：　
    '*************************************************************************************************
    Public Function DJOY07011FZ02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV=8 rows selected by strSQL; it stays open for the whole While
        ' loop and is disposed in Finally.
        Dim tb1 As OdbcDataReader = Nothing
        ' Per-row reader for the companion query; it is replaced on each pass after the previous
        ' one is disposed, and the last one is disposed in Finally.
        Dim tb1_B As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Rebuilt from an empty string for every outer row, using that row's NENDO, TCD and HCD.
        Dim strSQL_B As String = ""

        '-- SELECT構文作成 --
        strSQL = "Select "
        '-- 付加情報１
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        '-----　未收総額
        strSQL &= ", tb1.J0001 As tb1_J0001"
        '-----　大分類区分　前月末未収額
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        '--------------------------------------------------------------------------------
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "

        ' The outer query reads the same table that the companion query later joins six times, so
        ' both see the same NENDO, TCD and HCD keys.
        strSQL &= " from JISY08F121Z As tb1 "

        ' An empty insurer number selects every HCD of the given TCD; otherwise only that HCD is
        ' read. Both branches use an inclusive year range (BETWEEN) and require DIV=8, a matching
        ' 保険者マスタ row, and a 報告マスタ row with J_FPD equal to 1. Both also exclude HCD values 901
        ' through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year bounds are doubled so they stay inside the SQL string
            ' literal. The TCD value is appended unquoted, exactly as passed, so it must already
            ' be text the database accepts as a literal there.
            strSQL &= " where " _
                     & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                     & "  and " _
                     & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                     & "  and " _
                     & "  tb1.DIV=8 " _
                     & "and " _
                     & " " _
                     & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                     & " tb1.HCD and TCD=tb1.TCD) " _
                     & " and " _
                     & " " _
                     & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                     & "  and " _
                     & "  HCD=tb1.HCD)=1 " _
                     & "and " _
                     & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' " _
                     & "and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' " _
                     & "and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' " _
                     & "and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " _
                     & "and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the branch above plus an equality on HCD, also appended unquoted;
            ' for example, passing 123 produces tb1.HCD=123 in the statement.
            strSQL &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & "  and " _
                & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & "  and " _
                 & "  tb1.DIV=8 " _
                & "and " _
                & " " _
                & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                & " tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & " " _
                & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 " _
                & "and " _
                     & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' " _
                     & "and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' " _
                     & "and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' " _
                     & "and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " _
                     & "and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The return value starts as False, but every normal exit, including the no-data jump,
        ' reaches the assignment of True at the end. Failures leave through the rethrow in Catch
        ' instead.
        DJOY07011FZ02 = False

        '-- SQL実行 --
        Try
            '-- SQL分発行 --
            tb1 = dbj.ExecuteSql2(strSQL)

            ' With no matching rows the jump skips the loop. Leaving the Try block still runs
            ' Finally, so the reader is disposed, and JISYFDW and OUTCNT are left unchanged.
            If Not tb1.HasRows Then
                '-- 該当データなし --
                GoTo EXIT_Renamed
            End If

            ' Each outer row produces exactly one new output row, whether or not the companion
            ' query finds anything.
            While tb1.Read

                ' NENDO is read as a Date so it can be written into the second query in yyyy/MM/dd
                ' form; for example, 1 April 2023 becomes '2023/04/01'.
                Dim nendo As Date = tb1("tb1_NENDO")
                strSQL_B = ""
                ' Selects sixty columns: J0001 and J0011 to J0019 from each of the aliases t1 to
                ' t6. Each column name carries its alias prefix so the same field from different
                ' rows stays distinct in the reader.
                strSQL_B &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                ' Six copies of the same table, one per companion DIV value.
                strSQL_B &= " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6"
                ' The six copies are joined on NENDO, TCD and HCD, and t1 is pinned to the current
                ' outer row's key. Because these are inner joins, a row comes back only when all
                ' six DIV values exist for that key.
                strSQL_B &= " WHERE t1.NENDO = t2.NENDO" _
                            & " AND t1.TCD   = t2.TCD" _
                            & " AND t1.HCD   = t2.HCD" _
                            & " AND t1.NENDO = t3.NENDO" _
                            & " AND t1.TCD   = t3.TCD" _
                            & " AND t1.HCD   = t3.HCD" _
                            & " AND t1.NENDO = t4.NENDO" _
                            & " AND t1.TCD   = t4.TCD" _
                            & " AND t1.HCD   = t4.HCD" _
                            & " AND t1.NENDO = t5.NENDO" _
                            & " AND t1.TCD   = t5.TCD" _
                            & " AND t1.HCD   = t5.HCD" _
                            & " AND t1.NENDO = t6.NENDO" _
                            & " AND t1.TCD   = t6.TCD" _
                            & " AND t1.HCD   = t6.HCD" _
                            & " AND " _
                            & " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & tb1("tb1_TCD") _
                            & " AND t1.HCD=" & tb1("tb1_HCD")
                ' The DIV sums evaluate in SQL to 9 through 14, so t1 holds DIV 9, t2 holds DIV
                ' 10, and so on up to t6 with DIV 14.
                strSQL_B &= " AND t1.DIV=01+8 AND t2.DIV=02+8 AND t3.DIV=03+8 AND t4.DIV=04+8 AND t5.DIV=05+8 AND t6.DIV=06+8"
                ' Disposes the reader from the previous outer row before the variable is
                ' reassigned to the new query.
                If tb1_B IsNot Nothing Then tb1_B.Dispose()
                tb1_B = dbj.ExecuteSql2(strSQL_B)

                ' Per-field locals named Jfield_nn, where nn is 01 to 06 for companion rows t1 to
                ' t6; they are filled from array J after the reader has been read.
                Dim J0001_01 As String
                Dim J0001_02 As String
                Dim J0001_03 As String
                Dim J0001_04 As String
                Dim J0001_05 As String
                Dim J0001_06 As String

                Dim J0011_01 As String
                Dim J0011_02 As String
                Dim J0011_03 As String
                Dim J0011_04 As String
                Dim J0011_05 As String
                Dim J0011_06 As String

                Dim J0012_01 As String
                Dim J0012_02 As String
                Dim J0012_03 As String
                Dim J0012_04 As String
                Dim J0012_05 As String
                Dim J0012_06 As String

                Dim J0013_01 As String
                Dim J0013_02 As String
                Dim J0013_03 As String
                Dim J0013_04 As String
                Dim J0013_05 As String
                Dim J0013_06 As String

                Dim J0014_01 As String
                Dim J0014_02 As String
                Dim J0014_03 As String
                Dim J0014_04 As String
                Dim J0014_05 As String
                Dim J0014_06 As String

                Dim J0015_01 As String
                Dim J0015_02 As String
                Dim J0015_03 As String
                Dim J0015_04 As String
                Dim J0015_05 As String
                Dim J0015_06 As String

                Dim J0016_01 As String
                Dim J0016_02 As String
                Dim J0016_03 As String
                Dim J0016_04 As String
                Dim J0016_05 As String
                Dim J0016_06 As String

                Dim J0017_01 As String
                Dim J0017_02 As String
                Dim J0017_03 As String
                Dim J0017_04 As String
                Dim J0017_05 As String
                Dim J0017_06 As String

                Dim J0018_01 As String
                Dim J0018_02 As String
                Dim J0018_03 As String
                Dim J0018_04 As String
                Dim J0018_05 As String
                Dim J0018_06 As String

                Dim J0019_01 As String
                Dim J0019_02 As String
                Dim J0019_03 As String
                Dim J0019_04 As String
                Dim J0019_05 As String
                Dim J0019_06 As String
                ' J has indices 0 to 60. Slot (t-1)*10 + p holds companion row t's field, with p=0
                ' for J0001 and p=1 to 9 for J0011 to J0019; for example, t3_J0014 lands in J(24).
                ' Slot 60 is not used.
                Dim J(60) As String
                ' Sets "0" in the slots for J0011 to J0016, J0018 and J0019 of every companion
                ' row. Slots ending in 0 (J0001) and in 7 (J0017) are not in the list, so they
                ' stay Nothing unless the reader supplies a value.
                For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                    J(k) = "0"
                Next

                ' At most one joined row is read. If the query returns none, every slot keeps what
                ' the loop above left in it.
                If tb1_B.HasRows AndAlso tb1_B.Read Then
                    ' A DBNull column leaves the slot's earlier value in place instead of
                    ' overwriting it; the same rule applies to every assignment below.
                    If Not IsDBNull(tb1_B("t1_J0001")) Then
                        J(0) = tb1_B("t1_J0001")
                    End If
                    ' t1's J0011 to J0019 fill slots 1 to 9 in field order.
                    If Not IsDBNull(tb1_B("t1_J0011")) Then
                        J(1) = tb1_B("t1_J0011")
                    End If
                    If Not IsDBNull(tb1_B("t1_J0012")) Then
                        J(2) = tb1_B("t1_J0012")
                    End If
                    If Not IsDBNull(tb1_B("t1_J0013")) Then
                        J(3) = tb1_B("t1_J0013")
                    End If
                    If Not IsDBNull(tb1_B("t1_J0014")) Then
                        J(4) = tb1_B("t1_J0014")
                    End If
                    If Not IsDBNull(tb1_B("t1_J0015")) Then
                        J(5) = tb1_B("t1_J0015")
                    End If
                    If Not IsDBNull(tb1_B("t1_J0016")) Then
                        J(6) = tb1_B("t1_J0016")
                    End If
                    If Not IsDBNull(tb1_B("t1_J0017")) Then
                        J(7) = tb1_B("t1_J0017")
                    End If
                    If Not IsDBNull(tb1_B("t1_J0018")) Then
                        J(8) = tb1_B("t1_J0018")
                    End If
                    If Not IsDBNull(tb1_B("t1_J0019")) Then
                        J(9) = tb1_B("t1_J0019")
                    End If
                    ' The t2 columns fill slots 10 to 19, continuing the (t-1)*10 + p layout.
                    If Not IsDBNull(tb1_B("t2_J0001")) Then
                        J(10) = tb1_B("t2_J0001")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0011")) Then
                        J(11) = tb1_B("t2_J0011")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0012")) Then
                        J(12) = tb1_B("t2_J0012")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0013")) Then
                        J(13) = tb1_B("t2_J0013")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0014")) Then
                        J(14) = tb1_B("t2_J0014")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0015")) Then
                        J(15) = tb1_B("t2_J0015")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0016")) Then
                        J(16) = tb1_B("t2_J0016")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0017")) Then
                        J(17) = tb1_B("t2_J0017")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0018")) Then
                        J(18) = tb1_B("t2_J0018")
                    End If
                    If Not IsDBNull(tb1_B("t2_J0019")) Then
                        J(19) = tb1_B("t2_J0019")
                    End If
                    ' The t3 columns fill slots 20 to 29.
                    If Not IsDBNull(tb1_B("t3_J0001")) Then
                        J(20) = tb1_B("t3_J0001")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0011")) Then
                        J(21) = tb1_B("t3_J0011")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0012")) Then
                        J(22) = tb1_B("t3_J0012")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0013")) Then
                        J(23) = tb1_B("t3_J0013")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0014")) Then
                        J(24) = tb1_B("t3_J0014")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0015")) Then
                        J(25) = tb1_B("t3_J0015")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0016")) Then
                        J(26) = tb1_B("t3_J0016")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0017")) Then
                        J(27) = tb1_B("t3_J0017")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0018")) Then
                        J(28) = tb1_B("t3_J0018")
                    End If
                    If Not IsDBNull(tb1_B("t3_J0019")) Then
                        J(29) = tb1_B("t3_J0019")
                    End If
                    ' The t4 columns fill slots 30 to 39.
                    If Not IsDBNull(tb1_B("t4_J0001")) Then
                        J(30) = tb1_B("t4_J0001")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0011")) Then
                        J(31) = tb1_B("t4_J0011")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0012")) Then
                        J(32) = tb1_B("t4_J0012")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0013")) Then
                        J(33) = tb1_B("t4_J0013")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0014")) Then
                        J(34) = tb1_B("t4_J0014")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0015")) Then
                        J(35) = tb1_B("t4_J0015")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0016")) Then
                        J(36) = tb1_B("t4_J0016")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0017")) Then
                        J(37) = tb1_B("t4_J0017")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0018")) Then
                        J(38) = tb1_B("t4_J0018")
                    End If
                    If Not IsDBNull(tb1_B("t4_J0019")) Then
                        J(39) = tb1_B("t4_J0019")
                    End If
                    ' The t5 columns fill slots 40 to 49.
                    If Not IsDBNull(tb1_B("t5_J0001")) Then
                        J(40) = tb1_B("t5_J0001")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0011")) Then
                        J(41) = tb1_B("t5_J0011")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0012")) Then
                        J(42) = tb1_B("t5_J0012")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0013")) Then
                        J(43) = tb1_B("t5_J0013")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0014")) Then
                        J(44) = tb1_B("t5_J0014")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0015")) Then
                        J(45) = tb1_B("t5_J0015")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0016")) Then
                        J(46) = tb1_B("t5_J0016")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0017")) Then
                        J(47) = tb1_B("t5_J0017")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0018")) Then
                        J(48) = tb1_B("t5_J0018")
                    End If
                    If Not IsDBNull(tb1_B("t5_J0019")) Then
                        J(49) = tb1_B("t5_J0019")
                    End If
                    ' t6 is the last companion row and fills slots 50 to 59.
                    If Not IsDBNull(tb1_B("t6_J0001")) Then
                        J(50) = tb1_B("t6_J0001")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0011")) Then
                        J(51) = tb1_B("t6_J0011")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0012")) Then
                        J(52) = tb1_B("t6_J0012")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0013")) Then
                        J(53) = tb1_B("t6_J0013")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0014")) Then
                        J(54) = tb1_B("t6_J0014")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0015")) Then
                        J(55) = tb1_B("t6_J0015")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0016")) Then
                        J(56) = tb1_B("t6_J0016")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0017")) Then
                        J(57) = tb1_B("t6_J0017")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0018")) Then
                        J(58) = tb1_B("t6_J0018")
                    End If
                    If Not IsDBNull(tb1_B("t6_J0019")) Then
                        J(59) = tb1_B("t6_J0019")
                    End If

                End If

                ' Unpacks J into the named locals. The J0001 values come from the slots that are
                ' multiples of 10, one per companion row.
                J0001_01 = J(0)
                J0001_02 = J(10)
                J0001_03 = J(20)
                J0001_04 = J(30)
                J0001_05 = J(40)
                J0001_06 = J(50)

                ' The J0011 values sit one slot after each multiple of 10: 1, 11, 21, 31, 41 and
                ' 51.
                J0011_01 = J(1)
                J0011_02 = J(11)
                J0011_03 = J(21)
                J0011_04 = J(31)
                J0011_05 = J(41)
                J0011_06 = J(51)

                J0012_01 = J(2)
                J0012_02 = J(12)
                J0012_03 = J(22)
                J0012_04 = J(32)
                J0012_05 = J(42)
                J0012_06 = J(52)

                J0013_01 = J(3)
                J0013_02 = J(13)
                J0013_03 = J(23)
                J0013_04 = J(33)
                J0013_05 = J(43)
                J0013_06 = J(53)

                J0014_01 = J(4)
                J0014_02 = J(14)
                J0014_03 = J(24)
                J0014_04 = J(34)
                J0014_05 = J(44)
                J0014_06 = J(54)

                J0015_01 = J(5)
                J0015_02 = J(15)
                J0015_03 = J(25)
                J0015_04 = J(35)
                J0015_05 = J(45)
                J0015_06 = J(55)

                J0016_01 = J(6)
                J0016_02 = J(16)
                J0016_03 = J(26)
                J0016_04 = J(36)
                J0016_05 = J(46)
                J0016_06 = J(56)

                ' The J0017 values come from slots 7, 17, 27, 37, 47 and 57.
                J0017_01 = J(7)
                J0017_02 = J(17)
                J0017_03 = J(27)
                J0017_04 = J(37)
                J0017_05 = J(47)
                J0017_06 = J(57)

                J0018_01 = J(8)
                J0018_02 = J(18)
                J0018_03 = J(28)
                J0018_04 = J(38)
                J0018_05 = J(48)
                J0018_06 = J(58)

                ' The J0019 values sit in the last slot of each group of ten.
                J0019_01 = J(9)
                J0019_02 = J(19)
                J0019_03 = J(29)
                J0019_04 = J(39)
                J0019_05 = J(49)
                J0019_06 = J(59)



                '-- データあり --
                OUTCNT = OUTCNT + 1

                ' OUTCNT is raised before this line, so the new count is the column index of the
                ' row written below. ReDim Preserve may change only the last dimension, so the
                ' first bound must stay 200 across calls; values already stored are kept.
                ReDim Preserve JISYFDW(200, OUTCNT)

                'データ様式(2桁半角)
                JISYFDW(0, OUTCNT) = Date.Parse(tb1("tb1_NENDO")).ToString("yy")

                '所属道府県コード(2桁半角)
                JISYFDW(1, OUTCNT) = Val(tb1("tb1_TCD")).ToString("00")

                '保険者番号(3桁半角)
                JISYFDW(2, OUTCNT) = Val(tb1("tb1_HCD")).ToString("000")

                'データ区分(2桁半角)
                JISYFDW(3, OUTCNT) = "02"

                '調査年月日
                JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                '調査日Ｆ区分(1桁半角)
                JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & tb1("tb1_HCD") & " and TCD=" & tb1("tb1_TCD"))).ToString("0")

                'スペース(84桁)
                JISYFDW(6, OUTCNT) = Space(84)

                ' The main row's J0001 text goes to slot 47, padded on the right with spaces up to
                ' a LenB of 10. For example, a LenB of 6 adds 4 spaces, and a LenB of 10 or more
                ' is copied unchanged, without truncation.
                If LenB(tb1("tb1_J0001")) < 10 Then
                    JISYFDW(47, OUTCNT) = tb1("tb1_J0001") & Space(10 - LenB(tb1("tb1_J0001")))
                Else
                    JISYFDW(47, OUTCNT) = tb1("tb1_J0001")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0011") >= 0 Then
                    ' Amounts are written as a sign character plus the absolute value in twelve
                    ' zero-padded digits, thirteen characters in all. For example, 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234", and zero takes the "0"
                    ' branch. The main row's J0011 to J0019 go to slots 77 to 85.
                    JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0011"))).ToString("000000000000")
                Else
                    JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0011"))).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0012") >= 0 Then
                    JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0012"))).ToString("000000000000")
                Else
                    JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0012"))).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0013") >= 0 Then
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0013"))).ToString("000000000000")
                Else
                    JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0013"))).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0014") >= 0 Then
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0014"))).ToString("000000000000")
                Else
                    JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0014"))).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0015") >= 0 Then
                    JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0015"))).ToString("000000000000")
                Else
                    JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0015"))).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0016") >= 0 Then
                    JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0016"))).ToString("000000000000")
                Else
                    JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0016"))).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0017") >= 0 Then
                    ' J0017 is multiplied by 100000 before formatting, so a value of 0.5 becomes
                    ' 50000 and is written as "0000000050000".
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0017") * 100000)).ToString("000000000000")
                Else
                    JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0017") * 100000)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0018") >= 0 Then
                    ' J0018 and J0019 are formatted without scaling, like J0011 to J0016.
                    JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0018"))).ToString("000000000000")
                Else
                    JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0018"))).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If tb1("tb1_J0019") >= 0 Then
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J0019"))).ToString("000000000000")
                Else
                    JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tb1("tb1_J0019"))).ToString("000000000000")
                End If


                ' Companion row t1's J0001 goes to slot 48, padded the same way as the main row's
                ' value; t2 to t6 follow in slots 49 to 53.
                If LenB(J0001_01) < 10 Then
                    JISYFDW(48, OUTCNT) = J0001_01 & Space(10 - LenB(J0001_01))
                Else
                    JISYFDW(48, OUTCNT) = J0001_01
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0011_01) >= 0 Then
                    ' The companion values are strings here, so CDbl picks the sign branch and
                    ' Decimal.Parse converts the text. t1's J0011 to J0019 fill slots 86 to 94. In
                    ' general the slot is 77 + 9*t + (p-1), with t=0 for the main row and 1 to 6
                    ' for t1 to t6.
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0011_01)).ToString("000000000000")
                Else
                    JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0011_01)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0012_01) >= 0 Then
                    JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0012_01)).ToString("000000000000")
                Else
                    JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0012_01)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0013_01) >= 0 Then
                    JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0013_01)).ToString("000000000000")
                Else
                    JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0013_01)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0014_01) >= 0 Then
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0014_01)).ToString("000000000000")
                Else
                    JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0014_01)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0015_01) >= 0 Then
                    JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0015_01)).ToString("000000000000")
                Else
                    JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0015_01)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0016_01) >= 0 Then
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0016_01)).ToString("000000000000")
                Else
                    JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0016_01)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0017_01) >= 0 Then
                    ' As with the main row, J0017 is multiplied by 100000; CDbl converts the
                    ' string to a number first, so the multiplication is numeric.
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CDbl(J0017_01) * 100000)).ToString("000000000000")
                Else
                    JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CDbl(J0017_01) * 100000)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0018_01) >= 0 Then
                    JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0018_01)).ToString("000000000000")
                Else
                    JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0018_01)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0019_01) >= 0 Then
                    JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0019_01)).ToString("000000000000")
                Else
                    JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0019_01)).ToString("000000000000")
                End If


                ' Companion row t2: J0001 goes to slot 49 and its amounts to slots 95 to 103.
                If LenB(J0001_02) < 10 Then
                    JISYFDW(49, OUTCNT) = J0001_02 & Space(10 - LenB(J0001_02))
                Else
                    JISYFDW(49, OUTCNT) = J0001_02
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0011_02) >= 0 Then
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0011_02)).ToString("000000000000")
                Else
                    JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0011_02)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0012_02) >= 0 Then
                    JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0012_02)).ToString("000000000000")
                Else
                    JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0012_02)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0013_02) >= 0 Then
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0013_02)).ToString("000000000000")
                Else
                    JISYFDW(97, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0013_02)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0014_02) >= 0 Then
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0014_02)).ToString("000000000000")
                Else
                    JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0014_02)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0015_02) >= 0 Then
                    JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0015_02)).ToString("000000000000")
                Else
                    JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0015_02)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0016_02) >= 0 Then
                    JISYFDW(100, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0016_02)).ToString("000000000000")
                Else
                    JISYFDW(100, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0016_02)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0017_02) >= 0 Then
                    ' Slot 101 = 77 + 9*2 + 6 holds t2's scaled J0017.
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CDbl(J0017_02) * 100000)).ToString("000000000000")
                Else
                    JISYFDW(101, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CDbl(J0017_02) * 100000)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0018_02) >= 0 Then
                    JISYFDW(102, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0018_02)).ToString("000000000000")
                Else
                    JISYFDW(102, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0018_02)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0019_02) >= 0 Then
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0019_02)).ToString("000000000000")
                Else
                    JISYFDW(103, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0019_02)).ToString("000000000000")
                End If


                ' Companion row t3: J0001 goes to slot 50 and its amounts to slots 104 to 112.
                If LenB(J0001_03) < 10 Then
                    JISYFDW(50, OUTCNT) = J0001_03 & Space(10 - LenB(J0001_03))
                Else
                    JISYFDW(50, OUTCNT) = J0001_03
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0011_03) >= 0 Then
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0011_03)).ToString("000000000000")
                Else
                    JISYFDW(104, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0011_03)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0012_03) >= 0 Then
                    JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0012_03)).ToString("000000000000")
                Else
                    JISYFDW(105, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0012_03)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0013_03) >= 0 Then
                    JISYFDW(106, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0013_03)).ToString("000000000000")
                Else
                    JISYFDW(106, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0013_03)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0014_03) >= 0 Then
                    JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0014_03)).ToString("000000000000")
                Else
                    JISYFDW(107, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0014_03)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0015_03) >= 0 Then
                    JISYFDW(108, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0015_03)).ToString("000000000000")
                Else
                    JISYFDW(108, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0015_03)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0016_03) >= 0 Then
                    JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0016_03)).ToString("000000000000")
                Else
                    JISYFDW(109, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0016_03)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0017_03) >= 0 Then
                    ' Slot 110 = 77 + 9*3 + 6 holds t3's scaled J0017.
                    JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CDbl(J0017_03) * 100000)).ToString("000000000000")
                Else
                    JISYFDW(110, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CDbl(J0017_03) * 100000)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0018_03) >= 0 Then
                    JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0018_03)).ToString("000000000000")
                Else
                    JISYFDW(111, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0018_03)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0019_03) >= 0 Then
                    JISYFDW(112, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0019_03)).ToString("000000000000")
                Else
                    JISYFDW(112, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0019_03)).ToString("000000000000")
                End If


                ' Companion row t4: J0001 goes to slot 51 and its amounts to slots 113 to 121.
                If LenB(J0001_04) < 10 Then
                    JISYFDW(51, OUTCNT) = J0001_04 & Space(10 - LenB(J0001_04))
                Else
                    JISYFDW(51, OUTCNT) = J0001_04
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0011_04) >= 0 Then
                    JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0011_04)).ToString("000000000000")
                Else
                    JISYFDW(113, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0011_04)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0012_04) >= 0 Then
                    JISYFDW(114, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0012_04)).ToString("000000000000")
                Else
                    JISYFDW(114, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0012_04)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0013_04) >= 0 Then
                    JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0013_04)).ToString("000000000000")
                Else
                    JISYFDW(115, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0013_04)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0014_04) >= 0 Then
                    JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0014_04)).ToString("000000000000")
                Else
                    JISYFDW(116, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0014_04)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0015_04) >= 0 Then
                    JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0015_04)).ToString("000000000000")
                Else
                    JISYFDW(117, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0015_04)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0016_04) >= 0 Then
                    JISYFDW(118, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0016_04)).ToString("000000000000")
                Else
                    JISYFDW(118, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0016_04)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0017_04) >= 0 Then
                    ' Slot 119 = 77 + 9*4 + 6 holds t4's scaled J0017.
                    JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CDbl(J0017_04) * 100000)).ToString("000000000000")
                Else
                    JISYFDW(119, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CDbl(J0017_04) * 100000)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0018_04) >= 0 Then
                    JISYFDW(120, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0018_04)).ToString("000000000000")
                Else
                    JISYFDW(120, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0018_04)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0019_04) >= 0 Then
                    JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0019_04)).ToString("000000000000")
                Else
                    JISYFDW(121, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0019_04)).ToString("000000000000")
                End If


                ' Companion row t5: J0001 goes to slot 52 and its amounts to slots 122 to 130.
                If LenB(J0001_05) < 10 Then
                    JISYFDW(52, OUTCNT) = J0001_05 & Space(10 - LenB(J0001_05))
                Else
                    JISYFDW(52, OUTCNT) = J0001_05
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0011_05) >= 0 Then
                    JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0011_05)).ToString("000000000000")
                Else
                    JISYFDW(122, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0011_05)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0012_05) >= 0 Then
                    JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0012_05)).ToString("000000000000")
                Else
                    JISYFDW(123, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0012_05)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0013_05) >= 0 Then
                    JISYFDW(124, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0013_05)).ToString("000000000000")
                Else
                    JISYFDW(124, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0013_05)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0014_05) >= 0 Then
                    JISYFDW(125, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0014_05)).ToString("000000000000")
                Else
                    JISYFDW(125, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0014_05)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0015_05) >= 0 Then
                    JISYFDW(126, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0015_05)).ToString("000000000000")
                Else
                    JISYFDW(126, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0015_05)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0016_05) >= 0 Then
                    JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0016_05)).ToString("000000000000")
                Else
                    JISYFDW(127, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0016_05)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0017_05) >= 0 Then
                    ' Slot 128 = 77 + 9*5 + 6 holds t5's scaled J0017.
                    JISYFDW(128, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CDbl(J0017_05) * 100000)).ToString("000000000000")
                Else
                    JISYFDW(128, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CDbl(J0017_05) * 100000)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0018_05) >= 0 Then
                    JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0018_05)).ToString("000000000000")
                Else
                    JISYFDW(129, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0018_05)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0019_05) >= 0 Then
                    JISYFDW(130, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0019_05)).ToString("000000000000")
                Else
                    JISYFDW(130, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0019_05)).ToString("000000000000")
                End If

                ' Companion row t6: J0001 goes to slot 53 and its amounts to slots 131 to 139, the
                ' highest slot this method writes.
                If LenB(J0001_06) < 10 Then
                    JISYFDW(53, OUTCNT) = J0001_06 & Space(10 - LenB(J0001_06))
                Else
                    JISYFDW(53, OUTCNT) = J0001_06
                End If


                '決算額(計)(12桁半角)
                If CDbl(J0011_06) >= 0 Then
                    JISYFDW(131, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0011_06)).ToString("000000000000")
                Else
                    JISYFDW(131, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0011_06)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0012_06) >= 0 Then
                    JISYFDW(132, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0012_06)).ToString("000000000000")
                Else
                    JISYFDW(132, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0012_06)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0013_06) >= 0 Then
                    JISYFDW(133, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0013_06)).ToString("000000000000")
                Else
                    JISYFDW(133, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0013_06)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0014_06) >= 0 Then
                    JISYFDW(134, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0014_06)).ToString("000000000000")
                Else
                    JISYFDW(134, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0014_06)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0015_06) >= 0 Then
                    JISYFDW(135, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0015_06)).ToString("000000000000")
                Else
                    JISYFDW(135, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0015_06)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0016_06) >= 0 Then
                    JISYFDW(136, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0016_06)).ToString("000000000000")
                Else
                    JISYFDW(136, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0016_06)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0017_06) >= 0 Then
                    ' Slot 137 = 77 + 9*6 + 6 holds t6's scaled J0017.
                    JISYFDW(137, OUTCNT) = "0" & Math.Abs(Decimal.Parse(CDbl(J0017_06) * 100000)).ToString("000000000000")
                Else
                    JISYFDW(137, OUTCNT) = "-" & Math.Abs(Decimal.Parse(CDbl(J0017_06) * 100000)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0018_06) >= 0 Then
                    JISYFDW(138, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0018_06)).ToString("000000000000")
                Else
                    JISYFDW(138, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0018_06)).ToString("000000000000")
                End If

                '決算額(計)(12桁半角)
                If CDbl(J0019_06) >= 0 Then
                    ' Slot 139 = 77 + 9*6 + 8 is the last amount field. Slots 7 to 46, 54 to 76
                    ' and those above 139 are not written by this method.
                    JISYFDW(139, OUTCNT) = "0" & Math.Abs(Decimal.Parse(J0019_06)).ToString("000000000000")
                Else
                    JISYFDW(139, OUTCNT) = "-" & Math.Abs(Decimal.Parse(J0019_06)).ToString("000000000000")
                End If

            End While

        Catch ex As Exception
            ' Wraps any failure, including a conversion or parse error in the formatting above,
            ' with the method name prefixed and the original kept as InnerException. Rows appended
            ' before the failure remain in JISYFDW and are counted in OUTCNT.
            Throw New Exception("DJOY07011FZ02 " & ex.Message, ex)
        Finally
            ' Disposes the last companion reader, then the outer one. This runs after the loop,
            ' after the no-data jump and after an exception.
            If tb1_B IsNot Nothing Then tb1_B.Dispose()
            If tb1 IsNot Nothing Then
                tb1.Dispose()
            End If
        End Try

' Target of the no-data jump; both the empty case and a completed loop end here.
EXIT_Renamed:

        ' True means the method ran to the end. It does not show whether any row was added; only
        ' the change in OUTCNT shows that.
        DJOY07011FZ02 = True
    End Function
End Class
