' Builds one fixed-layout output record for each DIV 1 row of JISY08F21F within a year range and a
' prefecture, and optionally for one insurer. Each record combines that row with the DIV 2 to DIV
' 7 rows of the same year, prefecture and insurer and with J0151 from JISY08F22F. An outer reader
' drives the loop, and for each of its rows two follow-up queries run through one shared reader
' variable while the outer reader stays open. Results go into the class fields JISYFDW and OUTCNT,
' which are reset on every call, so a caller must read them before calling again. Failures reach
' the caller only as a wrapped exception.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '''<summary>
    '''DJOY07021FZ01　医療費の地域差指標　３－１　歯科
    '''</summary>
    '''<param name="g開始年度">開始年度</param>
    '''<param name="g終了年度">終了年度</param>
    '''<param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    '''<param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    Public Function DJOY07021FZ01(ByVal g開始年度 As String,
                                     ByVal g終了年度 As String,
                                     ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                     ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the DIV 1 rows. Its current row supplies the year, prefecture and
        ' insurer keys for both follow-up queries and the DIV 1 fields of the record, so it must
        ' not advance until that record is complete.
        Dim dtJISY08F21F As OdbcDataReader = Nothing
        ' Holds one follow-up reader at a time: first the six-way join, then the J0151 query. Each
        ' new query is preceded by a Dispose of the previous reader, so at most two readers are
        ' open together, this one and the outer one.
        Dim dtJISY08F22F As OdbcDataReader = Nothing

        ' Outer query text. It is built once before the loop, and its WHERE part depends on
        ' whether an insurer number was given.
        Dim strSQL As String = ""
        ' Follow-up query text. It is cleared and rebuilt twice for every outer row.
        Dim strSql2 As String = ""

        ' OUTCNT starts at -1, so the first record lands at column 0. Afterwards it is the index
        ' of the last record. It stays -1 when no row matched, and JISYFDW then still has its one
        ' empty column.
        OUTCNT = -1
        '***************************************************JISYFDW初期設定
        JISYFDW = New String(200, 0) {}

        ' The loop reads only the aliases tb1_NENDO, tb1_TCD, tb1_HCD, tb1_J0001 and tb1_J0011 to
        ' tb1_J0019, all by name, so the order of the select list does not affect the output.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"

        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        ' J0001 is only padded as text and never compared with zero. J0011 to J0019 each go
        ' through the signed twelve-digit amount format.
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        ' J0017 is the one outer amount multiplied by 100000 before formatting. For example, 0.5
        ' is written as 50000, giving "0000000050000".
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.HCD  As tb1_HCD "

        ' This query takes only the DIV 1 rows of the table. The other DIV values of the same
        ' table are fetched for each row by the join below.
        strSQL &= " from JISY08F21F As tb1 "
        ' An empty insurer number selects every insurer of the prefecture, and any other value
        ' restricts the query to one. Both branches require DIV 1, an entry in 保険者マスタ, J_FPD = 1
        ' in 報告マスタ, and an HCD outside 901 to 914. A row with no 報告マスタ entry gives NULL in the
        ' subquery and is left out.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years go in as quoted text with single quotes doubled. The prefecture number goes
            ' through Val, so "01" becomes 1 and non-numeric input becomes 0.
            strSQL &= " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                    "   and " &
                    "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & _
                    "  and " &
                    "  tb1.DIV=1" & _
                    " and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ" & _
                    " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and " & _
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   " & _
                    "and   HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val drops leading zeros from the insurer number, so "012" is compared as 12, and a
            ' non-numeric value becomes 0.
            strSQL &= " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                    "   and " &
                    "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & _
                    "   and " &
                    "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & _
                    "   and " &
                    "  tb1.DIV=1" & _
                    " and " & _
                    "  EXISTS(SELECT HCD FROM 保険者マスタ" & _
                    " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   " & _
                    "and   HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Because the Catch always rethrows, callers never receive False from this function, and a
        ' failure reaches them only as an exception.
        DJOY07021FZ01 = False
        ' An error in any row ends the whole call. Records from earlier rows stay in JISYFDW. If
        ' the error comes after STEP2, the current column is already counted in OUTCNT but is only
        ' partly filled.
        Try
STEP1:
            ' The outer reader stays open while the follow-up queries run for each of its rows.
            dtJISY08F21F = dbj.ExecuteSql2(strSQL)

            ' With no matching rows nothing is written, and the call still returns True with
            ' OUTCNT at -1.
            If dtJISY08F21F.HasRows = True Then

                ' Holds the year of the current outer row. Its yyyy/MM/dd text is pasted into both
                ' follow-up queries as a quoted literal, so those queries match only when NENDO
                ' compares equal to that text.
                Dim dtNendo As Date
                ' Each pass writes exactly one record column, and no branch skips a row, so the
                ' number of records equals the number of outer rows.
                Do Until dtJISY08F21F.Read = False

STEP1_5:
                    ' NENDO must convert to Date. It sets the year filter of both follow-up
                    ' queries for this row.
                    dtNendo = dtJISY08F21F("tb1_NENDO")
                    ' Cleared so the join text does not carry over the previous row's J0151 query.
                    strSql2 = ""
                    ' Each alias contributes ten columns in the order J0001, J0011 to J0019. The
                    ' reads below map alias tN at position p to j(10 * (N - 1) + p), so t4_J0015
                    ' is position 5 and lands in j(35).
                    strSql2 &= "SELECT" & _
                   " t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' Six copies of the same table are cross-joined and then narrowed by the WHERE
                    ' clause to one year, prefecture and insurer, giving one wide row with all six
                    ' DIV rows side by side. If a DIV has several rows, the join returns several
                    ' combinations, and only the first one read is used.
                    strSql2 &= " FROM JISY08F21F As t1,JISY08F21F As t2,JISY08F21F As t3,JISY08F21F As t4,JISY08F21F As t5,JISY08F21F As t6"

                    ' The '/' in the date format is the culture's date separator, so this literal
                    ' follows the thread culture. TCD and HCD are copied from the outer row as
                    ' they are.
                    strSql2 &= " WHERE " &
                       "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD " &
                           "AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD " &
                           "AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD " &
                           "AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD " &
                           "AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD " &
                           "AND " &
                           " t1.NENDO='" & dtNendo.ToString("yyyy/MM/dd") & "'" &
                               " AND t1.TCD=" & dtJISY08F21F("tb1_TCD") &
                               " AND t1.HCD=" & dtJISY08F21F("tb1_HCD")

                    ' 01+1 through 06+1 evaluate to 2 through 7, so t1 to t6 are the DIV 2 to DIV
                    ' 7 rows of the same year, prefecture and insurer, while the outer row is DIV
                    ' 1. The six aliases are inner-joined, so a row comes back only when all six
                    ' DIV rows exist.
                    strSql2 &= " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' On the first outer row the variable is still Nothing. On later rows it holds
                    ' the previous row's J0151 reader, which is closed here before the variable is
                    ' reused.
                    If dtJISY08F22F IsNot Nothing Then dtJISY08F22F.Dispose()
                    ' These queries run once per outer row, so N outer rows issue 2N follow-up
                    ' queries plus N Refer2 lookups.
                    dtJISY08F22F = dbj.ExecuteSql2(strSql2)

                    '計算用初期化
                    Dim j(60) As String
                    ' Slots whose index is a multiple of ten (0, 10, 20, 30, 40 and 50) hold J0001
                    ' text and start as Nothing. The 54 amount slots start at "0".
                    For k As Integer = 0 To 59
                        If k Mod 10 <> 0 Then j(k) = "0"
                    Next

                    ' When the joined query returns nothing, every amount slot keeps "0" and is
                    ' written as zero.
                    If dtJISY08F22F.HasRows = True AndAlso dtJISY08F22F.Read() Then
                        ' t1 is the DIV 2 row. It fills j(0) to j(9), which feed field 48 and
                        ' fields 86 to 94. A DBNull leaves a slot at its start value, so a NULL
                        ' t1_J0013 keeps j(3) at "0", and field 88 becomes "0000000000000".
                        If IsDBNull(dtJISY08F22F("t1_J0001")) = False Then
                            j(0) = dtJISY08F22F("t1_J0001")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0011")) = False Then
                            j(1) = dtJISY08F22F("t1_J0011")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0012")) = False Then
                            j(2) = dtJISY08F22F("t1_J0012")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0013")) = False Then
                            j(3) = dtJISY08F22F("t1_J0013")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0014")) = False Then
                            j(4) = dtJISY08F22F("t1_J0014")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0015")) = False Then
                            j(5) = dtJISY08F22F("t1_J0015")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0016")) = False Then
                            j(6) = dtJISY08F22F("t1_J0016")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0017")) = False Then
                            j(7) = dtJISY08F22F("t1_J0017")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0018")) = False Then
                            j(8) = dtJISY08F22F("t1_J0018")
                        End If
                        If IsDBNull(dtJISY08F22F("t1_J0019")) = False Then
                            j(9) = dtJISY08F22F("t1_J0019")
                        End If

                        ' t2 is the DIV 3 row. Its ten columns fill j(10) to j(19), which feed
                        ' field 49 and fields 95 to 103.
                        If IsDBNull(dtJISY08F22F("t2_J0001")) = False Then
                            j(10) = dtJISY08F22F("t2_J0001")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0011")) = False Then
                            j(11) = dtJISY08F22F("t2_J0011")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0012")) = False Then
                            j(12) = dtJISY08F22F("t2_J0012")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0013")) = False Then
                            j(13) = dtJISY08F22F("t2_J0013")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0014")) = False Then
                            j(14) = dtJISY08F22F("t2_J0014")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0015")) = False Then
                            j(15) = dtJISY08F22F("t2_J0015")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0016")) = False Then
                            j(16) = dtJISY08F22F("t2_J0016")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0017")) = False Then
                            j(17) = dtJISY08F22F("t2_J0017")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0018")) = False Then
                            j(18) = dtJISY08F22F("t2_J0018")
                        End If
                        If IsDBNull(dtJISY08F22F("t2_J0019")) = False Then
                            j(19) = dtJISY08F22F("t2_J0019")
                        End If

                        ' t3 is the DIV 4 row. It fills j(20) to j(29), which feed field 50 and
                        ' fields 104 to 112.
                        If IsDBNull(dtJISY08F22F("t3_J0001")) = False Then
                            j(20) = dtJISY08F22F("t3_J0001")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0011")) = False Then
                            j(21) = dtJISY08F22F("t3_J0011")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0012")) = False Then
                            j(22) = dtJISY08F22F("t3_J0012")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0013")) = False Then
                            j(23) = dtJISY08F22F("t3_J0013")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0014")) = False Then
                            j(24) = dtJISY08F22F("t3_J0014")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0015")) = False Then
                            j(25) = dtJISY08F22F("t3_J0015")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0016")) = False Then
                            j(26) = dtJISY08F22F("t3_J0016")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0017")) = False Then
                            j(27) = dtJISY08F22F("t3_J0017")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0018")) = False Then
                            j(28) = dtJISY08F22F("t3_J0018")
                        End If
                        If IsDBNull(dtJISY08F22F("t3_J0019")) = False Then
                            j(29) = dtJISY08F22F("t3_J0019")
                        End If

                        ' t4 is the DIV 5 row. It fills j(30) to j(39), which feed field 51 and
                        ' fields 113 to 121.
                        If IsDBNull(dtJISY08F22F("t4_J0001")) = False Then
                            j(30) = dtJISY08F22F("t4_J0001")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0011")) = False Then
                            j(31) = dtJISY08F22F("t4_J0011")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0012")) = False Then
                            j(32) = dtJISY08F22F("t4_J0012")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0013")) = False Then
                            j(33) = dtJISY08F22F("t4_J0013")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0014")) = False Then
                            j(34) = dtJISY08F22F("t4_J0014")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0015")) = False Then
                            j(35) = dtJISY08F22F("t4_J0015")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0016")) = False Then
                            j(36) = dtJISY08F22F("t4_J0016")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0017")) = False Then
                            j(37) = dtJISY08F22F("t4_J0017")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0018")) = False Then
                            j(38) = dtJISY08F22F("t4_J0018")
                        End If
                        If IsDBNull(dtJISY08F22F("t4_J0019")) = False Then
                            j(39) = dtJISY08F22F("t4_J0019")
                        End If

                        ' t5 is the DIV 6 row. It fills j(40) to j(49), which feed field 52 and
                        ' fields 122 to 130.
                        If IsDBNull(dtJISY08F22F("t5_J0001")) = False Then
                            j(40) = dtJISY08F22F("t5_J0001")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0011")) = False Then
                            j(41) = dtJISY08F22F("t5_J0011")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0012")) = False Then
                            j(42) = dtJISY08F22F("t5_J0012")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0013")) = False Then
                            j(43) = dtJISY08F22F("t5_J0013")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0014")) = False Then
                            j(44) = dtJISY08F22F("t5_J0014")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0015")) = False Then
                            j(45) = dtJISY08F22F("t5_J0015")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0016")) = False Then
                            j(46) = dtJISY08F22F("t5_J0016")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0017")) = False Then
                            j(47) = dtJISY08F22F("t5_J0017")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0018")) = False Then
                            j(48) = dtJISY08F22F("t5_J0018")
                        End If
                        If IsDBNull(dtJISY08F22F("t5_J0019")) = False Then
                            j(49) = dtJISY08F22F("t5_J0019")
                        End If

                        ' t6 is the DIV 7 row, and it fills the last block, j(50) to j(59).
                        If IsDBNull(dtJISY08F22F("t6_J0001")) = False Then
                            j(50) = dtJISY08F22F("t6_J0001")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0011")) = False Then
                            j(51) = dtJISY08F22F("t6_J0011")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0012")) = False Then
                            j(52) = dtJISY08F22F("t6_J0012")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0013")) = False Then
                            j(53) = dtJISY08F22F("t6_J0013")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0014")) = False Then
                            j(54) = dtJISY08F22F("t6_J0014")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0015")) = False Then
                            j(55) = dtJISY08F22F("t6_J0015")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0016")) = False Then
                            j(56) = dtJISY08F22F("t6_J0016")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0017")) = False Then
                            j(57) = dtJISY08F22F("t6_J0017")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0018")) = False Then
                            j(58) = dtJISY08F22F("t6_J0018")
                        End If
                        If IsDBNull(dtJISY08F22F("t6_J0019")) = False Then
                            j(59) = dtJISY08F22F("t6_J0019")
                        End If
                    End If

                    '９．再審査等の状況
                    strSql2 = ""
                    ' Re-examination status comes from JISY08F22F for the same year, prefecture
                    ' and insurer. Only J0151 is read.
                    strSql2 &= "SELECT t1.J0151 As t1_J0151"

                    ' No DIV condition is applied to this table. When several rows match, only the
                    ' first one read supplies J0151.
                    strSql2 &= " FROM JISY08F22F As t1"
                    ' The year literal uses the same yyyy/MM/dd text as the join, and TCD and HCD
                    ' again come unquoted from the outer row.
                    strSql2 &= " WHERE " &
                              " t1.NENDO='" & dtNendo.ToString("yyyy/MM/dd") & "'" &
                              " AND t1.TCD=" & dtJISY08F21F("tb1_TCD") &
                              " AND t1.HCD=" & dtJISY08F21F("tb1_HCD")

                    ' Closes the join reader before the variable is reused. The reader opened next
                    ' stays open until the next outer row or the Finally block.
                    If dtJISY08F22F IsNot Nothing Then dtJISY08F22F.Dispose()
                    dtJISY08F22F = dbj.ExecuteSql2(strSql2)

                    '９．再審査等の状況
                    Dim s(1) As String '計算用初期化
                    ' Only s(0) is used. It stays Nothing when no row or a DBNull comes back.
                    If dtJISY08F22F.HasRows = True AndAlso dtJISY08F22F.Read() Then
                        ' J0151 feeds only field 140 of the record.
                        If IsDBNull(dtJISY08F22F("t1_J0151")) = False Then
                            s(0) = dtJISY08F22F("t1_J0151")
                        End If
                    End If

                    Dim s0 As String = s(0)

                    ' The letter selects the DIV row (j for DIV 2, a for 3, b for 4, c for 5, d
                    ' for 6, e for 7). The digit selects the column: 1 for J0001, and 2 to 10 for
                    ' J0011 to J0019.
                    Dim j1 As String = j(0)
                    ' a1 is the J0001 of DIV 3. Like the other variables ending in 1, it is padded
                    ' as text and never parsed as a number.
                    Dim a1 As String = j(10)
                    Dim b1 As String = j(20)
                    Dim c1 As String = j(30)
                    Dim d1 As String = j(40)
                    Dim e1 As String = j(50)

                    ' The J0011 of each DIV becomes the first amount of its block. For example, e2
                    ' = j(51) is t6_J0011 and is written to field 131.
                    Dim j2 As String = j(1)
                    Dim a2 As String = j(11)
                    Dim b2 As String = j(21)
                    Dim c2 As String = j(31)
                    Dim d2 As String = j(41)
                    Dim e2 As String = j(51)

                    Dim j3 As String = j(2)
                    Dim a3 As String = j(12)
                    Dim b3 As String = j(22)
                    Dim c3 As String = j(32)
                    Dim d3 As String = j(42)
                    Dim e3 As String = j(52)

                    Dim j4 As String = j(3)
                    Dim a4 As String = j(13)
                    Dim b4 As String = j(23)
                    Dim c4 As String = j(33)
                    Dim d4 As String = j(43)
                    Dim e4 As String = j(53)

                    Dim j5 As String = j(4)
                    Dim a5 As String = j(14)
                    Dim b5 As String = j(24)
                    Dim c5 As String = j(34)
                    Dim d5 As String = j(44)
                    Dim e5 As String = j(54)

                    Dim j6 As String = j(5)
                    Dim a6 As String = j(15)
                    Dim b6 As String = j(25)
                    Dim c6 As String = j(35)
                    Dim d6 As String = j(45)
                    Dim e6 As String = j(55)

                    Dim j7 As String = j(6)
                    Dim a7 As String = j(16)
                    Dim b7 As String = j(26)
                    Dim c7 As String = j(36)
                    Dim d7 As String = j(46)
                    Dim e7 As String = j(56)

                    Dim j8 As String = j(7)
                    Dim a8 As String = j(17)
                    Dim b8 As String = j(27)
                    Dim c8 As String = j(37)
                    Dim d8 As String = j(47)
                    Dim e8 As String = j(57)

                    Dim j9 As String = j(8)
                    Dim a9 As String = j(18)
                    Dim b9 As String = j(28)
                    Dim c9 As String = j(38)
                    Dim d9 As String = j(48)
                    Dim e9 As String = j(58)

                    Dim j10 As String = j(9)
                    Dim a10 As String = j(19)
                    Dim b10 As String = j(29)
                    Dim c10 As String = j(39)
                    Dim d10 As String = j(49)
                    Dim e10 As String = j(59)


' Record construction starts here, and every assignment below writes into column OUTCNT of
' JISYFDW.
STEP2:
                    ' With three outer rows, OUTCNT becomes 0, 1 and 2 in turn, and JISYFDW ends
                    ' with columns 0 to 2.
                    OUTCNT = OUTCNT + 1
                    ' Only the last dimension of an array can change under ReDim Preserve, so the
                    ' field count stays at 201 (indices 0 to 200). Each row adds one record column
                    ' at index OUTCNT and keeps the records already written.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year field is the two-digit year of NENDO, so 2018/04/01 gives "18". The
                    ' prefecture is padded to two digits and the insurer to three, so 1 gives "01"
                    ' and 12 gives "012".
                    JISYFDW(0, OUTCNT) = Date.Parse(dtJISY08F21F("tb1_NENDO")).ToString("yy")                                           '年度
                    ' Val turns the reader value into a number before formatting, so a stored 1
                    ' and a stored "1" both give "01".
                    JISYFDW(1, OUTCNT) = Val(dtJISY08F21F("tb1_TCD")).ToString("00")                       '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dtJISY08F21F("tb1_HCD")).ToString("000")                       '市町村番号
                    ' The table number is the same "01" on every record this method writes.
                    JISYFDW(3, OUTCNT) = "01"                           '表番号
                    ' The creation date is the local date at run time, so the same data written on
                    ' another day gives a different record.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                  '作成年月日

                    ' Val turns a non-numeric lookup result into 0. The "0" format writes one
                    ' digit for values 0 to 9 and more digits for larger values.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dtJISY08F21F("tb1_HCD") & " and TCD=" & dtJISY08F21F("tb1_TCD"))).ToString("0")              '※国保・後期・衛生区分（1:市町村国保　2:国保組合　3:後期　4:その他　5:衛生　）

                    ' Field 6 is a fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                              'スペース

' Each record gets fields 0 to 6, 47 to 53 and 77 to 140. Fields 7 to 46, 54 to 76 and 141 to 200
' are left as Nothing in every column this method adds.
STEP3:



                    ' The re-examination value keeps eight implied decimal places: 0.12345678
                    ' times 100000000 is 12345678, written "0000012345678". The sign character and
                    ' the twelve-digit rule are the same as for the other amounts.
                    JISYFDW(140, OUTCNT) = If(s0 >= 0, "0" & Math.Abs(Decimal.Parse(s0 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s0 * 100000000)).ToString("000000000000"))
                    ' Each DIV fills one text field and nine amounts. The text field is 47 + (DIV
                    ' - 1), and the amounts start at 77 + 9 * (DIV - 1). The DIV 1 outer row
                    ' supplies fields 47 and 77 to 85, and DIV 7 supplies 53 and 131 to 139. The
                    ' order of the assignments does not matter because every index is fixed.
                    JISYFDW(47, OUTCNT) = If(LenB(dtJISY08F21F("tb1_J0001")) < 10, dtJISY08F21F("tb1_J0001") & New String(" "c, 10 - LenB(dtJISY08F21F("tb1_J0001"))), dtJISY08F21F("tb1_J0001"))

                    ' Outer-row amounts are read straight from the reader with no DBNull check.
                    ' The j slots differ because they start at "0".
                    JISYFDW(77, OUTCNT) = If(dtJISY08F21F("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dtJISY08F21F("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dtJISY08F21F("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dtJISY08F21F("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dtJISY08F21F("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dtJISY08F21F("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0016"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dtJISY08F21F("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dtJISY08F21F("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dtJISY08F21F("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dtJISY08F21F("tb1_J0019"))).ToString("000000000000"))

' The six follow-up blocks are written in DIV order: the j, a, b, c, d and e variables belong to
' DIV 2 through DIV 7.
STEP4:

                    ' Text fields are padded on the right with spaces up to a LenB length of 10. A
                    ' value already at 10 or longer is written unchanged and is not cut.
                    JISYFDW(48, OUTCNT) = If(LenB(j1) < 10, j1 & New String(" "c, 10 - LenB(j1)), j1)

                    ' Each amount becomes a sign character ("0" for zero or above, "-" below)
                    ' followed by at least twelve digits of the absolute value. For example, -1234
                    ' gives "-000000001234" and 1234 gives "0000000001234". The integer format
                    ' rounds off any fraction, so -0.4 gives "-000000000000". Magnitudes of 10^12
                    ' or more are not cut, and they make the field longer than 13 characters.
                    JISYFDW(86, OUTCNT) = If(j2 >= 0, "0" & Math.Abs(Decimal.Parse(j2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j2)).ToString("000000000000"))
                    ' j3 is the J0012 of DIV 2. The comparison with 0 converts the string to a
                    ' number, so text that does not convert makes the line throw and ends the
                    ' call.
                    JISYFDW(87, OUTCNT) = If(j3 >= 0, "0" & Math.Abs(Decimal.Parse(j3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(j4 >= 0, "0" & Math.Abs(Decimal.Parse(j4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(j5 >= 0, "0" & Math.Abs(Decimal.Parse(j5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j5)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(j6 >= 0, "0" & Math.Abs(Decimal.Parse(j6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j6)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(j7 >= 0, "0" & Math.Abs(Decimal.Parse(j7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j7)).ToString("000000000000"))
                    ' The eighth column is scaled by 100000 before formatting, so five decimal
                    ' places survive as implied digits: 1.23456 becomes 123456, written
                    ' "0000000123456". The same scaling applies to field 83 and to fields 101,
                    ' 110, 119, 128 and 137.
                    JISYFDW(92, OUTCNT) = If(j8 >= 0, "0" & Math.Abs(Decimal.Parse(j8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j8 * 100000)).ToString("000000000000"))
                    ' j9 and j10 are the J0018 and J0019 of DIV 2, and they are formatted without
                    ' scaling.
                    JISYFDW(93, OUTCNT) = If(j9 >= 0, "0" & Math.Abs(Decimal.Parse(j9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j9)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(j10 >= 0, "0" & Math.Abs(Decimal.Parse(j10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j10)).ToString("000000000000"))

                    ' DIV 3 uses text field 47 + 2 = 49 and amounts starting at 77 + 9 * 2 = 95,
                    ' running to 103.
                    JISYFDW(49, OUTCNT) = If(LenB(a1) < 10, a1 & New String(" "c, 10 - LenB(a1)), a1)

                    JISYFDW(95, OUTCNT) = If(a2 >= 0, "0" & Math.Abs(Decimal.Parse(a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(a3 >= 0, "0" & Math.Abs(Decimal.Parse(a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a3)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(a4 >= 0, "0" & Math.Abs(Decimal.Parse(a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a4)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(a5 >= 0, "0" & Math.Abs(Decimal.Parse(a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a5)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(a6 >= 0, "0" & Math.Abs(Decimal.Parse(a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a6)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(a7 >= 0, "0" & Math.Abs(Decimal.Parse(a7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a7)).ToString("000000000000"))
                    ' a8 is the J0017 of DIV 3, held in j(17), and it gets the same 100000 scaling
                    ' as field 92.
                    JISYFDW(101, OUTCNT) = If(a8 >= 0, "0" & Math.Abs(Decimal.Parse(a8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a8 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(a9 >= 0, "0" & Math.Abs(Decimal.Parse(a9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a9)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(a10 >= 0, "0" & Math.Abs(Decimal.Parse(a10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a10)).ToString("000000000000"))

                    ' DIV 4 uses text field 50 and amounts 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(b1) < 10, b1 & New String(" "c, 10 - LenB(b1)), b1)

                    JISYFDW(104, OUTCNT) = If(b2 >= 0, "0" & Math.Abs(Decimal.Parse(b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b2)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(b3 >= 0, "0" & Math.Abs(Decimal.Parse(b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(b4 >= 0, "0" & Math.Abs(Decimal.Parse(b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b4)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(b5 >= 0, "0" & Math.Abs(Decimal.Parse(b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b5)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(b6 >= 0, "0" & Math.Abs(Decimal.Parse(b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b6)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(b7 >= 0, "0" & Math.Abs(Decimal.Parse(b7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b7)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(b8 >= 0, "0" & Math.Abs(Decimal.Parse(b8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b8 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(b9 >= 0, "0" & Math.Abs(Decimal.Parse(b9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b9)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(b10 >= 0, "0" & Math.Abs(Decimal.Parse(b10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b10)).ToString("000000000000"))

                    ' DIV 5 uses text field 51 and amounts 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(c1) < 10, c1 & New String(" "c, 10 - LenB(c1)), c1)

                    JISYFDW(113, OUTCNT) = If(c2 >= 0, "0" & Math.Abs(Decimal.Parse(c2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c2)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(c3 >= 0, "0" & Math.Abs(Decimal.Parse(c3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c3)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(c4 >= 0, "0" & Math.Abs(Decimal.Parse(c4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(c5 >= 0, "0" & Math.Abs(Decimal.Parse(c5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c5)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(c6 >= 0, "0" & Math.Abs(Decimal.Parse(c6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c6)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(c7 >= 0, "0" & Math.Abs(Decimal.Parse(c7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c7)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(c8 >= 0, "0" & Math.Abs(Decimal.Parse(c8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c8 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(c9 >= 0, "0" & Math.Abs(Decimal.Parse(c9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c9)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(c10 >= 0, "0" & Math.Abs(Decimal.Parse(c10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(c10)).ToString("000000000000"))

                    ' DIV 6 uses text field 52 and amounts 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(d1) < 10, d1 & New String(" "c, 10 - LenB(d1)), d1)

                    JISYFDW(122, OUTCNT) = If(d2 >= 0, "0" & Math.Abs(Decimal.Parse(d2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d2)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(d3 >= 0, "0" & Math.Abs(Decimal.Parse(d3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d3)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(d4 >= 0, "0" & Math.Abs(Decimal.Parse(d4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d4)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(d5 >= 0, "0" & Math.Abs(Decimal.Parse(d5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(d6 >= 0, "0" & Math.Abs(Decimal.Parse(d6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d6)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(d7 >= 0, "0" & Math.Abs(Decimal.Parse(d7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d7)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(d8 >= 0, "0" & Math.Abs(Decimal.Parse(d8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d8 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(d9 >= 0, "0" & Math.Abs(Decimal.Parse(d9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d9)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(d10 >= 0, "0" & Math.Abs(Decimal.Parse(d10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(d10)).ToString("000000000000"))

                    JISYFDW(53, OUTCNT) = If(LenB(e1) < 10, e1 & New String(" "c, 10 - LenB(e1)), e1)

                    JISYFDW(131, OUTCNT) = If(e2 >= 0, "0" & Math.Abs(Decimal.Parse(e2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e2)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(e3 >= 0, "0" & Math.Abs(Decimal.Parse(e3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e3)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(e4 >= 0, "0" & Math.Abs(Decimal.Parse(e4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e4)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(e5 >= 0, "0" & Math.Abs(Decimal.Parse(e5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e5)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(e6 >= 0, "0" & Math.Abs(Decimal.Parse(e6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(e7 >= 0, "0" & Math.Abs(Decimal.Parse(e7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e7)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(e8 >= 0, "0" & Math.Abs(Decimal.Parse(e8 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e8 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(e9 >= 0, "0" & Math.Abs(Decimal.Parse(e9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e9)).ToString("000000000000"))
                    ' Field 139 is the highest index written by the DIV blocks. Field 140 was
                    ' already set from J0151 in STEP3.
                    JISYFDW(139, OUTCNT) = If(e10 >= 0, "0" & Math.Abs(Decimal.Parse(e10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(e10)).ToString("000000000000"))

                Loop
            End If

' Reached after the last Read returns False, or at once when the outer query found no rows.
STEP5:

        Catch ex As System.Exception
            ' The message gets the method name as a prefix, and the original exception is kept as
            ' InnerException.
            Throw New System.Exception("DJOY07021FZ01 " & ex.Message, ex)

        Finally
            ' After the final outer row the J0151 reader is still open, so it is closed here. On
            ' an exception this variable may hold the join reader instead.
            If dtJISY08F22F IsNot Nothing Then dtJISY08F22F.Dispose()
STEP6:

            ' The outer reader is disposed on both the normal path and the exception path.
            If dtJISY08F21F IsNot Nothing Then
                ' 5.データベースの切断
                dtJISY08F21F.Dispose()
            End If
STEP7:
        End Try
        ' This line is reached only when no exception escaped, so a normal return is always True,
        ' and the False set before the Try is overwritten.
        DJOY07021FZ01 = True

    End Function

End Class
