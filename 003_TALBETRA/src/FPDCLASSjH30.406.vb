' Builds fixed-layout output records in the class-level JISYFDW array from table JISY08KF711. The
' method makes one record for each summary row (DIV 31) that matches a NENDO range, a TCD, an
' optional HCD and a KBN. For each summary row, a second query joins the six rows at DIV 32 to 37
' that share its NENDO, TCD, HCD and KBN, and their values fill six period sections of the same
' record. A record is appended by raising OUTCNT and then widening the second dimension of
' JISYFDW, so repeated calls keep adding columns after the ones already there. Amounts become
' signed, zero-padded 13-character strings, and caller numbers reach the SQL only through
' ToF07NumericLiteral. Option Strict Off is needed because column values are compared, parsed and
' assigned to strings without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Globalization
Imports System.Math

Partial Public Class FPDCLASSjH30

    '   Yフォーマット編集（集計）
    ' ************************************************
    '   処理概要　 1:介護事業者数､介護事業所数
    '                       2:職種別常勤換算従事者数（短時間を除く）
    '                       3:介護サービスの種類別事業所数
    '                       4:介護サービスの種類別定員、利用延べ人数、対象者数
    '                       5:介護サービスの種類別売上高（収益）総額
    '                       6:介護サービスの種類別費用、給与費総額
    '                       7:【再掲】短時間従事者の人数・勤務延時間数
    ' ************************************************
    Public Function DJOY070111F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rs1 reads the summary rows and stays open for the whole loop, while every detail query
        ' runs. It starts as Nothing so the Finally block can tell whether the first query ever
        ' returned a reader.
        Dim rs1 As OdbcDataReader = Nothing
        ' rs2 holds only the current summary row's six-period result and is replaced on every pass
        ' of the loop.
        Dim rs2 As OdbcDataReader = Nothing

        ' stSql is built once, before the Try, and selects the summary rows.
        Dim stSql As String = vbNullString   'SQL分
        ' stRecSql is rebuilt from scratch for each summary row, so no condition from an earlier
        ' row carries over.
        Dim stRecSql As String = vbNullString   'SQL分

        '----------------------------------------------------------------------
        '   Ｆ７レイアウト格納
        '----------------------------------------------------------------------
        stSql = "Select "
        ' The tb1_ aliases are the names the loop uses to read rs1, so renaming one here means
        ' changing every rs1 lookup that uses it.
        stSql &= " tb1.NENDO As tb1_NENDO"
        stSql &= ", tb1.TCD As tb1_TCD"
        ' This row's HCD and TCD later go unquoted into the detail query and into the Refer2
        ' lookup condition.
        stSql &= ", tb1.HCD As tb1_HCD"
        ' J0001 is treated as text. It goes into a 10-wide field padded with spaces, not into the
        ' signed 13-character amount format.
        stSql &= ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0015, J0018 and J0019 are written as whole amounts. Only J0017 is multiplied
        ' by 100000 first.
        stSql &= ", tb1.J0011 As tb1_J0011"
        stSql &= ", tb1.J0012 As tb1_J0012"
        stSql &= ", tb1.J0013 As tb1_J0013"
        stSql &= ", tb1.J0014 As tb1_J0014"
        stSql &= ", tb1.J0015 As tb1_J0015"
        stSql &= ", tb1.J0017 As tb1_J0017"
        stSql &= ", tb1.J0018 As tb1_J0018"
        stSql &= ", tb1.J0019 As tb1_J0019"
        stSql &= ", tb1.NENDO  As tb1_NENDO "
        stSql &= ", tb1.TCD  As tb1_TCD "
        stSql &= ", tb1.HCD  As tb1_HCD "
        ' KBN is read back so the detail query can match each row's own KBN, not just the caller's
        ' gKBN.
        stSql &= ", tb1.KBN  As tb1_KBN "
        ' Summary rows and period rows come from this one table and are told apart only by DIV.
        stSql &= " from JISY08KF711 As tb1 "
        ' An empty insurer number means every insurer row in the prefecture that passes the master
        ' checks and is not in the listed HCD range. A non-empty one restricts the query to that
        ' single HCD. These calls run before the Try, so a bad number throws here unwrapped,
        ' without the method-name prefix.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The NENDO bounds and KBN are quoted with any single quote doubled, so a quote stays
            ' part of the value. BETWEEN keeps rows equal to either bound. When the 報告マスタ subquery
            ' finds no row it yields NULL, and the comparison with 1 is then not true, so that row
            ' is dropped.
            stSql &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & ToF07NumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                & "  and " _
                & "  tb1.DIV=31 and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and " _
                & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' This filter matches the other branch, plus an equality test on HCD. The 901 to 914
            ' exclusions and both master checks still apply, so the given HCD must also pass them
            ' to produce rows.
            stSql &= " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & ToF07NumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & "  and " _
                & "  tb1.HCD=" & ToF07NumericLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                & "  and " _
                & "  tb1.DIV=31 and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and " _
                & "  HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and " _
                & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' The Catch always rethrows and True is set after the Try. So callers see either True or
        ' an exception, never False.
        DJOY070111F07 = False
        ' Everything from the first query to the last field write is inside the Try. A failure on
        ' any row stops the run, but columns already appended stay in JISYFDW and OUTCNT stays
        ' raised.
        Try
            ' The summary reader is read forward only, one row at a time, and the detail queries
            ' below run while it is still open.
            rs1 = dbj.ExecuteSql2(stSql)
            ' With no matching summary rows, the loop is skipped, OUTCNT is unchanged, and the
            ' method still returns True.
            If rs1.HasRows = True Then
                ' Each summary row read here becomes exactly one output column, whether or not its
                ' detail query finds anything.
                Do While rs1.Read()                             ' データを順次処理

                    ' NENDO is converted to Date implicitly. A value that cannot convert throws
                    ' here, inside the Try.
                    Dim dtYY As Date = rs1("tb1_NENDO")
                    ' The string is cleared before the new SELECT is added, so only this row's
                    ' query is sent.
                    stRecSql = ""
                    ' Every alias has the form tN_Jxxxx, and the reads below look columns up by
                    ' these names. The two lists must change together.
                    stRecSql = stRecSql & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' These are six copies of the same table, one for each period row. The WHERE
                    ' clause ties t2 to t6 to t1's NENDO, TCD, HCD and KBN.
                    stRecSql = stRecSql & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' "/" in a custom date format is replaced by the current culture's date
                    ' separator. So the NENDO literal compared here depends on the thread culture,
                    ' not only on the pattern. TCD and HCD go in unquoted, straight from the row
                    ' just read.
                    stRecSql = stRecSql & " WHERE " & _
                                                        "t1.NENDO = t2.NENDO AND " & _
                                                        "t1.TCD   = t2.TCD AND " & _
                                                        "t1.HCD   = t2.HCD AND " & _
                                                        "t1.KBN = t2.KBN AND " & _
                                                        "t1.NENDO = t3.NENDO AND " & _
                                                        "t1.TCD   = t3.TCD AND " & _
                                                        "t1.HCD   = t3.HCD AND " & _
                                                        "t1.KBN = t3.KBN AND " & _
                                                        "t1.NENDO = t4.NENDO AND " & _
                                                        "t1.TCD   = t4.TCD AND " & _
                                                        "t1.HCD   = t4.HCD AND " & _
                                                        "t1.KBN = t4.KBN AND " & _
                                                        "t1.NENDO = t5.NENDO AND " & _
                                                        "t1.TCD   = t5.TCD AND " & _
                                                        "t1.HCD   = t5.HCD AND " & _
                                                        "t1.KBN = t5.KBN AND " & _
                                                        "t1.NENDO = t6.NENDO AND " & _
                                                        "t1.TCD   = t6.TCD AND " & _
                                                        "t1.HCD   = t6.HCD AND " & _
                                                        "t1.KBN = t6.KBN AND " & _
                                                        " t1.NENDO='" & dtYY.ToString("yyyy/MM/dd") & "' AND " & _
                                                        "t1.TCD=" & rs1("tb1_TCD") & " AND " _
                                                       & "t1.HCD=" & rs1("tb1_HCD") & " AND " _
                                                       & "t1.KBN   = '" & Replace(rs1("tb1_KBN").ToString(), "'", "''") & "'"
                    ' Each of t1 to t6 is the same NENDO, TCD, HCD and KBN as the summary row (DIV
                    ' 31), at DIV 32 to 37. For example, t3 has DIV = 03+31 = 34. All six rows
                    ' must exist for the join to return anything.
                    stRecSql = stRecSql & " AND t1.DIV=01+31 AND t2.DIV=02+31 AND t3.DIV=03+31 AND t4.DIV=04+31 AND t5.DIV=05+31 AND t6.DIV=06+31"
                    ' The previous row's reader is disposed before the variable is overwritten.
                    ' Otherwise only the last detail reader would ever be disposed, by the Finally
                    ' block.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    ' Only the first row of this result is read. If the join matched more than one
                    ' row, the others are ignored.
                    rs2 = dbj.ExecuteSql2(stRecSql)

                    '項目（各月の項目分）の初期化　'L.133-199
                    Dim strDATA(0 To 54) As String
                    ' The list leaves out 0, 9, 18, 27, 36 and 45 (J0001 of each alias) and 6, 15,
                    ' 24, 33, 42 and 51 (J0017). It also leaves out 54, which no read below fills.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        strDATA(k) = "0"
                    Next

                    ' If the join finds no row, every strDATA entry keeps its start value: "0" for
                    ' the amounts, Nothing for the others.
                    If rs2.HasRows = True AndAlso rs2.Read() Then

                        ' データを取得
                        If Not IsDBNull(rs2("t1_J0001")) Then strDATA(0) = rs2("t1_J0001")
                        ' Each assignment converts the column value to String implicitly. A DBNull
                        ' column leaves the slot at its starting value instead.
                        If Not IsDBNull(rs2("t1_J0011")) Then strDATA(1) = rs2("t1_J0011")
                        If Not IsDBNull(rs2("t1_J0012")) Then strDATA(2) = rs2("t1_J0012")
                        If Not IsDBNull(rs2("t1_J0013")) Then strDATA(3) = rs2("t1_J0013")
                        If Not IsDBNull(rs2("t1_J0014")) Then strDATA(4) = rs2("t1_J0014")
                        If Not IsDBNull(rs2("t1_J0015")) Then strDATA(5) = rs2("t1_J0015")
                        If Not IsDBNull(rs2("t1_J0017")) Then strDATA(6) = rs2("t1_J0017")
                        If Not IsDBNull(rs2("t1_J0018")) Then strDATA(7) = rs2("t1_J0018")
                        If Not IsDBNull(rs2("t1_J0019")) Then strDATA(8) = rs2("t1_J0019")
                        ' t2 starts at slot 9. Each alias takes nine consecutive slots.
                        If Not IsDBNull(rs2("t2_J0001")) Then strDATA(9) = rs2("t2_J0001")
                        If Not IsDBNull(rs2("t2_J0011")) Then strDATA(10) = rs2("t2_J0011")
                        If Not IsDBNull(rs2("t2_J0012")) Then strDATA(11) = rs2("t2_J0012")
                        If Not IsDBNull(rs2("t2_J0013")) Then strDATA(12) = rs2("t2_J0013")
                        If Not IsDBNull(rs2("t2_J0014")) Then strDATA(13) = rs2("t2_J0014")
                        If Not IsDBNull(rs2("t2_J0015")) Then strDATA(14) = rs2("t2_J0015")
                        If Not IsDBNull(rs2("t2_J0017")) Then strDATA(15) = rs2("t2_J0017")
                        If Not IsDBNull(rs2("t2_J0018")) Then strDATA(16) = rs2("t2_J0018")
                        If Not IsDBNull(rs2("t2_J0019")) Then strDATA(17) = rs2("t2_J0019")
                        If Not IsDBNull(rs2("t3_J0001")) Then strDATA(18) = rs2("t3_J0001")
                        If Not IsDBNull(rs2("t3_J0011")) Then strDATA(19) = rs2("t3_J0011")
                        If Not IsDBNull(rs2("t3_J0012")) Then strDATA(20) = rs2("t3_J0012")
                        If Not IsDBNull(rs2("t3_J0013")) Then strDATA(21) = rs2("t3_J0013")
                        If Not IsDBNull(rs2("t3_J0014")) Then strDATA(22) = rs2("t3_J0014")
                        If Not IsDBNull(rs2("t3_J0015")) Then strDATA(23) = rs2("t3_J0015")
                        If Not IsDBNull(rs2("t3_J0017")) Then strDATA(24) = rs2("t3_J0017")
                        If Not IsDBNull(rs2("t3_J0018")) Then strDATA(25) = rs2("t3_J0018")
                        If Not IsDBNull(rs2("t3_J0019")) Then strDATA(26) = rs2("t3_J0019")
                        If Not IsDBNull(rs2("t4_J0001")) Then strDATA(27) = rs2("t4_J0001")
                        If Not IsDBNull(rs2("t4_J0011")) Then strDATA(28) = rs2("t4_J0011")
                        If Not IsDBNull(rs2("t4_J0012")) Then strDATA(29) = rs2("t4_J0012")
                        If Not IsDBNull(rs2("t4_J0013")) Then strDATA(30) = rs2("t4_J0013")
                        If Not IsDBNull(rs2("t4_J0014")) Then strDATA(31) = rs2("t4_J0014")
                        If Not IsDBNull(rs2("t4_J0015")) Then strDATA(32) = rs2("t4_J0015")
                        If Not IsDBNull(rs2("t4_J0017")) Then strDATA(33) = rs2("t4_J0017")
                        If Not IsDBNull(rs2("t4_J0018")) Then strDATA(34) = rs2("t4_J0018")
                        If Not IsDBNull(rs2("t4_J0019")) Then strDATA(35) = rs2("t4_J0019")
                        If Not IsDBNull(rs2("t5_J0001")) Then strDATA(36) = rs2("t5_J0001")
                        If Not IsDBNull(rs2("t5_J0011")) Then strDATA(37) = rs2("t5_J0011")
                        If Not IsDBNull(rs2("t5_J0012")) Then strDATA(38) = rs2("t5_J0012")
                        If Not IsDBNull(rs2("t5_J0013")) Then strDATA(39) = rs2("t5_J0013")
                        If Not IsDBNull(rs2("t5_J0014")) Then strDATA(40) = rs2("t5_J0014")
                        If Not IsDBNull(rs2("t5_J0015")) Then strDATA(41) = rs2("t5_J0015")
                        If Not IsDBNull(rs2("t5_J0017")) Then strDATA(42) = rs2("t5_J0017")
                        If Not IsDBNull(rs2("t5_J0018")) Then strDATA(43) = rs2("t5_J0018")
                        If Not IsDBNull(rs2("t5_J0019")) Then strDATA(44) = rs2("t5_J0019")
                        ' t6 fills the last nine slots, 45 to 53.
                        If Not IsDBNull(rs2("t6_J0001")) Then strDATA(45) = rs2("t6_J0001")
                        If Not IsDBNull(rs2("t6_J0011")) Then strDATA(46) = rs2("t6_J0011")
                        If Not IsDBNull(rs2("t6_J0012")) Then strDATA(47) = rs2("t6_J0012")
                        If Not IsDBNull(rs2("t6_J0013")) Then strDATA(48) = rs2("t6_J0013")
                        If Not IsDBNull(rs2("t6_J0014")) Then strDATA(49) = rs2("t6_J0014")
                        If Not IsDBNull(rs2("t6_J0015")) Then strDATA(50) = rs2("t6_J0015")
                        If Not IsDBNull(rs2("t6_J0017")) Then strDATA(51) = rs2("t6_J0017")
                        If Not IsDBNull(rs2("t6_J0018")) Then strDATA(52) = rs2("t6_J0018")
                        If Not IsDBNull(rs2("t6_J0019")) Then strDATA(53) = rs2("t6_J0019")
                    End If

                    ' The sN variables hold periods 1, 3 and 5, and the sN_3 variables hold
                    ' periods 2, 4 and 6. Three consecutive numbers cover one field across all six
                    ' periods. For example, s8 = strDATA(19) = t3_J0011 and s8_3 = strDATA(28) =
                    ' t4_J0011.
                    Dim s4 As String = strDATA(0)
                    Dim s4_3 As String = strDATA(9)
                    Dim s5 As String = strDATA(18)
                    Dim s5_3 As String = strDATA(27)
                    Dim s6 As String = strDATA(36)
                    Dim s6_3 As String = strDATA(45)
                    ' Variable numbers by field: 4 to 6 J0001, 7 to 9 J0011, 10 to 12 J0012, 13 to
                    ' 15 J0013, 16 to 18 J0014, 19 to 21 J0015, 22 to 24 J0017, 25 to 27 J0018, 28
                    ' to 30 J0019.
                    Dim s7 As String = strDATA(1)
                    Dim s7_3 As String = strDATA(10)
                    Dim s8 As String = strDATA(19)
                    Dim s8_3 As String = strDATA(28)
                    Dim s9 As String = strDATA(37)
                    Dim s9_3 As String = strDATA(46)
                    Dim s10 As String = strDATA(2)
                    Dim s10_3 As String = strDATA(11)
                    Dim s11 As String = strDATA(20)
                    Dim s11_3 As String = strDATA(29)
                    Dim s12 As String = strDATA(38)
                    Dim s12_3 As String = strDATA(47)
                    Dim s13 As String = strDATA(3)
                    Dim s13_3 As String = strDATA(12)
                    Dim s14 As String = strDATA(21)
                    Dim s14_3 As String = strDATA(30)
                    Dim s15 As String = strDATA(39)
                    Dim s15_3 As String = strDATA(48)
                    Dim s16 As String = strDATA(4)
                    Dim s16_3 As String = strDATA(13)
                    Dim s17 As String = strDATA(22)
                    Dim s17_3 As String = strDATA(31)
                    Dim s18 As String = strDATA(40)
                    Dim s18_3 As String = strDATA(49)
                    Dim s19 As String = strDATA(5)
                    Dim s19_3 As String = strDATA(14)
                    Dim s20 As String = strDATA(23)
                    Dim s20_3 As String = strDATA(32)
                    Dim s21 As String = strDATA(41)
                    Dim s21_3 As String = strDATA(50)
                    Dim s22 As String = strDATA(6)
                    Dim s22_3 As String = strDATA(15)
                    Dim s23 As String = strDATA(24)
                    Dim s23_3 As String = strDATA(33)
                    Dim s24 As String = strDATA(42)
                    Dim s24_3 As String = strDATA(51)
                    Dim s25 As String = strDATA(7)
                    Dim s25_3 As String = strDATA(16)
                    Dim s26 As String = strDATA(25)
                    Dim s26_3 As String = strDATA(34)
                    Dim s27 As String = strDATA(43)
                    Dim s27_3 As String = strDATA(52)
                    Dim s28 As String = strDATA(8)
                    Dim s28_3 As String = strDATA(17)
                    Dim s29 As String = strDATA(26)
                    Dim s29_3 As String = strDATA(35)
                    Dim s30 As String = strDATA(44)
                    Dim s30_3 As String = strDATA(53)

                    '作成レコード数の加算　'L.420
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension. JISYFDW must therefore be
                    ' Nothing or already have a first bound of 0 To 200, or this throws. OUTCNT is
                    ' incremented first, so this row's data goes in column OUTCNT, and earlier
                    ' columns are kept.
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)

                    '固定項目部の設定　'L.422
                    JISYFDW(0, OUTCNT) = Date.Parse(rs1("tb1_NENDO")).ToString("yy")        '調査時点
                    ' Val stops at the first non-numeric character, and "00" pads to two digits:
                    ' TCD 1 gives "01". Values of 100 or more give three characters.
                    JISYFDW(1, OUTCNT) = Val(rs1("tb1_TCD")).ToString("00")
                    ' HCD is zero-padded to three digits: 7 gives "007".
                    JISYFDW(2, OUTCNT) = Val(rs1("tb1_HCD")).ToString("000")
                    ' Rows 0 to 6 form the fixed head of each record: the two-digit year, the
                    ' padded TCD and HCD, this constant, the run date, the Refer2 result and 84
                    ' spaces. Rows 7 to 46, 54 to 76 and 133 to 200 are never assigned here, so in
                    ' a new column they keep the default value that ReDim Preserve gives new
                    ' elements.
                    JISYFDW(3, OUTCNT) = "07"
                    ' This is the run date, not the survey date, so identical input produces
                    ' different records on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Val turns an empty or non-numeric lookup result into 0, so this field is
                    ' always at least "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs1("tb1_HCD") & " and TCD=" & rs1("tb1_TCD"))).ToString("0")
                    ' 84 spaces fill this fixed-width area.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)        ' 予備

                    '項目の設定　'L.436
                    JISYFDW(47, OUTCNT) = If(LenB(rs1("tb1_J0001")) < 10, rs1("tb1_J0001") & New String(" "c, 10 - LenB(rs1("tb1_J0001"))), rs1("tb1_J0001"))
                    ' Each amount is 13 characters: "0" for zero or positive, "-" for negative,
                    ' then the absolute value in 12 digits. For example, -1234 gives
                    ' "-000000001234" and 56 gives "0000000000056". The format has no decimal
                    ' places, so fractions are rounded to whole numbers. More than 12 digits
                    ' widens the field past 13.
                    JISYFDW(77, OUTCNT) = If(rs1("tb1_J0011") >= 0, "0" & (Abs(Decimal.Parse(rs1("tb1_J0011")))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(rs1("tb1_J0011")))).ToString("000000000000"))
                    ' The test against 0 is late bound on the raw column value, while
                    ' Decimal.Parse works on that value's string form in the current culture. The
                    ' sign and the digits therefore come from two separate conversions of the same
                    ' column.
                    JISYFDW(78, OUTCNT) = If(rs1("tb1_J0012") >= 0, "0" & (Abs(Decimal.Parse(rs1("tb1_J0012")))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(rs1("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs1("tb1_J0013") >= 0, "0" & (Abs(Decimal.Parse(rs1("tb1_J0013")))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(rs1("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs1("tb1_J0014") >= 0, "0" & (Abs(Decimal.Parse(rs1("tb1_J0014")))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(rs1("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs1("tb1_J0015") >= 0, "0" & (Abs(Decimal.Parse(rs1("tb1_J0015")))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(rs1("tb1_J0015")))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as whole digits. For example, 1.5 gives "0000000150000" and 0.12345
                    ' gives "0000000012345".
                    JISYFDW(82, OUTCNT) = If(rs1("tb1_J0017") >= 0, "0" & (Abs(Decimal.Parse(rs1("tb1_J0017") * 100000))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(rs1("tb1_J0017") * 100000))).ToString("000000000000"))
                    ' J0018 and J0019 are formatted without scaling, like J0011 to J0015.
                    JISYFDW(83, OUTCNT) = If(rs1("tb1_J0018") >= 0, "0" & (Abs(Decimal.Parse(rs1("tb1_J0018")))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(rs1("tb1_J0018")))).ToString("000000000000"))
                    ' This is the last summary amount. Rows 77 to 84 now hold the eight summary
                    ' amounts in select-list order.
                    JISYFDW(84, OUTCNT) = If(rs1("tb1_J0019") >= 0, "0" & (Abs(Decimal.Parse(rs1("tb1_J0019")))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(rs1("tb1_J0019")))).ToString("000000000000"))

                    ' Output layout: 47 is the summary J0001, and 48 to 53 are J0001 for periods 1
                    ' to 6. The eight amounts start at 77 for the summary and then run in blocks
                    ' of 8 per period. For example, period 3 J0013 lands at 77 + 8 * 3 + 2 = 103.
                    JISYFDW(48, OUTCNT) = If(LenB(s4) < 10, s4 & New String(" "c, 10 - LenB(s4)), s4)
                    ' Every s variable here holds a number, "0" when its slot was not filled.
                    JISYFDW(85, OUTCNT) = If(CDbl(s7) >= 0, "0" & (Abs(Decimal.Parse(s7))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s7))).ToString("000000000000"))
                    ' Period 1 amounts come from t1 through s7, s10, s13, s16, s19, s22, s25 and
                    ' s28, and fill rows 85 to 92. The sign comes from CDbl and the digits from
                    ' Decimal.Parse. For example, "-0.3" gives "-" followed by 0.3 rounded to
                    ' twelve zeros, which is "-000000000000".
                    JISYFDW(86, OUTCNT) = If(CDbl(s10) >= 0, "0" & (Abs(Decimal.Parse(s10))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s10))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(s13) >= 0, "0" & (Abs(Decimal.Parse(s13))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s13))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(s16) >= 0, "0" & (Abs(Decimal.Parse(s16))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s16))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(s19) >= 0, "0" & (Abs(Decimal.Parse(s19))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s19))).ToString("000000000000"))
                    ' This is the same 100000 scaling as the summary J0017, applied to each
                    ' period's J0017 (s22 to s24_3).
                    JISYFDW(90, OUTCNT) = If(CDbl(s22) >= 0, "0" & (Abs(Decimal.Parse(CDbl(s22) * 100000))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(CDbl(s22) * 100000))).ToString("000000000000"))
                    ' The two amounts after J0017 are J0018 and J0019, unscaled, in rows 91 and
                    ' 92.
                    JISYFDW(91, OUTCNT) = If(CDbl(s25) >= 0, "0" & (Abs(Decimal.Parse(s25))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s25))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(CDbl(s28) >= 0, "0" & (Abs(Decimal.Parse(s28))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s28))).ToString("000000000000"))
                    ' Period 2, from t2 through the _3 variables of the first group, fills row 49
                    ' and rows 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(s4_3) < 10, s4_3 & New String(" "c, 10 - LenB(s4_3)), s4_3)
                    JISYFDW(93, OUTCNT) = If(CDbl(s7_3) >= 0, "0" & (Abs(Decimal.Parse(s7_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s7_3))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(s10_3) >= 0, "0" & (Abs(Decimal.Parse(s10_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s10_3))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(CDbl(s13_3) >= 0, "0" & (Abs(Decimal.Parse(s13_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s13_3))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(s16_3) >= 0, "0" & (Abs(Decimal.Parse(s16_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s16_3))).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(s19_3) >= 0, "0" & (Abs(Decimal.Parse(s19_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s19_3))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(s22_3) >= 0, "0" & (Abs(Decimal.Parse(CDbl(s22_3) * 100000))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(CDbl(s22_3) * 100000))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(s25_3) >= 0, "0" & (Abs(Decimal.Parse(s25_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s25_3))).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(s28_3) >= 0, "0" & (Abs(Decimal.Parse(s28_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s28_3))).ToString("000000000000"))
                    ' Period 3, from t3 through s5 and s8 to s29, fills row 50 and rows 101 to
                    ' 108.
                    JISYFDW(50, OUTCNT) = If(LenB(s5) < 10, s5 & New String(" "c, 10 - LenB(s5)), s5)
                    JISYFDW(101, OUTCNT) = If(CDbl(s8) >= 0, "0" & (Abs(Decimal.Parse(s8))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s8))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(s11) >= 0, "0" & (Abs(Decimal.Parse(s11))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s11))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(s14) >= 0, "0" & (Abs(Decimal.Parse(s14))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s14))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(CDbl(s17) >= 0, "0" & (Abs(Decimal.Parse(s17))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s17))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(s20) >= 0, "0" & (Abs(Decimal.Parse(s20))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s20))).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(s23) >= 0, "0" & (Abs(Decimal.Parse(CDbl(s23) * 100000))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(CDbl(s23) * 100000))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(s26) >= 0, "0" & (Abs(Decimal.Parse(s26))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s26))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(s29) >= 0, "0" & (Abs(Decimal.Parse(s29))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s29))).ToString("000000000000"))
                    ' Period 4, from t4 through s5_3 and s8_3 to s29_3, fills row 51 and rows 109
                    ' to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(s5_3) < 10, s5_3 & New String(" "c, 10 - LenB(s5_3)), s5_3)
                    JISYFDW(109, OUTCNT) = If(CDbl(s8_3) >= 0, "0" & (Abs(Decimal.Parse(s8_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s8_3))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(s11_3) >= 0, "0" & (Abs(Decimal.Parse(s11_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s11_3))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(s14_3) >= 0, "0" & (Abs(Decimal.Parse(s14_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s14_3))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(s17_3) >= 0, "0" & (Abs(Decimal.Parse(s17_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s17_3))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(CDbl(s20_3) >= 0, "0" & (Abs(Decimal.Parse(s20_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s20_3))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(s23_3) >= 0, "0" & (Abs(Decimal.Parse(CDbl(s23_3) * 100000))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(CDbl(s23_3) * 100000))).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(s26_3) >= 0, "0" & (Abs(Decimal.Parse(s26_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s26_3))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(s29_3) >= 0, "0" & (Abs(Decimal.Parse(s29_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s29_3))).ToString("000000000000"))
                    ' Period 5, from t5 through s6 and s9 to s30, fills row 52 and rows 117 to
                    ' 124.
                    JISYFDW(52, OUTCNT) = If(LenB(s6) < 10, s6 & New String(" "c, 10 - LenB(s6)), s6)
                    JISYFDW(117, OUTCNT) = If(CDbl(s9) >= 0, "0" & (Abs(Decimal.Parse(s9))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s9))).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(s12) >= 0, "0" & (Abs(Decimal.Parse(s12))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s12))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(s15) >= 0, "0" & (Abs(Decimal.Parse(s15))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s15))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(s18) >= 0, "0" & (Abs(Decimal.Parse(s18))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s18))).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(s21) >= 0, "0" & (Abs(Decimal.Parse(s21))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s21))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(CDbl(s24) >= 0, "0" & (Abs(Decimal.Parse(CDbl(s24) * 100000))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(CDbl(s24) * 100000))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(s27) >= 0, "0" & (Abs(Decimal.Parse(s27))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s27))).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(s30) >= 0, "0" & (Abs(Decimal.Parse(s30))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s30))).ToString("000000000000"))
                    ' Period 6, from t6 through the last _3 group, fills row 53 and rows 125 to
                    ' 132.
                    JISYFDW(53, OUTCNT) = If(LenB(s6_3) < 10, s6_3 & New String(" "c, 10 - LenB(s6_3)), s6_3)
                    JISYFDW(125, OUTCNT) = If(CDbl(s9_3) >= 0, "0" & (Abs(Decimal.Parse(s9_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s9_3))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(s12_3) >= 0, "0" & (Abs(Decimal.Parse(s12_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s12_3))).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(s15_3) >= 0, "0" & (Abs(Decimal.Parse(s15_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s15_3))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(s18_3) >= 0, "0" & (Abs(Decimal.Parse(s18_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s18_3))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(s21_3) >= 0, "0" & (Abs(Decimal.Parse(s21_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s21_3))).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(s24_3) >= 0, "0" & (Abs(Decimal.Parse(CDbl(s24_3) * 100000))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(CDbl(s24_3) * 100000))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(CDbl(s27_3) >= 0, "0" & (Abs(Decimal.Parse(s27_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s27_3))).ToString("000000000000"))
                    ' Row 132 is the last row this method writes. Nothing here reaches rows 133 to
                    ' 200 of the first dimension.
                    JISYFDW(132, OUTCNT) = If(CDbl(s30_3) >= 0, "0" & (Abs(Decimal.Parse(s30_3))).ToString("000000000000"), "-" & (Abs(Decimal.Parse(s30_3))).ToString("000000000000"))

                Loop
            End If

            '   異常終了
        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY070111F07 " & ex.Message, ex)
        Finally
            ' The readers are disposed in reverse order of opening, the last detail reader first
            ' and then the summary reader. This runs after normal completion and before the
            ' rethrow alike.
            If rs2 IsNot Nothing Then rs2.Dispose()
            ' The readers are disposed here.
            If rs1 IsNot Nothing Then
                ' rs1 is still Nothing here when the first query threw before its result was
                ' assigned.
                rs1.Dispose()
            End If

        End Try

        '   正常終了
        DJOY070111F07 = True
    End Function

    ''' <summary>
    ''' Long.Parse with NumberStyles.Integer accepts only an optional sign and digits, with
    ''' surrounding white space allowed, and the result is written back out in invariant form. So
    ''' only digits and an optional leading minus reach the SQL. For example, " 013" becomes "13".
    ''' Empty or non-numeric input throws FormatException, and a value outside Long throws
    ''' OverflowException.
    ''' </summary>
    Private Shared Function ToF07NumericLiteral(ByVal value As String) As String
        ' A leading plus sign is also accepted and dropped, so "+5" becomes "5". A value that
        ' parses reaches the SQL only as digits, so it cannot add any other text to the query.
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
