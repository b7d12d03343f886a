' Builds fixed-width output records from the JISY08F31A table, one record for each DIV 10 row that
' passes the year, prefecture, insurer and reporting-flag filters. For each such row a second
' query joins six more rows of the same table that share its NENDO, TCD and HCD, one for each DIV
' from 11 to 16, and stages their ten J columns in a flat string array. Each record is appended as
' a new column of the two-dimensional JISYFDW array after OUTCNT is incremented. Neither is reset
' here, so both must already exist and keep whatever earlier calls stored. Header slots hold the
' formatted year, prefecture and insurer, a constant code, today's date and a value from the
' insurer master. Count slots hold a sign character followed by twelve zero-padded digits.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Math
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Ｆ３１Ａ に基づく帳票処理(FPDOUTPUT編集)
    ''' </summary>
    ''' <param name="g開始年度"> 開始年度</param>
    ''' <param name="g終了年度"> 終了年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ"> 都道府県番号</param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    Public Function DJOY07035F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' adoRs walks the DIV 10 base rows. adoRs2 is reopened once for each base row to read that
        ' row's DIV 11–16 companions. Both readers are released in the Finally block.
        Dim adoRs As OdbcDataReader = Nothing
        Dim adoRs2 As OdbcDataReader = Nothing
        Dim w_SQL As String = ""
        Dim w_SQL2 As String = ""

        'SQL文の設定
        w_SQL = "Select "
        '月単位
        w_SQL = w_SQL & " tb1.NENDO As tb1_NENDO" '①年度
        w_SQL = w_SQL & ", tb1.TCD As tb1_TCD" '②都道府県
        w_SQL = w_SQL & ", tb1.HCD As tb1_HCD" '③保険者
        ' The column order J0001, then J0011 through J0019, fixes the ten positions used later,
        ' both in wData and in the output slots.
        w_SQL = w_SQL & ", tb1.J0001 As tb1_J0001" '③ 第１号被保険者数　分子
        w_SQL = w_SQL & ", tb1.J0011 As tb1_J0011" '③ 要支援者等数　分子
        w_SQL = w_SQL & ", tb1.J0012 As tb1_J0012" '③ 二号対象者数　分子
        w_SQL = w_SQL & ", tb1.J0013 As tb1_J0013" '③ 死亡者数　分子
        w_SQL = w_SQL & ", tb1.J0014 As tb1_J0014" '③ 転出者数　分子
        w_SQL = w_SQL & ", tb1.J0015 As tb1_J0015" '③ 転入者数　分子
        w_SQL = w_SQL & ", tb1.J0016 As tb1_J0016" '③ 適用除外者数　分子
        ' J0017 is the only column that is scaled by 100000 before output. Every other column is
        ' written as an integer count.
        w_SQL = w_SQL & ", tb1.J0017 As tb1_J0017" '③ 所得金額  分子
        w_SQL = w_SQL & ", tb1.J0018 As tb1_J0018" '③  第 ２号被保険者数　分子
        w_SQL = w_SQL & ", tb1.J0019 As tb1_J0019" '②  適用除外者であって表２（自立）に計上していない人数　分子
        w_SQL = w_SQL & ", tb1.NENDO  As tb1_NENDO "
        w_SQL = w_SQL & ", tb1.TCD  As tb1_TCD "
        w_SQL = w_SQL & ", tb1.HCD  As tb1_HCD "
        ' Only the base row is read through this alias. The WHERE clause below limits it to DIV
        ' 10, and its companion rows carry DIV 11 through 16.
        w_SQL = w_SQL & " from JISY08F31A As tb1 "
        'WHERE 句
        '保険者番号の条件分岐
        '２．帳票作成に関する事項
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '一括
            w_SQL = w_SQL & " where "
            ' Both year bounds are quoted literals inside BETWEEN, so the start year and end year
            ' are both included. Each single quote in a value is doubled, so a quote inside the
            ' value cannot close the literal early.
            w_SQL = w_SQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and "
            ' The prefecture number is inserted without quotes, so the database compares it as a
            ' number or expression rather than as text.
            w_SQL = w_SQL & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and "
            w_SQL = w_SQL & "  tb1.DIV=10 and "
            '報告対象保険者であること
            w_SQL = w_SQL & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE " & _
            "HCD = " & " tb1.HCD and TCD=tb1.TCD)  and "
            '報告マスタのフラグ確認
            w_SQL = w_SQL & "  (select J_FPD from 報告マスタ where " & _
            "TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1 and"
            ' Rows for any of the fourteen insurer codes 901 through 914 are dropped. Together
            ' with the EXISTS check and the J_FPD=1 check, only insurers that are in the master
            ' and flagged for this report remain. An insurer with no 報告マスタ row makes the subquery
            ' NULL, so that insurer is excluded too.
            w_SQL = w_SQL & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            '単一保険者指定
            w_SQL = w_SQL & " where "
            ' In the single-insurer branch the filters are the same, plus an exact HCD match.
            ' Passing one of the excluded codes, such as 901, therefore still returns no rows.
            w_SQL = w_SQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and "
            w_SQL = w_SQL & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and "
            w_SQL = w_SQL & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "   and "
            w_SQL = w_SQL & "  tb1.DIV=10 and "
            '報告対象保険者であること
            w_SQL = w_SQL & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE " & _
            "HCD = " & " tb1.HCD and TCD=tb1.TCD)  and "
            '報告マスタのフラグ確認
            w_SQL = w_SQL & "  (select J_FPD from 報告マスタ where " & _
            "TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1 and"
            w_SQL = w_SQL & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07035F03 = False

        Try

            ' The call returns a forward-only OdbcDataReader. Each base row is consumed once
            ' inside the loop below and is never revisited.
            adoRs = dbj.ExecuteSql2(w_SQL)
            ' When no row qualifies, nothing is appended, OUTCNT stays unchanged and the method
            ' still returns True.
            If adoRs.HasRows = True Then
                '性格コード月単位取得
                '①～③
                Do While adoRs.Read() = True

                    '②－２
                    Dim wNendo As Date = adoRs("tb1_NENDO")
                    '性格コード区分単位取得
                    'SQL文の設定
                    w_SQL2 = ""
                    ' Each of the six aliases contributes the same ten columns, renamed with a
                    ' t1–t6 prefix so the reader can address them by group.
                    w_SQL2 = w_SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    w_SQL2 = w_SQL2 & ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019"
                    w_SQL2 = w_SQL2 & ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019"
                    w_SQL2 = w_SQL2 & ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019"
                    w_SQL2 = w_SQL2 & ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019"
                    w_SQL2 = w_SQL2 & ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' All six aliases refer to JISY08F31A. If any one of DIV 11–16 is missing for
                    ' the key, the inner join returns no row and every group keeps its preset
                    ' values.
                    w_SQL2 = w_SQL2 & " FROM JISY08F31A As t1,JISY08F31A As t2,JISY08F31A As t3,JISY08F31A As t4,JISY08F31A As t5,JISY08F31A As t6"

                    w_SQL2 = w_SQL2 & " WHERE"
                    ' Every alias must match t1 on all three key columns. Dropping one condition
                    ' would pair rows across different years, prefectures or insurers and multiply
                    ' the result.
                    w_SQL2 = w_SQL2 & " t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND"
                    w_SQL2 = w_SQL2 & " t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND"
                    w_SQL2 = w_SQL2 & " t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND"
                    w_SQL2 = w_SQL2 & " t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND"
                    w_SQL2 = w_SQL2 & " t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND"

                    ' The key comes from the current base row. The date is added as a quoted
                    ' literal, and TCD and HCD are added without quotes.
                    w_SQL2 = w_SQL2 & " " & " t1.NENDO='" & wNendo.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & adoRs("tb1_TCD")
                    w_SQL2 = w_SQL2 & " AND t1.HCD=" & adoRs("tb1_HCD")

                    ' The database evaluates 01+10 as 11, and 02+10 through 06+10 as 12 to 16.
                    ' Alias tN therefore reads the row whose DIV is 10+N.
                    w_SQL2 = w_SQL2 & " AND t1.DIV=01+10"
                    w_SQL2 = w_SQL2 & " AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    ' The reader from the previous base row is disposed before the variable is
                    ' reassigned. At most one companion reader is open at a time, and only the
                    ' latest one is left for the Finally block.
                    If adoRs2 IsNot Nothing Then adoRs2.Dispose()
                    adoRs2 = dbj.ExecuteSql2(w_SQL2)

                    ' wData has indices 0 to 60. Group N (1 to 6) uses indices 10*(N-1) through
                    ' 10*(N-1)+9, in the column order J0001, J0011 to J0019. For example, t4_J0015
                    ' lands at 30+5 = 35.
                    Dim wData(60) As String
                    ' Every index except offsets 0 and 7 of each group starts as "0", so a missing
                    ' or NULL count is later written as thirteen zeros. Offsets 0 and 7 (J0001 and
                    ' J0017) stay Nothing unless the companion query supplies them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        wData(k) = "0"
                    Next

                    '３．帳票における内部帳票の取扱い

                    If adoRs2.HasRows = True AndAlso adoRs2.Read() = True Then


                        ' A NULL column leaves the slot at its preset value. A non-NULL value is
                        ' stored through a late-bound conversion to String, which Option Strict
                        ' Off allows.
                        If IsDBNull(adoRs2("t1_J0001")) = False Then
                            wData(0) = adoRs2("t1_J0001") '①
                        End If

                        If IsDBNull(adoRs2("t1_J0011")) = False Then
                            wData(1) = adoRs2("t1_J0011") '②
                        End If

                        If IsDBNull(adoRs2("t1_J0012")) = False Then
                            wData(2) = adoRs2("t1_J0012") '③
                        End If

                        If IsDBNull(adoRs2("t1_J0013")) = False Then
                            wData(3) = adoRs2("t1_J0013") '④
                        End If

                        If IsDBNull(adoRs2("t1_J0014")) = False Then
                            wData(4) = adoRs2("t1_J0014") '⑤
                        End If

                        If IsDBNull(adoRs2("t1_J0015")) = False Then
                            wData(5) = adoRs2("t1_J0015") '⑥
                        End If

                        If IsDBNull(adoRs2("t1_J0016")) = False Then
                            wData(6) = adoRs2("t1_J0016") '⑦
                        End If

                        If IsDBNull(adoRs2("t1_J0017")) = False Then
                            ' J0017 is stored as the raw column value here. It is scaled by 100000
                            ' only when it is formatted for output.
                            wData(7) = adoRs2("t1_J0017") '⑧
                        End If

                        If IsDBNull(adoRs2("t1_J0018")) = False Then
                            wData(8) = adoRs2("t1_J0018") '⑨
                        End If

                        If IsDBNull(adoRs2("t1_J0019")) = False Then
                            wData(9) = adoRs2("t1_J0019") '⑩
                        End If

                        'No2
                        If IsDBNull(adoRs2("t2_J0001")) = False Then
                            ' Group 2 (alias t2, DIV 12) repeats the same pattern at indices 10 to
                            ' 19.
                            wData(10) = adoRs2("t2_J0001") '①
                        End If

                        If IsDBNull(adoRs2("t2_J0011")) = False Then
                            wData(11) = adoRs2("t2_J0011") '②
                        End If

                        If IsDBNull(adoRs2("t2_J0012")) = False Then
                            wData(12) = adoRs2("t2_J0012") '③
                        End If

                        If IsDBNull(adoRs2("t2_J0013")) = False Then
                            wData(13) = adoRs2("t2_J0013") '④
                        End If

                        If IsDBNull(adoRs2("t2_J0014")) = False Then
                            wData(14) = adoRs2("t2_J0014") '⑤
                        End If

                        If IsDBNull(adoRs2("t2_J0015")) = False Then
                            wData(15) = adoRs2("t2_J0015") '⑥
                        End If

                        If IsDBNull(adoRs2("t2_J0016")) = False Then
                            wData(16) = adoRs2("t2_J0016") '⑦
                        End If

                        If IsDBNull(adoRs2("t2_J0017")) = False Then
                            wData(17) = adoRs2("t2_J0017") '⑧
                        End If

                        If IsDBNull(adoRs2("t2_J0018")) = False Then
                            wData(18) = adoRs2("t2_J0018") '⑨
                        End If

                        If IsDBNull(adoRs2("t2_J0019")) = False Then
                            wData(19) = adoRs2("t2_J0019") '⑩
                        End If

                        'No.3
                        If IsDBNull(adoRs2("t3_J0001")) = False Then
                            ' Group 3 (alias t3, DIV 13) fills indices 20 to 29.
                            wData(20) = adoRs2("t3_J0001") '①
                        End If

                        If IsDBNull(adoRs2("t3_J0011")) = False Then
                            wData(21) = adoRs2("t3_J0011") '②
                        End If

                        If IsDBNull(adoRs2("t3_J0012")) = False Then
                            wData(22) = adoRs2("t3_J0012") '③
                        End If

                        If IsDBNull(adoRs2("t3_J0013")) = False Then
                            wData(23) = adoRs2("t3_J0013") '④
                        End If

                        If IsDBNull(adoRs2("t3_J0014")) = False Then
                            wData(24) = adoRs2("t3_J0014") '⑤
                        End If

                        If IsDBNull(adoRs2("t3_J0015")) = False Then
                            wData(25) = adoRs2("t3_J0015") '⑥
                        End If

                        If IsDBNull(adoRs2("t3_J0016")) = False Then
                            wData(26) = adoRs2("t3_J0016") '⑦
                        End If

                        If IsDBNull(adoRs2("t3_J0017")) = False Then
                            wData(27) = adoRs2("t3_J0017") '⑧
                        End If

                        If IsDBNull(adoRs2("t3_J0018")) = False Then
                            wData(28) = adoRs2("t3_J0018") '⑨
                        End If

                        If IsDBNull(adoRs2("t3_J0019")) = False Then
                            wData(29) = adoRs2("t3_J0019") '⑩
                        End If
                        'No.4
                        If IsDBNull(adoRs2("t4_J0001")) = False Then
                            ' Index 30 is offset 0 of group 4 (alias t4, DIV 14). Indices 31 to 39
                            ' follow in the same column order.
                            wData(30) = adoRs2("t4_J0001") '①
                        End If

                        If IsDBNull(adoRs2("t4_J0011")) = False Then
                            wData(31) = adoRs2("t4_J0011") '②
                        End If

                        If IsDBNull(adoRs2("t4_J0012")) = False Then
                            wData(32) = adoRs2("t4_J0012") '③
                        End If

                        If IsDBNull(adoRs2("t4_J0013")) = False Then
                            wData(33) = adoRs2("t4_J0013") '④
                        End If

                        If IsDBNull(adoRs2("t4_J0014")) = False Then
                            wData(34) = adoRs2("t4_J0014") '⑤
                        End If

                        If IsDBNull(adoRs2("t4_J0015")) = False Then
                            wData(35) = adoRs2("t4_J0015") '⑥
                        End If

                        If IsDBNull(adoRs2("t4_J0016")) = False Then
                            wData(36) = adoRs2("t4_J0016") '⑦
                        End If

                        If IsDBNull(adoRs2("t4_J0017")) = False Then
                            wData(37) = adoRs2("t4_J0017") '⑧
                        End If

                        If IsDBNull(adoRs2("t4_J0018")) = False Then
                            wData(38) = adoRs2("t4_J0018") '⑨
                        End If

                        If IsDBNull(adoRs2("t4_J0019")) = False Then
                            wData(39) = adoRs2("t4_J0019") '⑩
                        End If
                        'No.5
                        If IsDBNull(adoRs2("t5_J0001")) = False Then
                            ' Group 5 (alias t5, DIV 15) starts at index 40.
                            wData(40) = adoRs2("t5_J0001") '①
                        End If

                        If IsDBNull(adoRs2("t5_J0011")) = False Then
                            wData(41) = adoRs2("t5_J0011") '②
                        End If

                        If IsDBNull(adoRs2("t5_J0012")) = False Then
                            wData(42) = adoRs2("t5_J0012") '③
                        End If

                        If IsDBNull(adoRs2("t5_J0013")) = False Then
                            wData(43) = adoRs2("t5_J0013") '④
                        End If

                        If IsDBNull(adoRs2("t5_J0014")) = False Then
                            wData(44) = adoRs2("t5_J0014") '⑤
                        End If

                        If IsDBNull(adoRs2("t5_J0015")) = False Then
                            wData(45) = adoRs2("t5_J0015") '⑥
                        End If

                        If IsDBNull(adoRs2("t5_J0016")) = False Then
                            wData(46) = adoRs2("t5_J0016") '⑦
                        End If

                        If IsDBNull(adoRs2("t5_J0017")) = False Then
                            wData(47) = adoRs2("t5_J0017") '⑧
                        End If

                        If IsDBNull(adoRs2("t5_J0018")) = False Then
                            wData(48) = adoRs2("t5_J0018") '⑨
                        End If

                        If IsDBNull(adoRs2("t5_J0019")) = False Then
                            wData(49) = adoRs2("t5_J0019") '⑩
                        End If

                        'No.6
                        If IsDBNull(adoRs2("t6_J0001")) = False Then
                            ' Group 6 (alias t6, DIV 16) occupies indices 50 to 59.
                            wData(50) = adoRs2("t6_J0001") '①
                        End If

                        If IsDBNull(adoRs2("t6_J0011")) = False Then
                            wData(51) = adoRs2("t6_J0011") '②
                        End If

                        If IsDBNull(adoRs2("t6_J0012")) = False Then
                            wData(52) = adoRs2("t6_J0012") '③
                        End If

                        If IsDBNull(adoRs2("t6_J0013")) = False Then
                            wData(53) = adoRs2("t6_J0013") '④
                        End If

                        If IsDBNull(adoRs2("t6_J0014")) = False Then
                            wData(54) = adoRs2("t6_J0014") '⑤
                        End If

                        If IsDBNull(adoRs2("t6_J0015")) = False Then
                            wData(55) = adoRs2("t6_J0015") '⑥
                        End If

                        If IsDBNull(adoRs2("t6_J0016")) = False Then
                            wData(56) = adoRs2("t6_J0016") '⑦
                        End If

                        If IsDBNull(adoRs2("t6_J0017")) = False Then
                            wData(57) = adoRs2("t6_J0017") '⑧
                        End If

                        If IsDBNull(adoRs2("t6_J0018")) = False Then
                            wData(58) = adoRs2("t6_J0018") '⑨
                        End If

                        If IsDBNull(adoRs2("t6_J0019")) = False Then
                            wData(59) = adoRs2("t6_J0019") '⑩
                        End If



                    End If

                    ' The flat array is split into named locals: w_Jxxxx_N holds column Jxxxx of
                    ' group N, which is wData(10*(N-1)+offset).
                    Dim w_J0001_1 As String = wData(0)
                    Dim w_J0001_2 As String = wData(10)
                    Dim w_J0001_3 As String = wData(20)
                    Dim w_J0001_4 As String = wData(30)
                    Dim w_J0001_5 As String = wData(40)
                    Dim w_J0001_6 As String = wData(50)

                    Dim w_J0011_1 As String = wData(1)
                    Dim w_J0011_2 As String = wData(11)
                    Dim w_J0011_3 As String = wData(21)
                    Dim w_J0011_4 As String = wData(31)
                    Dim w_J0011_5 As String = wData(41)
                    Dim w_J0011_6 As String = wData(51)

                    Dim w_J0012_1 As String = wData(2)
                    Dim w_J0012_2 As String = wData(12)
                    Dim w_J0012_3 As String = wData(22)
                    Dim w_J0012_4 As String = wData(32)
                    Dim w_J0012_5 As String = wData(42)
                    Dim w_J0012_6 As String = wData(52)

                    Dim w_J0013_1 As String = wData(3)
                    Dim w_J0013_2 As String = wData(13)
                    Dim w_J0013_3 As String = wData(23)
                    Dim w_J0013_4 As String = wData(33)
                    Dim w_J0013_5 As String = wData(43)
                    Dim w_J0013_6 As String = wData(53)

                    Dim w_J0014_1 As String = wData(4)
                    Dim w_J0014_2 As String = wData(14)
                    Dim w_J0014_3 As String = wData(24)
                    Dim w_J0014_4 As String = wData(34)
                    Dim w_J0014_5 As String = wData(44)
                    Dim w_J0014_6 As String = wData(54)

                    Dim w_J0015_1 As String = wData(5)
                    Dim w_J0015_2 As String = wData(15)
                    Dim w_J0015_3 As String = wData(25)
                    Dim w_J0015_4 As String = wData(35)
                    Dim w_J0015_5 As String = wData(45)
                    Dim w_J0015_6 As String = wData(55)

                    Dim w_J0016_1 As String = wData(6)
                    Dim w_J0016_2 As String = wData(16)
                    Dim w_J0016_3 As String = wData(26)
                    Dim w_J0016_4 As String = wData(36)
                    Dim w_J0016_5 As String = wData(46)
                    Dim w_J0016_6 As String = wData(56)

                    ' Like the J0001 locals, these J0017 locals have no "0" preset. They hold a
                    ' value only when the companion row supplied a non-NULL one.
                    Dim w_J0017_1 As String = wData(7)
                    Dim w_J0017_2 As String = wData(17)
                    Dim w_J0017_3 As String = wData(27)
                    Dim w_J0017_4 As String = wData(37)
                    Dim w_J0017_5 As String = wData(47)
                    Dim w_J0017_6 As String = wData(57)

                    Dim w_J0018_1 As String = wData(8)
                    Dim w_J0018_2 As String = wData(18)
                    Dim w_J0018_3 As String = wData(28)
                    Dim w_J0018_4 As String = wData(38)
                    Dim w_J0018_5 As String = wData(48)
                    Dim w_J0018_6 As String = wData(58)

                    Dim w_J0019_1 As String = wData(9)
                    Dim w_J0019_2 As String = wData(19)
                    Dim w_J0019_3 As String = wData(29)
                    Dim w_J0019_4 As String = wData(39)
                    Dim w_J0019_5 As String = wData(49)
                    Dim w_J0019_6 As String = wData(59)

                    ' OUTCNT is incremented before the resize, so the new record lives in column
                    ' OUTCNT. It is not reset in this method, so records accumulate across calls.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, which is why records are
                    ' stored as columns. The first dimension stays at slots 0 to 200, and earlier
                    ' records keep their contents.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Slot 0 is the last two digits of the year in NENDO, parsed from the string
                    ' form of the reader value.
                    JISYFDW(0, OUTCNT) = Date.Parse(adoRs("tb1_NENDO")).ToString("yy") 'フォーマット変換
                    ' Val turns TCD into a number and the 00 format pads it to two digits, so 7
                    ' becomes 07. A non-numeric value gives 0, which is written as 00.
                    JISYFDW(1, OUTCNT) = Val(adoRs("tb1_TCD")).ToString("00")
                    ' HCD is padded the same way to three digits, so 12 becomes 012.
                    JISYFDW(2, OUTCNT) = Val(adoRs("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Slot 4 is the run date, not a value from the data. Rerunning on another day
                    ' therefore changes only this slot.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Slot 5 is the DIV that Refer2 returns from 保険者マスタ for this TCD and HCD. It
                    ' passes through Val and the 0 format, so no padding is added and a
                    ' non-numeric result becomes 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & adoRs("tb1_HCD") & " and TCD=" & adoRs("tb1_TCD"))).ToString("0")

                    '空白部編集（未使用部）
                    JISYFDW(6, OUTCNT) = Space(84)

                    '①第１号被保険者数
                    JISYFDW(47, OUTCNT) = If(modString.LenB(CType(adoRs("tb1_J0001"), String)) < 10, adoRs("tb1_J0001") & Space(10 - modString.LenB(CType(adoRs("tb1_J0001"), String))), adoRs("tb1_J0001"))
                    ' Each count slot is thirteen characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value as twelve
                    ' zero-padded digits. For example, 1234 becomes 0000000001234 and -56 becomes
                    ' -000000000056. The J0001 slot just above is different: it is right-padded
                    ' with spaces to width 10 as measured by LenB, and kept whole when it is
                    ' already 10 or longer.
                    JISYFDW(77, OUTCNT) = If(adoRs("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(adoRs("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(adoRs("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(adoRs("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(adoRs("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(adoRs("tb1_J0016") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0016"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so 1.5 is written as
                    ' 0000000150000. Any fraction left after scaling is rounded by the integer
                    ' format.
                    JISYFDW(83, OUTCNT) = If(adoRs("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' The twelve-zero format pads but never truncates. An absolute value of
                    ' 1,000,000,000,000 or more therefore produces a field longer than thirteen
                    ' characters.
                    JISYFDW(84, OUTCNT) = If(adoRs("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(adoRs("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(adoRs("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(adoRs("tb1_J0019"))).ToString("000000000000"))

                    '②要支援者等対象者数　
                    'No.1
                    JISYFDW(48, OUTCNT) = If(modString.LenB(w_J0001_1) < 10, w_J0001_1 & Space(10 - modString.LenB(w_J0001_1)), w_J0001_1)
                    ' From here each group repeats the base-row layout. Group N's J0001 goes to
                    ' slot 47+N, and its other nine columns go to slots 77+9N through 85+9N, so
                    ' group 1 uses 86 to 94. The values here are strings, so CDbl decides the sign
                    ' and Decimal.Parse reads the magnitude.
                    JISYFDW(86, OUTCNT) = If(CDbl(w_J0011_1) >= 0, "0" & Abs(Decimal.Parse(w_J0011_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0011_1)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(CDbl(w_J0012_1) >= 0, "0" & Abs(Decimal.Parse(w_J0012_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0012_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(CDbl(w_J0013_1) >= 0, "0" & Abs(Decimal.Parse(w_J0013_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0013_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(CDbl(w_J0014_1) >= 0, "0" & Abs(Decimal.Parse(w_J0014_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0014_1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(CDbl(w_J0015_1) >= 0, "0" & Abs(Decimal.Parse(w_J0015_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0015_1)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(CDbl(w_J0016_1) >= 0, "0" & Abs(Decimal.Parse(w_J0016_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0016_1)).ToString("000000000000"))
                    ' For the string locals, the scaling runs through CDbl, then CStr, then
                    ' Decimal.Parse. The multiplication by 100000 is therefore done in Double
                    ' before the result is formatted.
                    JISYFDW(92, OUTCNT) = If(CDbl(w_J0017_1) >= 0, "0" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_1) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_1) * 100000))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(CDbl(w_J0018_1) >= 0, "0" & Abs(Decimal.Parse(w_J0018_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0018_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(CDbl(w_J0019_1) >= 0, "0" & Abs(Decimal.Parse(w_J0019_1)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0019_1)).ToString("000000000000"))
                    '③要介護認定者数(1)
                    'No.1
                    JISYFDW(49, OUTCNT) = If(modString.LenB(w_J0001_2) < 10, w_J0001_2 & Space(10 - modString.LenB(w_J0001_2)), w_J0001_2)
                    ' Group 2 (DIV 12) writes J0001 to slot 49 and the other nine columns to slots
                    ' 95 to 103.
                    JISYFDW(95, OUTCNT) = If(CDbl(w_J0011_2) >= 0, "0" & Abs(Decimal.Parse(w_J0011_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0011_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(CDbl(w_J0012_2) >= 0, "0" & Abs(Decimal.Parse(w_J0012_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0012_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(CDbl(w_J0013_2) >= 0, "0" & Abs(Decimal.Parse(w_J0013_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0013_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(CDbl(w_J0014_2) >= 0, "0" & Abs(Decimal.Parse(w_J0014_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0014_2)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(CDbl(w_J0015_2) >= 0, "0" & Abs(Decimal.Parse(w_J0015_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0015_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(CDbl(w_J0016_2) >= 0, "0" & Abs(Decimal.Parse(w_J0016_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0016_2)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(CDbl(w_J0017_2) >= 0, "0" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_2) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_2) * 100000))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(CDbl(w_J0018_2) >= 0, "0" & Abs(Decimal.Parse(w_J0018_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0018_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(CDbl(w_J0019_2) >= 0, "0" & Abs(Decimal.Parse(w_J0019_2)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0019_2)).ToString("000000000000"))

                    '③要介護認定者数(2)
                    'No.1
                    JISYFDW(50, OUTCNT) = If(modString.LenB(w_J0001_3) < 10, w_J0001_3 & Space(10 - modString.LenB(w_J0001_3)), w_J0001_3)
                    ' Group 3 (DIV 13) writes to slot 50 and slots 104 to 112.
                    JISYFDW(104, OUTCNT) = If(CDbl(w_J0011_3) >= 0, "0" & Abs(Decimal.Parse(w_J0011_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0011_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(CDbl(w_J0012_3) >= 0, "0" & Abs(Decimal.Parse(w_J0012_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0012_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(CDbl(w_J0013_3) >= 0, "0" & Abs(Decimal.Parse(w_J0013_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0013_3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(CDbl(w_J0014_3) >= 0, "0" & Abs(Decimal.Parse(w_J0014_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0014_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(CDbl(w_J0015_3) >= 0, "0" & Abs(Decimal.Parse(w_J0015_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0015_3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(CDbl(w_J0016_3) >= 0, "0" & Abs(Decimal.Parse(w_J0016_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0016_3)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(CDbl(w_J0017_3) >= 0, "0" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_3) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_3) * 100000))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(CDbl(w_J0018_3) >= 0, "0" & Abs(Decimal.Parse(w_J0018_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0018_3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(CDbl(w_J0019_3) >= 0, "0" & Abs(Decimal.Parse(w_J0019_3)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0019_3)).ToString("000000000000"))

                    '④対象者の被保険者種別と要支援２該当
                    'No.1
                    JISYFDW(51, OUTCNT) = If(modString.LenB(w_J0001_4) < 10, w_J0001_4 & Space(10 - modString.LenB(w_J0001_4)), w_J0001_4)
                    ' Group 4 (DIV 14) writes to slot 51 and slots 113 to 121.
                    JISYFDW(113, OUTCNT) = If(CDbl(w_J0011_4) >= 0, "0" & Abs(Decimal.Parse(w_J0011_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0011_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(CDbl(w_J0012_4) >= 0, "0" & Abs(Decimal.Parse(w_J0012_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0012_4)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(CDbl(w_J0013_4) >= 0, "0" & Abs(Decimal.Parse(w_J0013_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0013_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(CDbl(w_J0014_4) >= 0, "0" & Abs(Decimal.Parse(w_J0014_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0014_4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(CDbl(w_J0015_4) >= 0, "0" & Abs(Decimal.Parse(w_J0015_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0015_4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(CDbl(w_J0016_4) >= 0, "0" & Abs(Decimal.Parse(w_J0016_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0016_4)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(CDbl(w_J0017_4) >= 0, "0" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_4) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_4) * 100000))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(CDbl(w_J0018_4) >= 0, "0" & Abs(Decimal.Parse(w_J0018_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0018_4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(CDbl(w_J0019_4) >= 0, "0" & Abs(Decimal.Parse(w_J0019_4)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0019_4)).ToString("000000000000"))

                    '⑤対象者の被保険者種別と要支援２非該当
                    'No.1
                    JISYFDW(52, OUTCNT) = If(modString.LenB(w_J0001_5) < 10, w_J0001_5 & Space(10 - modString.LenB(w_J0001_5)), w_J0001_5)
                    ' Group 5 (DIV 15) writes to slot 52 and slots 122 to 130.
                    JISYFDW(122, OUTCNT) = If(CDbl(w_J0011_5) >= 0, "0" & Abs(Decimal.Parse(w_J0011_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0011_5)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(CDbl(w_J0012_5) >= 0, "0" & Abs(Decimal.Parse(w_J0012_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0012_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(CDbl(w_J0013_5) >= 0, "0" & Abs(Decimal.Parse(w_J0013_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0013_5)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(CDbl(w_J0014_5) >= 0, "0" & Abs(Decimal.Parse(w_J0014_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0014_5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(CDbl(w_J0015_5) >= 0, "0" & Abs(Decimal.Parse(w_J0015_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0015_5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(CDbl(w_J0016_5) >= 0, "0" & Abs(Decimal.Parse(w_J0016_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0016_5)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(CDbl(w_J0017_5) >= 0, "0" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_5) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_5) * 100000))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(CDbl(w_J0018_5) >= 0, "0" & Abs(Decimal.Parse(w_J0018_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0018_5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(CDbl(w_J0019_5) >= 0, "0" & Abs(Decimal.Parse(w_J0019_5)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0019_5)).ToString("000000000000"))

                    '⑥合計
                    'No.1
                    JISYFDW(53, OUTCNT) = If(modString.LenB(w_J0001_6) < 10, w_J0001_6 & Space(10 - modString.LenB(w_J0001_6)), w_J0001_6)
                    ' Group 6 (DIV 16) writes to slot 53 and slots 131 to 139. Slot 139 is the
                    ' highest slot this method writes.
                    JISYFDW(131, OUTCNT) = If(CDbl(w_J0011_6) >= 0, "0" & Abs(Decimal.Parse(w_J0011_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0011_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(CDbl(w_J0012_6) >= 0, "0" & Abs(Decimal.Parse(w_J0012_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0012_6)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(CDbl(w_J0013_6) >= 0, "0" & Abs(Decimal.Parse(w_J0013_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0013_6)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(CDbl(w_J0014_6) >= 0, "0" & Abs(Decimal.Parse(w_J0014_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0014_6)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(CDbl(w_J0015_6) >= 0, "0" & Abs(Decimal.Parse(w_J0015_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0015_6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(CDbl(w_J0016_6) >= 0, "0" & Abs(Decimal.Parse(w_J0016_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0016_6)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(CDbl(w_J0017_6) >= 0, "0" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_6) * 100000))).ToString("000000000000"), "-" & Abs(Decimal.Parse(CStr(CDbl(w_J0017_6) * 100000))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(CDbl(w_J0018_6) >= 0, "0" & Abs(Decimal.Parse(w_J0018_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0018_6)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(CDbl(w_J0019_6) >= 0, "0" & Abs(Decimal.Parse(w_J0019_6)).ToString("000000000000"), "-" & Abs(Decimal.Parse(w_J0019_6)).ToString("000000000000"))

                Loop
            End If


        Catch ex As Exception
            ' Any failure, including a conversion error on a single row, stops the whole loop.
            ' Records appended for earlier rows stay in JISYFDW and OUTCNT. The caller receives a
            ' new exception that wraps the original, with a message starting with the method name.
            Throw New Exception("DJOY07035F03 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on every exit path. adoRs2 is still Nothing if no base row
            ' was read.
            If adoRs2 IsNot Nothing Then adoRs2.Dispose()
            If adoRs IsNot Nothing Then
                adoRs.Dispose()
            End If
        End Try

        ' This line is reached only when the loop finishes without an exception, so a normal
        ' return is always True.
        DJOY07035F03 = True

    End Function

End Class
