' Builds one fixed-layout output column per matching year and insurer row, filling the class-level
' JISYFDW array at the shared OUTCNT counter. An outer query selects the DIV 46 rows of
' JISY08KF711 that pass the year range, prefecture, KBN, optional insurer and two master-table
' checks. For each such row, a second query self-joins the same table six times to fetch the DIV
' 47 to 52 rows with the same NENDO, TCD, HCD and KBN. The outer row and the six inner rows are
' then written as groups 1 to 7 of sign-prefixed, zero-padded fields. The method either returns
' True or throws a wrapped exception. Option Strict Off is what lets reader values and strings be
' compared with 0 and assigned to Date and String variables without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 診療年月別割合格納（１，２，３号）
    ''' </summary>
    ''' <param name="g開始年度">施策更新プログラムより</param>
    ''' <param name="g終了年度">施策更新プログラムより</param>
    ''' <param name="gKBN">施策更新プログラムより</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">施策更新プログラムより</param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">施策更新プログラムより</param>
    ''' <returns>True/False</returns>
    ''' <remarks>整合性処理以降に使用</remarks>
    Public Function DJOY070111F10(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds only the outer query; it is built once, before the loop, and run once.
        Dim SQL As String                   '問合せ文字列
        ' Holds the per-row inner query; it is rebuilt from scratch for each outer row, so no text
        ' carries over between rows.
        Dim SQL2 As String = ""
        ' Stays open for the whole loop, because each inner query is issued while this reader is
        ' still being read; it is disposed in Finally.
        Dim readDr As OdbcDataReader = Nothing
        ' Holds at most one inner reader at a time; each new one replaces the previous one only
        ' after that one is disposed.
        Dim readDr2 As OdbcDataReader = Nothing

        ' Clears the buffer before the select list is appended piece by piece.
        SQL = ""
        ' The select list gives every column a tb1_ alias, which the reader lookups in the loop
        ' use by name.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        ' J0001 of the DIV 46 row becomes the 10-wide code field of group 1 and is padded as text
        ' rather than formatted as a number.
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0015 are the first five numeric fields of group 1.
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        ' J0017 is later multiplied by 100000 before formatting, unlike the other eight columns.
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        ' J0018 and J0019 close the group; J0016 is not part of any query in this method.
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"

        ' The key aliases appear a second time here; both copies come from the same column, so a
        ' lookup by either alias yields the same value.
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        ' tb1_KBN is selected only here, and the inner query depends on it to match the outer
        ' row's KBN.
        SQL = SQL & ", tb1.KBN  As tb1_KBN "
        ' The same table holds the DIV 46 outer rows and the DIV 47 to 52 rows that the inner
        ' query reads.
        SQL = SQL & " from JISY08KF711 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise the query is
        ' limited to one insurer. The year bounds and KBN are placed in quotes with each quote
        ' doubled, so a quote inside them cannot end the literal. TCD goes through Val, so "13"
        ' becomes 13 and non-numeric text becomes 0. NENDO between is inclusive at both ends. The
        ' 報告マスタ subquery must return a single value per TCD and HCD; when it finds no row, the
        ' comparison with 1 is not true and the row is dropped. HCD values 901 to 914 are excluded
        ' in both branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "  and   tb1.DIV=46" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                & " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the branch above, plus HCD equal to Val of the insurer number, so
            ' "012" is sent as 12.
            SQL = SQL & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and   tb1.DIV=46" _
                & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                & " and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        ' The result starts as False, but every failure inside Try is rethrown, so a caller only
        ' ever sees True or an exception.
        DJOY070111F10 = False

        ' The Finally block disposes both readers whether the loop completes or throws.
        Try

            ' dbj.ExecuteSql2 returns an open reader over the outer query.
            readDr = dbj.ExecuteSql2(SQL)   'SQLの実行

            ' With no outer rows, JISYFDW and OUTCNT are left unchanged and the method still
            ' returns True.
            If readDr.HasRows Then
                ' Each outer row adds exactly one new column to JISYFDW; rows are not merged or
                ' skipped inside the loop.
                While readDr.Read = True                              '対象の全データをとおる
                    ' The reader value is converted implicitly to Date; a value that cannot be
                    ' converted throws, and the exception is wrapped by the Catch below.
                    Dim wNENDO As Date = readDr("tb1_NENDO")

                    ' Reset so that this row's inner query does not carry text from the previous
                    ' row.
                    SQL2 = ""
                    ' The 54 columns are nine per table alias, in the same J0001, J0011 to J0015,
                    ' J0017 to J0019 order that the rtKMNO slots follow.
                    SQL2 = SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six aliases of one table are combined through the WHERE conditions, which
                    ' makes this an inner join.
                    SQL2 = SQL2 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' Every alias must share NENDO, TCD, HCD and KBN with t1, and t1 is pinned to
                    ' the outer row's keys, with NENDO written as yyyy/MM/dd. Because this is an
                    ' inner join, if any one of the six DIV rows is missing, no row comes back at
                    ' all, and all six groups fall back to their start values, not only the
                    ' missing one. TCD and HCD are placed unquoted, and KBN is placed in quotes as
                    ' read.
                    SQL2 = SQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " _
                        & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & readDr("tb1_TCD") _
                        & " AND t1.HCD=" & readDr("tb1_HCD") _
                        & " AND t1.KBN   = '" & readDr("tb1_KBN") & "'"
                    ' The database evaluates each sum, so t1 through t6 take DIV 47 through 52,
                    ' that is, DIV 46 plus the alias number.
                    SQL2 = SQL2 & " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"


                    ' On the first outer row readDr2 is still Nothing and nothing is disposed; on
                    ' later rows the previous inner reader is closed before it is replaced.
                    If readDr2 IsNot Nothing Then readDr2.Dispose()
                    ' A new inner reader is opened for this outer row's keys.
                    readDr2 = dbj.ExecuteSql2(SQL2)   'SQLの実行

                    ' The w1 values come from t1, the DIV 47 row, and feed group 2 of the output:
                    ' the code at index 48 and the numbers at 85 to 92.
                    Dim w1J0001 As String              '保険者負担：特定検診対象者数
                    Dim w1J0011 As String              '被保険者負担：特定検診受診者数
                    Dim w1J0012 As String              '被保険者負担：特定保健指導対象者数（積極的支援）
                    Dim w1J0013 As String              '被保険者負担：特定保健指導対象者数（動機付支援）
                    Dim w1J0014 As String              '被保険者負担：特定保健指導終了者数（積極的支援）
                    Dim w1J0015 As String              '被保険者負担：特定保健指導終了者数（動機付支援）
                    ' Unlike the other w values, each J0017 value is multiplied by 100000 before
                    ' it is formatted.
                    Dim w1J0017 As String              '保健指導に要した費用の額（国保へ請求する額）
                    Dim w1J0018 As String              '被保険者負担の実施基準該当者数
                    Dim w1J0019 As String              '被保険者負担の実施基準非該当者数
                    ' The w2 values come from t2, the DIV 48 row, and feed group 3: index 49 and
                    ' indices 93 to 100.
                    Dim w2J0001 As String              '保険者負担：特定検診対象者数
                    Dim w2J0011 As String              '被保険者負担：特定検診受診者数
                    Dim w2J0012 As String              '被保険者負担：特定保健指導対象者数（積極的支援）
                    Dim w2J0013 As String              '被保険者負担：特定保健指導対象者数（動機付支援）
                    Dim w2J0014 As String              '被保険者負担：特定保健指導終了者数（積極的支援）
                    Dim w2J0015 As String              '被保険者負担：特定保健指導終了者数（動機付支援）
                    Dim w2J0017 As String              '保健指導に要した費用の額（国保へ請求する額）
                    Dim w2J0018 As String              '被保険者負担の実施基準該当者数
                    Dim w2J0019 As String              '被保険者負担の実施基準非該当者数
                    ' The w3 values come from t3, the DIV 49 row, and feed group 4: index 50 and
                    ' indices 101 to 108.
                    Dim w3J0001 As String              '保険者負担：特定検診対象者数
                    Dim w3J0011 As String              '被保険者負担：特定検診受診者数
                    Dim w3J0012 As String              '被保険者負担：特定保健指導対象者数（積極的支援）
                    Dim w3J0013 As String              '被保険者負担：特定保健指導対象者数（動機付支援）
                    Dim w3J0014 As String              '被保険者負担：特定保健指導終了者数（積極的支援）
                    Dim w3J0015 As String              '被保険者負担：特定保健指導終了者数（動機付支援）
                    Dim w3J0017 As String              '保健指導に要した費用の額（国保へ請求する額）
                    Dim w3J0018 As String              '被保険者負担の実施基準該当者数
                    Dim w3J0019 As String              '被保険者負担の実施基準非該当者数
                    ' The w4 values come from t4, the DIV 50 row, and feed group 5: index 51 and
                    ' indices 109 to 116.
                    Dim w4J0001 As String              '保険者負担：特定検診対象者数
                    Dim w4J0011 As String              '被保険者負担：特定検診受診者数
                    Dim w4J0012 As String              '被保険者負担：特定保健指導対象者数（積極的支援）
                    Dim w4J0013 As String              '被保険者負担：特定保健指導対象者数（動機付支援）
                    Dim w4J0014 As String              '被保険者負担：特定保健指導終了者数（積極的支援）
                    Dim w4J0015 As String              '被保険者負担：特定保健指導終了者数（動機付支援）
                    Dim w4J0017 As String              '保健指導に要した費用の額（国保へ請求する額）
                    Dim w4J0018 As String              '被保険者負担の実施基準該当者数
                    Dim w4J0019 As String              '被保険者負担の実施基準非該当者数
                    ' The w5 values come from t5, the DIV 51 row, and feed group 6: index 52 and
                    ' indices 117 to 124.
                    Dim w5J0001 As String              '保険者負担：特定検診対象者数
                    Dim w5J0011 As String              '被保険者負担：特定検診受診者数
                    Dim w5J0012 As String              '被保険者負担：特定保健指導対象者数（積極的支援）
                    Dim w5J0013 As String              '被保険者負担：特定保健指導対象者数（動機付支援）
                    Dim w5J0014 As String              '被保険者負担：特定保健指導終了者数（積極的支援）
                    Dim w5J0015 As String              '被保険者負担：特定保健指導終了者数（動機付支援）
                    Dim w5J0017 As String              '保健指導に要した費用の額（国保へ請求する額）
                    Dim w5J0018 As String              '被保険者負担の実施基準該当者数
                    Dim w5J0019 As String              '被保険者負担の実施基準非該当者数
                    ' The w6 values come from t6, the DIV 52 row, and feed group 7: index 53 and
                    ' indices 125 to 132.
                    Dim w6J0001 As String              '保険者負担：特定検診対象者数
                    Dim w6J0011 As String              '被保険者負担：特定検診受診者数
                    Dim w6J0012 As String              '被保険者負担：特定保健指導対象者数（積極的支援）
                    Dim w6J0013 As String              '被保険者負担：特定保健指導対象者数（動機付支援）
                    Dim w6J0014 As String              '被保険者負担：特定保健指導終了者数（積極的支援）
                    Dim w6J0015 As String              '被保険者負担：特定保健指導終了者数（動機付支援）
                    Dim w6J0017 As String              '保健指導に要した費用の額（国保へ請求する額）
                    Dim w6J0018 As String              '被保険者負担の実施基準該当者数
                    Dim w6J0019 As String              '被保険者負担の実施基準非該当者数

                    ' The slot is (n-1)*9 plus the column's position in that order, counting from
                    ' 0. For example, t3_J0014 lands in 2*9+4 = 22. The indices used below and the
                    ' ones read into w1 to w6 must keep this formula. Slot 54 is never filled, and
                    ' a NULL column leaves its slot at its start value ("0" for the amounts).
                    Dim rtKMNO(54) As String     'データ t1～t6 ごとに J0001,J0011,J0012,J0013,J0014,J0015,J0017,J0018,J0019 の順
                    ' The array is declared inside the loop, so each outer row starts fresh. This
                    ' list covers every slot except offsets 0 (J0001) and 6 (J0017) of each group
                    ' of nine, so slots such as 0, 6, 9 and 15 stay Nothing until a non-NULL value
                    ' is read into them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        ' "0" is a string, matching the String slots that later pass through
                        ' Decimal.Parse.
                        rtKMNO(k) = "0"
                    Next

                    ' With no row, every amount slot stays "0" and is written as zero.
                    If readDr2.HasRows AndAlso readDr2.Read() Then
                        ' Only the first inner row is read; if the join returned more than one
                        ' row, the rest would be ignored. Each non-NULL value is converted to
                        ' String on assignment, so the number 12 is stored as "12".
                        If Not IsDBNull(readDr2("t1_J0001")) Then : rtKMNO(0) = readDr2("t1_J0001") : End If
                        If Not IsDBNull(readDr2("t1_J0011")) Then : rtKMNO(1) = readDr2("t1_J0011") : End If
                        If Not IsDBNull(readDr2("t1_J0012")) Then : rtKMNO(2) = readDr2("t1_J0012") : End If
                        If Not IsDBNull(readDr2("t1_J0013")) Then : rtKMNO(3) = readDr2("t1_J0013") : End If
                        If Not IsDBNull(readDr2("t1_J0014")) Then : rtKMNO(4) = readDr2("t1_J0014") : End If
                        If Not IsDBNull(readDr2("t1_J0015")) Then : rtKMNO(5) = readDr2("t1_J0015") : End If
                        ' This is slot 6, one of the slots not preset to "0", so a NULL here
                        ' leaves it Nothing.
                        If Not IsDBNull(readDr2("t1_J0017")) Then : rtKMNO(6) = readDr2("t1_J0017") : End If
                        If Not IsDBNull(readDr2("t1_J0018")) Then : rtKMNO(7) = readDr2("t1_J0018") : End If
                        If Not IsDBNull(readDr2("t1_J0019")) Then : rtKMNO(8) = readDr2("t1_J0019") : End If

                        ' The t2 values start at slot 9, that is, (2-1)*9 plus the column's
                        ' position.
                        If Not IsDBNull(readDr2("t2_J0001")) Then : rtKMNO(9) = readDr2("t2_J0001") : End If
                        If Not IsDBNull(readDr2("t2_J0011")) Then : rtKMNO(10) = readDr2("t2_J0011") : End If
                        If Not IsDBNull(readDr2("t2_J0012")) Then : rtKMNO(11) = readDr2("t2_J0012") : End If
                        If Not IsDBNull(readDr2("t2_J0013")) Then : rtKMNO(12) = readDr2("t2_J0013") : End If
                        If Not IsDBNull(readDr2("t2_J0014")) Then : rtKMNO(13) = readDr2("t2_J0014") : End If
                        If Not IsDBNull(readDr2("t2_J0015")) Then : rtKMNO(14) = readDr2("t2_J0015") : End If
                        If Not IsDBNull(readDr2("t2_J0017")) Then : rtKMNO(15) = readDr2("t2_J0017") : End If
                        If Not IsDBNull(readDr2("t2_J0018")) Then : rtKMNO(16) = readDr2("t2_J0018") : End If
                        If Not IsDBNull(readDr2("t2_J0019")) Then : rtKMNO(17) = readDr2("t2_J0019") : End If

                        ' The t3 values start at slot 18; for example, t3_J0019 lands in 18+8 =
                        ' 26.
                        If Not IsDBNull(readDr2("t3_J0001")) Then : rtKMNO(18) = readDr2("t3_J0001") : End If
                        If Not IsDBNull(readDr2("t3_J0011")) Then : rtKMNO(19) = readDr2("t3_J0011") : End If
                        If Not IsDBNull(readDr2("t3_J0012")) Then : rtKMNO(20) = readDr2("t3_J0012") : End If
                        If Not IsDBNull(readDr2("t3_J0013")) Then : rtKMNO(21) = readDr2("t3_J0013") : End If
                        If Not IsDBNull(readDr2("t3_J0014")) Then : rtKMNO(22) = readDr2("t3_J0014") : End If
                        If Not IsDBNull(readDr2("t3_J0015")) Then : rtKMNO(23) = readDr2("t3_J0015") : End If
                        If Not IsDBNull(readDr2("t3_J0017")) Then : rtKMNO(24) = readDr2("t3_J0017") : End If
                        If Not IsDBNull(readDr2("t3_J0018")) Then : rtKMNO(25) = readDr2("t3_J0018") : End If
                        If Not IsDBNull(readDr2("t3_J0019")) Then : rtKMNO(26) = readDr2("t3_J0019") : End If

                        ' The t4 values start at slot 27; for example, t4_J0017 lands in 27+6 =
                        ' 33.
                        If Not IsDBNull(readDr2("t4_J0001")) Then : rtKMNO(27) = readDr2("t4_J0001") : End If
                        If Not IsDBNull(readDr2("t4_J0011")) Then : rtKMNO(28) = readDr2("t4_J0011") : End If
                        If Not IsDBNull(readDr2("t4_J0012")) Then : rtKMNO(29) = readDr2("t4_J0012") : End If
                        If Not IsDBNull(readDr2("t4_J0013")) Then : rtKMNO(30) = readDr2("t4_J0013") : End If
                        If Not IsDBNull(readDr2("t4_J0014")) Then : rtKMNO(31) = readDr2("t4_J0014") : End If
                        If Not IsDBNull(readDr2("t4_J0015")) Then : rtKMNO(32) = readDr2("t4_J0015") : End If
                        If Not IsDBNull(readDr2("t4_J0017")) Then : rtKMNO(33) = readDr2("t4_J0017") : End If
                        If Not IsDBNull(readDr2("t4_J0018")) Then : rtKMNO(34) = readDr2("t4_J0018") : End If
                        If Not IsDBNull(readDr2("t4_J0019")) Then : rtKMNO(35) = readDr2("t4_J0019") : End If

                        ' The t5 values start at slot 36; for example, t5_J0013 lands in 36+3 =
                        ' 39.
                        If Not IsDBNull(readDr2("t5_J0001")) Then : rtKMNO(36) = readDr2("t5_J0001") : End If
                        If Not IsDBNull(readDr2("t5_J0011")) Then : rtKMNO(37) = readDr2("t5_J0011") : End If
                        If Not IsDBNull(readDr2("t5_J0012")) Then : rtKMNO(38) = readDr2("t5_J0012") : End If
                        If Not IsDBNull(readDr2("t5_J0013")) Then : rtKMNO(39) = readDr2("t5_J0013") : End If
                        If Not IsDBNull(readDr2("t5_J0014")) Then : rtKMNO(40) = readDr2("t5_J0014") : End If
                        If Not IsDBNull(readDr2("t5_J0015")) Then : rtKMNO(41) = readDr2("t5_J0015") : End If
                        If Not IsDBNull(readDr2("t5_J0017")) Then : rtKMNO(42) = readDr2("t5_J0017") : End If
                        If Not IsDBNull(readDr2("t5_J0018")) Then : rtKMNO(43) = readDr2("t5_J0018") : End If
                        If Not IsDBNull(readDr2("t5_J0019")) Then : rtKMNO(44) = readDr2("t5_J0019") : End If

                        ' The t6 values start at slot 45 and end at 53, so slot 54 is never used.
                        If Not IsDBNull(readDr2("t6_J0001")) Then : rtKMNO(45) = readDr2("t6_J0001") : End If
                        If Not IsDBNull(readDr2("t6_J0011")) Then : rtKMNO(46) = readDr2("t6_J0011") : End If
                        If Not IsDBNull(readDr2("t6_J0012")) Then : rtKMNO(47) = readDr2("t6_J0012") : End If
                        If Not IsDBNull(readDr2("t6_J0013")) Then : rtKMNO(48) = readDr2("t6_J0013") : End If
                        If Not IsDBNull(readDr2("t6_J0014")) Then : rtKMNO(49) = readDr2("t6_J0014") : End If
                        If Not IsDBNull(readDr2("t6_J0015")) Then : rtKMNO(50) = readDr2("t6_J0015") : End If
                        If Not IsDBNull(readDr2("t6_J0017")) Then : rtKMNO(51) = readDr2("t6_J0017") : End If
                        If Not IsDBNull(readDr2("t6_J0018")) Then : rtKMNO(52) = readDr2("t6_J0018") : End If
                        If Not IsDBNull(readDr2("t6_J0019")) Then : rtKMNO(53) = readDr2("t6_J0019") : End If

                    End If

                    'J0001
                    w1J0001 = rtKMNO(0)                    '保険者負担：特定検診対象者数
                    ' The J0001 codes are taken every nine slots, 0, 9, 18, 27, 36 and 45, one per
                    ' alias t1 to t6.
                    w2J0001 = rtKMNO(9)                    '保険者負担：特定検診対象者数
                    w3J0001 = rtKMNO(18)                    '保険者負担：特定検診対象者数
                    w4J0001 = rtKMNO(27)                    '保険者負担：特定検診対象者数
                    w5J0001 = rtKMNO(36)                    '保険者負担：特定検診対象者数
                    w6J0001 = rtKMNO(45)                    '保険者負担：特定検診対象者数

                    'J0011
                    w1J0011 = rtKMNO(1)
                    ' J0011 sits at offset 1 of each group: 1, 10, 19, 28, 37, 46.
                    w2J0011 = rtKMNO(10)
                    w3J0011 = rtKMNO(19)
                    w4J0011 = rtKMNO(28)
                    w5J0011 = rtKMNO(37)
                    w6J0011 = rtKMNO(46)

                    'J0012
                    w1J0012 = rtKMNO(2)
                    ' J0012 sits at offset 2: 2, 11, 20, 29, 38, 47.
                    w2J0012 = rtKMNO(11)
                    w3J0012 = rtKMNO(20)
                    w4J0012 = rtKMNO(29)
                    w5J0012 = rtKMNO(38)
                    w6J0012 = rtKMNO(47)

                    'J0013
                    w1J0013 = rtKMNO(3)
                    ' J0013 sits at offset 3: 3, 12, 21, 30, 39, 48.
                    w2J0013 = rtKMNO(12)
                    w3J0013 = rtKMNO(21)
                    w4J0013 = rtKMNO(30)
                    w5J0013 = rtKMNO(39)
                    w6J0013 = rtKMNO(48)

                    'J0014
                    w1J0014 = rtKMNO(4)
                    ' J0014 sits at offset 4: 4, 13, 22, 31, 40, 49.
                    w2J0014 = rtKMNO(13)
                    w3J0014 = rtKMNO(22)
                    w4J0014 = rtKMNO(31)
                    w5J0014 = rtKMNO(40)
                    w6J0014 = rtKMNO(49)

                    'J0015
                    w1J0015 = rtKMNO(5)
                    ' J0015 sits at offset 5: 5, 14, 23, 32, 41, 50.
                    w2J0015 = rtKMNO(14)
                    w3J0015 = rtKMNO(23)
                    w4J0015 = rtKMNO(32)
                    w5J0015 = rtKMNO(41)
                    w6J0015 = rtKMNO(50)

                    'J0017
                    w1J0017 = rtKMNO(6)
                    ' J0017 sits at offset 6: 6, 15, 24, 33, 42, 51; these are the slots that can
                    ' still be Nothing.
                    w2J0017 = rtKMNO(15)
                    w3J0017 = rtKMNO(24)
                    w4J0017 = rtKMNO(33)
                    w5J0017 = rtKMNO(42)
                    w6J0017 = rtKMNO(51)

                    'J0018
                    w1J0018 = rtKMNO(7)
                    ' J0018 sits at offset 7: 7, 16, 25, 34, 43, 52.
                    w2J0018 = rtKMNO(16)
                    w3J0018 = rtKMNO(25)
                    w4J0018 = rtKMNO(34)
                    w5J0018 = rtKMNO(43)
                    w6J0018 = rtKMNO(52)

                    'J0019
                    w1J0019 = rtKMNO(8)
                    ' J0019 sits at offset 8: 8, 17, 26, 35, 44, 53.
                    w2J0019 = rtKMNO(17)
                    w3J0019 = rtKMNO(26)
                    w4J0019 = rtKMNO(35)
                    w5J0019 = rtKMNO(44)
                    w6J0019 = rtKMNO(53)

                    ' OUTCNT is shared class state. It is incremented before the resize, so this
                    ' row's fields all go at the new OUTCNT value. If a later line throws, the
                    ' counter has already moved and the column stays partly filled.
                    OUTCNT += 1
                    ' Preserve may only change the last dimension, so every column keeps fields 0
                    ' to 200 while the previous columns are copied over. Fields this method does
                    ' not write stay at the array's default for the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is read again, this time through DateTime.Parse of its string form,
                    ' and "yy" keeps the last two digits of the year, so a year ending in 05 gives
                    ' "05".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(readDr("tb1_NENDO")).ToString("yy")         'データ(年度)
                    ' Val then "00" pads to two digits, so 7 becomes "07"; a three-digit value is
                    ' kept whole.
                    JISYFDW(1, OUTCNT) = Val(readDr("tb1_TCD")).ToString("00")    'データ(都道府県番号)
                    ' "000" pads to three digits, so 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(readDr("tb1_HCD")).ToString("000")                       'データ(保険者番号)
                    ' Every row written by this method uses record kind "10".
                    JISYFDW(3, OUTCNT) = "10"       'データ(レコード区分)
                    ' The date is taken when each row is written, in yyMMdd form.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") 'データ(出力日付)()
                    ' Refer2 looks up the DIV column of 保険者マスタ using a condition built from this
                    ' row's HCD and TCD. Val turns non-numeric text into 0, and the "0" format
                    ' rounds to a whole number, so 2.6 becomes "3".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & readDr("tb1_HCD") & " and TCD=" & readDr("tb1_TCD"))).ToString("0")  'データ（【報告】（突合）報告は対象にする）()予備

                    'データ(予備)
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' From here on, group k (1 to 7) writes its code at index 46+k and its eight
                    ' numeric fields at 77+8*(k-1) through 84+8*(k-1). Group 1 reads tb1 directly,
                    ' and groups 2 to 7 read w1 to w6. For example, group 3 uses w2, index 49 and
                    ' indices 93 to 100. The code is padded on the right with spaces until LenB
                    ' reaches 10, so a value with LenB 8 gains two spaces, and a value of 10 or
                    ' more is kept as it is. Each numeric field is a sign character followed by
                    ' twelve zero-padded digits: 1234 becomes "0000000001234" and -56 becomes
                    ' "-000000000056". A value with more than twelve integer digits is not cut, so
                    ' the field gets wider. The format also rounds away any fraction. J0017 is
                    ' multiplied by 100000 first, so 1.5 is written as "0000000150000". The tb1
                    ' values are not checked for DBNull here, unlike t1 to t6. A slot that holds
                    ' non-numeric text makes its numeric line throw.
                    JISYFDW(47, OUTCNT) = If(LenB(readDr("tb1_J0001")) < 10, readDr("tb1_J0001") & New String(" ", 10 - LenB(readDr("tb1_J0001"))), readDr("tb1_J0001")) 'データ（対象集団コード（8桁）+チェックデジット（2桁））

                    'データ(１号（市町村国保）：特定健診対象者数（男性）)
                    JISYFDW(77, OUTCNT) = If(readDr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(readDr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readDr("tb1_J0011"))).ToString("000000000000"))
                    'データ(１号（市町村国保）：特定健診対象者数（女性）)
                    JISYFDW(78, OUTCNT) = If(readDr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(readDr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readDr("tb1_J0012"))).ToString("000000000000"))

                    'データ(１号（市町村国保）：特定健診受診者数（男性）)
                    JISYFDW(79, OUTCNT) = If(readDr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(readDr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readDr("tb1_J0013"))).ToString("000000000000"))
                    'データ(１号（市町村国保）：特定健診受診者数（女性）)
                    JISYFDW(80, OUTCNT) = If(readDr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(readDr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readDr("tb1_J0014"))).ToString("000000000000"))

                    'データ(１号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(81, OUTCNT) = If(readDr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(readDr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readDr("tb1_J0015"))).ToString("000000000000"))

                    'データ(１号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(82, OUTCNT) = If(readDr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(readDr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readDr("tb1_J0017") * 100000)).ToString("000000000000"))

                    'データ(１号（市町村国保）：特定保健指導終了者数)
                    JISYFDW(83, OUTCNT) = If(readDr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(readDr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readDr("tb1_J0018"))).ToString("000000000000"))

                    'データ(１号（市町村国保）：特定保健指導単価)
                    JISYFDW(84, OUTCNT) = If(readDr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(readDr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(readDr("tb1_J0019"))).ToString("000000000000"))


                    '２号
                    JISYFDW(48, OUTCNT) = If(LenB(w1J0001) < 10, w1J0001 & New String(" ", 10 - LenB(w1J0001)), w1J0001) 'データ（対象集団コード（8桁）+チェックデジット（2桁））

                    'データ(２号（市町村国保）：特定健診対象者数（男性）)
                    JISYFDW(85, OUTCNT) = If(w1J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1J0011)).ToString("000000000000"))
                    'データ(２号（市町村国保）：特定健診対象者数（女性）)
                    JISYFDW(86, OUTCNT) = If(w1J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1J0012)).ToString("000000000000"))

                    'データ(２号（市町村国保）：特定健診受診者数（男性）)
                    JISYFDW(87, OUTCNT) = If(w1J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1J0013)).ToString("000000000000"))
                    'データ(２号（市町村国保）：特定健診受診者数（女性）)
                    JISYFDW(88, OUTCNT) = If(w1J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1J0014)).ToString("000000000000"))

                    'データ(２号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(89, OUTCNT) = If(w1J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1J0015)).ToString("000000000000"))

                    'データ(２号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(90, OUTCNT) = If(w1J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1J0017 * 100000)).ToString("000000000000"))

                    'データ(２号（市町村国保）：特定保健指導終了者数)
                    JISYFDW(91, OUTCNT) = If(w1J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1J0018)).ToString("000000000000"))

                    'データ(２号（市町村国保）：特定保健指導単価)
                    JISYFDW(92, OUTCNT) = If(w1J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w1J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w1J0019)).ToString("000000000000"))

                    '３号
                    JISYFDW(49, OUTCNT) = If(LenB(w2J0001) < 10, w2J0001 & New String(" ", 10 - LenB(w2J0001)), w2J0001) 'データ（対象集団コード（8桁）+チェックデジット（2桁））

                    'データ(３号（市町村国保）：特定健診対象者数（男性）)
                    JISYFDW(93, OUTCNT) = If(w2J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2J0011)).ToString("000000000000"))
                    'データ(３号（市町村国保）：特定健診対象者数（女性）)
                    JISYFDW(94, OUTCNT) = If(w2J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2J0012)).ToString("000000000000"))

                    'データ(３号（市町村国保）：特定健診受診者数（男性）)
                    JISYFDW(95, OUTCNT) = If(w2J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2J0013)).ToString("000000000000"))
                    'データ(３号（市町村国保）：特定健診受診者数（女性）)
                    JISYFDW(96, OUTCNT) = If(w2J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2J0014)).ToString("000000000000"))

                    'データ(３号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(97, OUTCNT) = If(w2J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2J0015)).ToString("000000000000"))

                    'データ(３号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(98, OUTCNT) = If(w2J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2J0017 * 100000)).ToString("000000000000"))

                    'データ(３号（市町村国保）：特定保健指導終了者数)
                    JISYFDW(99, OUTCNT) = If(w2J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2J0018)).ToString("000000000000"))

                    'データ(３号（市町村国保）：特定保健指導単価)
                    JISYFDW(100, OUTCNT) = If(w2J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w2J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w2J0019)).ToString("000000000000"))

                    '４号
                    JISYFDW(50, OUTCNT) = If(LenB(w3J0001) < 10, w3J0001 & New String(" ", 10 - LenB(w3J0001)), w3J0001) 'データ（対象集団コード（8桁）+チェックデジット（2桁））

                    'データ(４号（市町村国保）：特定健診対象者数（男性）)
                    JISYFDW(101, OUTCNT) = If(w3J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w3J0011)).ToString("000000000000"))
                    'データ(４号（市町村国保）：特定健診対象者数（女性）)
                    JISYFDW(102, OUTCNT) = If(w3J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w3J0012)).ToString("000000000000"))

                    'データ(４号（市町村国保）：特定健診受診者数（男性）)
                    JISYFDW(103, OUTCNT) = If(w3J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w3J0013)).ToString("000000000000"))
                    'データ(４号（市町村国保）：特定健診受診者数（女性）)
                    JISYFDW(104, OUTCNT) = If(w3J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w3J0014)).ToString("000000000000"))

                    'データ(４号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(105, OUTCNT) = If(w3J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w3J0015)).ToString("000000000000"))

                    'データ(４号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(106, OUTCNT) = If(w3J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w3J0017 * 100000)).ToString("000000000000"))

                    'データ(４号（市町村国保）：特定保健指導終了者数)
                    JISYFDW(107, OUTCNT) = If(w3J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w3J0018)).ToString("000000000000"))

                    'データ(４号（市町村国保）：特定保健指導単価)
                    JISYFDW(108, OUTCNT) = If(w3J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w3J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w3J0019)).ToString("000000000000"))

                    '５号
                    JISYFDW(51, OUTCNT) = If(LenB(w4J0001) < 10, w4J0001 & New String(" ", 10 - LenB(w4J0001)), w4J0001) 'データ（対象集団コード（8桁）+チェックデジット（2桁））

                    'データ(５号（市町村国保）：特定健診対象者数（男性）)
                    JISYFDW(109, OUTCNT) = If(w4J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w4J0011)).ToString("000000000000"))
                    'データ(５号（市町村国保）：特定健診対象者数（女性）)
                    JISYFDW(110, OUTCNT) = If(w4J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w4J0012)).ToString("000000000000"))

                    'データ(５号（市町村国保）：特定健診受診者数（男性）)
                    JISYFDW(111, OUTCNT) = If(w4J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w4J0013)).ToString("000000000000"))
                    'データ(５号（市町村国保）：特定健診受診者数（女性）)
                    JISYFDW(112, OUTCNT) = If(w4J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w4J0014)).ToString("000000000000"))

                    'データ(５号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(113, OUTCNT) = If(w4J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w4J0015)).ToString("000000000000"))

                    'データ(５号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(114, OUTCNT) = If(w4J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w4J0017 * 100000)).ToString("000000000000"))

                    'データ(５号（市町村国保）：特定保健指導終了者数)
                    JISYFDW(115, OUTCNT) = If(w4J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w4J0018)).ToString("000000000000"))

                    'データ(５号（市町村国保）：特定保健指導単価)
                    JISYFDW(116, OUTCNT) = If(w4J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w4J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w4J0019)).ToString("000000000000"))

                    '６号
                    JISYFDW(52, OUTCNT) = If(LenB(w5J0001) < 10, w5J0001 & New String(" ", 10 - LenB(w5J0001)), w5J0001) 'データ（対象集団コード（8桁）+チェックデジット（2桁））

                    'データ(６号（市町村国保）：特定健診対象者数（男性）)
                    JISYFDW(117, OUTCNT) = If(w5J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5J0011)).ToString("000000000000"))
                    'データ(６号（市町村国保）：特定健診対象者数（女性）)
                    JISYFDW(118, OUTCNT) = If(w5J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5J0012)).ToString("000000000000"))

                    'データ(６号（市町村国保）：特定健診受診者数（男性）)
                    JISYFDW(119, OUTCNT) = If(w5J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5J0013)).ToString("000000000000"))
                    'データ(６号（市町村国保）：特定健診受診者数（女性）)
                    JISYFDW(120, OUTCNT) = If(w5J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5J0014)).ToString("000000000000"))

                    'データ(６号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(121, OUTCNT) = If(w5J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5J0015)).ToString("000000000000"))

                    'データ(６号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(122, OUTCNT) = If(w5J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5J0017 * 100000)).ToString("000000000000"))

                    'データ(６号（市町村国保）：特定保健指導終了者数)
                    JISYFDW(123, OUTCNT) = If(w5J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5J0018)).ToString("000000000000"))

                    'データ(６号（市町村国保）：特定保健指導単価)
                    JISYFDW(124, OUTCNT) = If(w5J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w5J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w5J0019)).ToString("000000000000"))

                    '７号
                    JISYFDW(53, OUTCNT) = If(LenB(w6J0001) < 10, w6J0001 & New String(" ", 10 - LenB(w6J0001)), w6J0001) 'データ（対象集団コード（8桁）+チェックデジット（2桁））

                    'データ(７号（市町村国保）：特定健診対象者数（男性）)
                    JISYFDW(125, OUTCNT) = If(w6J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6J0011)).ToString("000000000000"))
                    'データ(７号（市町村国保）：特定健診対象者数（女性）)
                    JISYFDW(126, OUTCNT) = If(w6J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6J0012)).ToString("000000000000"))

                    'データ(７号（市町村国保）：特定健診受診者数（男性）)
                    JISYFDW(127, OUTCNT) = If(w6J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6J0013)).ToString("000000000000"))
                    'データ(７号（市町村国保）：特定健診受診者数（女性）)
                    JISYFDW(128, OUTCNT) = If(w6J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6J0014)).ToString("000000000000"))

                    'データ(７号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(129, OUTCNT) = If(w6J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6J0015)).ToString("000000000000"))

                    'データ(７号（市町村国保）：特定保健指導対象者数)
                    JISYFDW(130, OUTCNT) = If(w6J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6J0017 * 100000)).ToString("000000000000"))

                    'データ(７号（市町村国保）：特定保健指導終了者数)
                    JISYFDW(131, OUTCNT) = If(w6J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6J0018)).ToString("000000000000"))

                    'データ(７号（市町村国保）：特定保健指導単価)
                    JISYFDW(132, OUTCNT) = If(w6J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w6J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w6J0019)).ToString("000000000000"))

                End While
            End If

        Catch e As Exception            '失敗したとき
            ' This catches failures from both queries and from every formatting line. The message
            ' is prefixed with the method name and a space, and the original exception is kept as
            ' the inner exception. Any column already written, and the incremented OUTCNT, remain
            ' in place.
            Throw New Exception("DJOY070111F10 " & e.Message, e)
        Finally
            ' The inner reader is disposed first, then the outer one; this runs on both success
            ' and failure.
            If readDr2 IsNot Nothing Then readDr2.Dispose()
            If readDr IsNot Nothing Then readDr.Dispose()
        End Try

        ' This is reached only when no exception occurred, including when the outer query returned
        ' no rows.
        DJOY070111F10 = True

    End Function

End Class
