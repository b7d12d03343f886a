' Builds fixed-layout output records from table JISY08F11A for a year range and a prefecture,
' optionally narrowed to one insurer. An outer query picks the division 53 summary rows that pass
' the master-table checks. For each summary row, an inner query self-joins the same year,
' prefecture and insurer across divisions 54 to 59, and the nine columns of each division are
' copied into a 54-slot buffer. Each summary row then appends one record to the shared array
' JISYFDW at the index given by the shared counter OUTCNT, so where output starts depends on the
' value OUTCNT holds before the call. Option Strict Off matters here because the sign tests
' compare reader values and strings with numbers through late binding.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Math
Imports Ini.NET

Partial Public Class FPDCLASSjH30
    '========================================================================================
    'MODULE_NAME="作成種類検索後処理Ｆ１１>ヘッダ＞サブルーチン"
    'DJOY07015F11-保険者．結合(DATE-MADE)
    '*)制限項目無し

#Region "サブルーチン 結合('結合'日付，施術年月)...Ｆ11>ヘッダ"

    '-サブルーチン------------------------------------------------------------------------------------------------
    '   関数名   :DJOY07015F11(g開始年度, g終了年度, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
    '   機能     :請求年と施術年月でレセプトRef整合を求める
    '   返り     :函数値           TRUE ｜ FALSE 
    '              g開始年度       DATE
    '              g終了年度       施術年月
    '              gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ    都道府県番号
    '              gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ     保険者番号
    '   備考     :なし
    '-------------------------------------------------------------------------------------------------------------
    Function DJOY07015F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The outer reader over the summary rows. It is declared before Try so the Finally block
        ' can dispose it whatever happens inside.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        ' The inner reader for the current summary row's division join. It is replaced once per
        ' outer row, and the last one is disposed in Finally.
        Dim rs2 As System.Data.Odbc.OdbcDataReader = Nothing
        ' The outer SQL is built once, while SqlSTRING2 is rebuilt from empty for every outer row.
        Dim SqlSTRING As String = ""
        Dim SqlSTRING2 As String = ""

        'MODULE_NAME="作成種類検索後処理Ｆ11>ヘッダ＞サブルーチン"
        'DJOY07015F11-保険者．結合(DATE-MADE)
        '*)制限項目無し
        SqlSTRING = "Select "
        ' The aliases chosen here are the names the loop reads back through rs. Renaming one means
        ' changing the matching rs(...) lookup too.
        SqlSTRING += " tb1.NENDO As tb1_NENDO"
        ' TCD and HCD read back from this row drive the inner query and fields 1, 2 and 5 of the
        ' record.
        SqlSTRING += ", tb1.TCD As tb1_TCD"
        SqlSTRING += ", tb1.HCD As tb1_HCD"
        ' J0001 is handled as text and padded into field 47. The eight columns after it are
        ' handled as signed amounts for fields 77 to 84.
        SqlSTRING += ", tb1.J0001 As tb1_J0001"
        SqlSTRING += ", tb1.J0011 As tb1_J0011"
        SqlSTRING += ", tb1.J0012 As tb1_J0012"
        SqlSTRING += ", tb1.J0013 As tb1_J0013"
        SqlSTRING += ", tb1.J0014 As tb1_J0014"
        SqlSTRING += ", tb1.J0015 As tb1_J0015"
        ' J0017 is the only summary amount that is multiplied by 100000 before formatting.
        SqlSTRING += ", tb1.J0017 As tb1_J0017"
        SqlSTRING += ", tb1.J0018 As tb1_J0018"
        SqlSTRING += ", tb1.J0019 As tb1_J0019"
        SqlSTRING += ", tb1.NENDO  As tb1_NENDO "
        SqlSTRING += ", tb1.TCD  As tb1_TCD "
        SqlSTRING += ", tb1.HCD  As tb1_HCD "
        ' All rows come from this one table. The DIV column separates the summary row (53) from
        ' the division rows read by the inner query.
        SqlSTRING += " from JISY08F11A As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture. Otherwise
        ' only that insurer is selected, and both branches apply the same remaining filters.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' NENDO is compared as quoted text, so both bounds are inclusive and must use the
            ' column's stored form.
            SqlSTRING = SqlSTRING & " where " & _
                              " tb1.NENDO between '" & ToSqlText(g開始年度) & "' and '" & ToSqlText(g終了年度) & "' " & _
                              "  and   tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                              "  and   tb1.DIV=53" & _
                              " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE " & _
                              "HCD =  tb1.HCD" & _
                              " and TCD=tb1.TCD) " & _
                              " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                              " and   HCD=tb1.HCD)=1" & _
                              " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Both branches require DIV 53, a row in 保険者マスタ with the same HCD and TCD, a 報告マスタ row
            ' for that pair whose J_FPD equals 1, and an HCD outside 901 to 914. With no 報告マスタ row
            ' the subquery yields NULL, the comparison with 1 is not true, and that insurer is
            ' dropped. In this branch HCD is compared as a number through ToSqlNumber, so "005"
            ' and "5" both give HCD=5.
            SqlSTRING = SqlSTRING & " where " & _
                              " tb1.NENDO between '" & ToSqlText(g開始年度) & "' and '" & ToSqlText(g終了年度) & "' " & _
                              "  and   tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                              "   and   tb1.HCD=" & ToSqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
                              "   and   tb1.DIV=53" & _
                              " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE " & _
                              "HCD =  tb1.HCD" & _
                              " and TCD=tb1.TCD) " & _
                              " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                              " and   HCD=tb1.HCD)=1" & _
                              " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If


        ' Set first so the function reports False if control ever leaves before the final
        ' assignment.
        DJOY07015F11 = False
        ' Both queries and all formatting run inside this block. A failure on one row ends the
        ' whole loop, but records appended for earlier rows stay in JISYFDW. The failing row may
        ' already have raised OUTCNT and filled part of its record.
        Try
            ' Runs the outer query through dbj.ExecuteSql2. The reader is walked forward once.
            rs = dbj.ExecuteSql2(SqlSTRING)
            ' With no matching rows nothing is appended and the function still returns True.
            If rs.HasRows Then
                ' Each summary row produces exactly one output record, even when the inner join
                ' finds nothing and every division slot keeps its pre-filled value.
                Do Until rs.Read = False
                    ' The year value is read as a Date and later rewritten as yyyy/MM/dd to match
                    ' t1.NENDO. In a custom format the "/" is the current culture's date
                    ' separator.
                    Dim wkTaisyo_Nengetu2 As Date = CType(rs("tb1_NENDO"), Date)
                    ' Cleared for each row so no text from the previous row's query carries over.
                    SqlSTRING2 = ""
                    ' Every division table lists the same nine columns in the same order: J0001,
                    ' J0011 to J0015, then J0017 to J0019. The slot arithmetic further down
                    ' depends on that order.
                    SqlSTRING2 = SqlSTRING2 & "SELECT " & _
                                                      "t1.J0001 As t1_J0001," & _
                                                      "t1.J0011 As t1_J0011," & _
                                                      "t1.J0012 As t1_J0012," & _
                                                      "t1.J0013 As t1_J0013," & _
                                                      "t1.J0014 As t1_J0014," & _
                                                      "t1.J0015 As t1_J0015," & _
                                                      "t1.J0017 As t1_J0017," & _
                                                      "t1.J0018 As t1_J0018," & _
                                                      "t1.J0019 As t1_J0019," & _
                                                      "t2.J0001 As t2_J0001," & _
                                                      "t2.J0011 As t2_J0011," & _
                                                      "t2.J0012 As t2_J0012," & _
                                                      "t2.J0013 As t2_J0013," & _
                                                      "t2.J0014 As t2_J0014," & _
                                                      "t2.J0015 As t2_J0015," & _
                                                      "t2.J0017 As t2_J0017," & _
                                                      "t2.J0018 As t2_J0018," & _
                                                      "t2.J0019 As t2_J0019," & _
                                                      "t3.J0001 As t3_J0001," & _
                                                      "t3.J0011 As t3_J0011," & _
                                                      "t3.J0012 As t3_J0012," & _
                                                      "t3.J0013 As t3_J0013," & _
                                                      "t3.J0014 As t3_J0014," & _
                                                      "t3.J0015 As t3_J0015," & _
                                                      "t3.J0017 As t3_J0017," & _
                                                      "t3.J0018 As t3_J0018," & _
                                                      "t3.J0019 As t3_J0019," & _
                                                      "t4.J0001 As t4_J0001," & _
                                                      "t4.J0011 As t4_J0011," & _
                                                      "t4.J0012 As t4_J0012," & _
                                                      "t4.J0013 As t4_J0013," & _
                                                      "t4.J0014 As t4_J0014," & _
                                                      "t4.J0015 As t4_J0015," & _
                                                      "t4.J0017 As t4_J0017," & _
                                                      "t4.J0018 As t4_J0018," & _
                                                      "t4.J0019 As t4_J0019," & _
                                                      "t5.J0001 As t5_J0001," & _
                                                      "t5.J0011 As t5_J0011," & _
                                                      "t5.J0012 As t5_J0012," & _
                                                      "t5.J0013 As t5_J0013," & _
                                                      "t5.J0014 As t5_J0014," & _
                                                      "t5.J0015 As t5_J0015," & _
                                                      "t5.J0017 As t5_J0017," & _
                                                      "t5.J0018 As t5_J0018," & _
                                                      "t5.J0019 As t5_J0019," & _
                                                      "t6.J0001 As t6_J0001," & _
                                                      "t6.J0011 As t6_J0011," & _
                                                      "t6.J0012 As t6_J0012," & _
                                                      "t6.J0013 As t6_J0013," & _
                                                      "t6.J0014 As t6_J0014," & _
                                                      "t6.J0015 As t6_J0015," & _
                                                      "t6.J0017 As t6_J0017," & _
                                                      "t6.J0018 As t6_J0018," & _
                                                      "t6.J0019 As t6_J0019"
                    ' Six self-joins of the same table on NENDO, TCD and HCD. A row comes back
                    ' only when all six divisions exist for that year, prefecture and insurer.
                    SqlSTRING2 = SqlSTRING2 & " FROM JISY08F11A As t1,JISY08F11A As t2,JISY08F11A As t3,JISY08F11A As t4,JISY08F11A As t5,JISY08F11A As t6"
                    ' The DIV sums are evaluated by the database, so 01+53 is 54 and 06+53 is 59,
                    ' and t1 to t6 take divisions 54 to 59 in order. TCD and HCD come from the
                    ' current summary row and go through ToSqlNumber, so a stored "07" is written
                    ' as 7.
                    SqlSTRING2 = SqlSTRING2 & " WHERE " & _
                                                            "t1.NENDO = t2.NENDO " & _
                                                            "AND t1.TCD   = t2.TCD " & _
                                                            "AND t1.HCD   = t2.HCD " & _
                                                            "AND t1.NENDO = t3.NENDO " & _
                                                            "AND t1.TCD   = t3.TCD " & _
                                                            "AND t1.HCD   = t3.HCD " & _
                                                            "AND t1.NENDO = t4.NENDO " & _
                                                            "AND t1.TCD   = t4.TCD " & _
                                                            "AND t1.HCD   = t4.HCD " & _
                                                            "AND t1.NENDO = t5.NENDO " & _
                                                            "AND t1.TCD   = t5.TCD " & _
                                                            "AND t1.HCD   = t5.HCD " & _
                                                            "AND t1.NENDO = t6.NENDO " & _
                                                            "AND t1.TCD   = t6.TCD " & _
                                                            "AND t1.HCD   = t6.HCD " & _
                                                                "AND " & _
                                                                    " t1.NENDO='" & wkTaisyo_Nengetu2.ToString("yyyy/MM/dd") & "' " & _
                                                            "AND t1.TCD=" & ToSqlNumber(rs("tb1_TCD")) & _
                                                            " AND t1.HCD=" & ToSqlNumber(rs("tb1_HCD")) & _
                                                            " AND t1.DIV=01+53" & _
                                                            " AND t2.DIV=02+53" & _
                                                            " AND t3.DIV=03+53" & _
                                                            " AND t4.DIV=04+53" & _
                                                            " AND t5.DIV=05+53" & _
                                                            " AND t6.DIV=06+53"

                    ' The previous row's division reader is released before the next query
                    ' replaces the variable, so at most one inner reader is held at a time.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    ' Runs the join for this summary row. Its reader is read at most once below.
                    rs2 = dbj.ExecuteSql2(SqlSTRING2)
                    ' Slots 0 to 53 hold the nine columns of each division row in order, so table
                    ' tN, column k lands at (N-1)*9+k. For example, t3_J0014 goes to 2*9+4 = 22.
                    ' Slot 54 is never filled.
                    Dim データSV(0 To 54) As String
                    ' The listed slots are pre-filled with "0" so that an amount with no value can
                    ' still be parsed as a number. The name slots 0, 9, 18, 27, 36 and 45 are not
                    ' in the list, so a missing name stays Nothing.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        データSV(k0) = "0"
                    Next
                    ' Only the first joined row is used. If any of the six division rows is
                    ' missing, or a column is NULL, an amount slot stays "0" and is written as
                    ' zero.
                    If rs2.Read() Then
                        ' Each value is guarded by IsDBNull, so a NULL column keeps the slot's
                        ' earlier value. CType turns numbers into text under the current culture,
                        ' and Decimal.Parse further down reads them back under the same culture.
                        If Not IsDBNull(rs2("t1_J0001")) Then データSV(0) = CType(rs2("t1_J0001"), String)
                        If Not IsDBNull(rs2("t1_J0011")) Then データSV(1) = CType(rs2("t1_J0011"), String)
                        If Not IsDBNull(rs2("t1_J0012")) Then データSV(2) = CType(rs2("t1_J0012"), String)
                        If Not IsDBNull(rs2("t1_J0013")) Then データSV(3) = CType(rs2("t1_J0013"), String)
                        ' J0014 of division 1 lands in slot 4, the fifth position of the first
                        ' group.
                        If Not IsDBNull(rs2("t1_J0014")) Then データSV(4) = CType(rs2("t1_J0014"), String)
                        If Not IsDBNull(rs2("t1_J0015")) Then データSV(5) = CType(rs2("t1_J0015"), String)
                        If Not IsDBNull(rs2("t1_J0017")) Then データSV(6) = CType(rs2("t1_J0017"), String)
                        If Not IsDBNull(rs2("t1_J0018")) Then データSV(7) = CType(rs2("t1_J0018"), String)
                        If Not IsDBNull(rs2("t1_J0019")) Then データSV(8) = CType(rs2("t1_J0019"), String)
                        ' Division 2 (t2) fills slots 9 to 17.
                        If Not IsDBNull(rs2("t2_J0001")) Then データSV(9) = CType(rs2("t2_J0001"), String)
                        If Not IsDBNull(rs2("t2_J0011")) Then データSV(10) = CType(rs2("t2_J0011"), String)
                        If Not IsDBNull(rs2("t2_J0012")) Then データSV(11) = CType(rs2("t2_J0012"), String)
                        If Not IsDBNull(rs2("t2_J0013")) Then データSV(12) = CType(rs2("t2_J0013"), String)
                        If Not IsDBNull(rs2("t2_J0014")) Then データSV(13) = CType(rs2("t2_J0014"), String)
                        If Not IsDBNull(rs2("t2_J0015")) Then データSV(14) = CType(rs2("t2_J0015"), String)
                        If Not IsDBNull(rs2("t2_J0017")) Then データSV(15) = CType(rs2("t2_J0017"), String)
                        If Not IsDBNull(rs2("t2_J0018")) Then データSV(16) = CType(rs2("t2_J0018"), String)
                        If Not IsDBNull(rs2("t2_J0019")) Then データSV(17) = CType(rs2("t2_J0019"), String)
                        ' Division 3 (t3) fills slots 18 to 26.
                        If Not IsDBNull(rs2("t3_J0001")) Then データSV(18) = CType(rs2("t3_J0001"), String)
                        If Not IsDBNull(rs2("t3_J0011")) Then データSV(19) = CType(rs2("t3_J0011"), String)
                        If Not IsDBNull(rs2("t3_J0012")) Then データSV(20) = CType(rs2("t3_J0012"), String)
                        If Not IsDBNull(rs2("t3_J0013")) Then データSV(21) = CType(rs2("t3_J0013"), String)
                        If Not IsDBNull(rs2("t3_J0014")) Then データSV(22) = CType(rs2("t3_J0014"), String)
                        If Not IsDBNull(rs2("t3_J0015")) Then データSV(23) = CType(rs2("t3_J0015"), String)
                        If Not IsDBNull(rs2("t3_J0017")) Then データSV(24) = CType(rs2("t3_J0017"), String)
                        If Not IsDBNull(rs2("t3_J0018")) Then データSV(25) = CType(rs2("t3_J0018"), String)
                        If Not IsDBNull(rs2("t3_J0019")) Then データSV(26) = CType(rs2("t3_J0019"), String)
                        ' Division 4 (t4) fills slots 27 to 35.
                        If Not IsDBNull(rs2("t4_J0001")) Then データSV(27) = CType(rs2("t4_J0001"), String)
                        If Not IsDBNull(rs2("t4_J0011")) Then データSV(28) = CType(rs2("t4_J0011"), String)
                        If Not IsDBNull(rs2("t4_J0012")) Then データSV(29) = CType(rs2("t4_J0012"), String)
                        If Not IsDBNull(rs2("t4_J0013")) Then データSV(30) = CType(rs2("t4_J0013"), String)
                        If Not IsDBNull(rs2("t4_J0014")) Then データSV(31) = CType(rs2("t4_J0014"), String)
                        If Not IsDBNull(rs2("t4_J0015")) Then データSV(32) = CType(rs2("t4_J0015"), String)
                        If Not IsDBNull(rs2("t4_J0017")) Then データSV(33) = CType(rs2("t4_J0017"), String)
                        If Not IsDBNull(rs2("t4_J0018")) Then データSV(34) = CType(rs2("t4_J0018"), String)
                        If Not IsDBNull(rs2("t4_J0019")) Then データSV(35) = CType(rs2("t4_J0019"), String)
                        ' Division 5 (t5) fills slots 36 to 44.
                        If Not IsDBNull(rs2("t5_J0001")) Then データSV(36) = CType(rs2("t5_J0001"), String)
                        If Not IsDBNull(rs2("t5_J0011")) Then データSV(37) = CType(rs2("t5_J0011"), String)
                        If Not IsDBNull(rs2("t5_J0012")) Then データSV(38) = CType(rs2("t5_J0012"), String)
                        If Not IsDBNull(rs2("t5_J0013")) Then データSV(39) = CType(rs2("t5_J0013"), String)
                        If Not IsDBNull(rs2("t5_J0014")) Then データSV(40) = CType(rs2("t5_J0014"), String)
                        If Not IsDBNull(rs2("t5_J0015")) Then データSV(41) = CType(rs2("t5_J0015"), String)
                        If Not IsDBNull(rs2("t5_J0017")) Then データSV(42) = CType(rs2("t5_J0017"), String)
                        If Not IsDBNull(rs2("t5_J0018")) Then データSV(43) = CType(rs2("t5_J0018"), String)
                        If Not IsDBNull(rs2("t5_J0019")) Then データSV(44) = CType(rs2("t5_J0019"), String)
                        ' Division 6 (t6) fills slots 45 to 53, the last slot written.
                        If Not IsDBNull(rs2("t6_J0001")) Then データSV(45) = CType(rs2("t6_J0001"), String)
                        If Not IsDBNull(rs2("t6_J0011")) Then データSV(46) = CType(rs2("t6_J0011"), String)
                        If Not IsDBNull(rs2("t6_J0012")) Then データSV(47) = CType(rs2("t6_J0012"), String)
                        If Not IsDBNull(rs2("t6_J0013")) Then データSV(48) = CType(rs2("t6_J0013"), String)
                        If Not IsDBNull(rs2("t6_J0014")) Then データSV(49) = CType(rs2("t6_J0014"), String)
                        If Not IsDBNull(rs2("t6_J0015")) Then データSV(50) = CType(rs2("t6_J0015"), String)
                        If Not IsDBNull(rs2("t6_J0017")) Then データSV(51) = CType(rs2("t6_J0017"), String)
                        If Not IsDBNull(rs2("t6_J0018")) Then データSV(52) = CType(rs2("t6_J0018"), String)
                        If Not IsDBNull(rs2("t6_J0019")) Then データSV(53) = CType(rs2("t6_J0019"), String)
                    End If

                    ' The name is WKrc, where r is the column position and c is the division (1 to
                    ' 6), so WKrc = データSV((c-1)*9+r). For example, WK43 = データSV(2*9+4) =
                    ' データSV(22), which is t3_J0014.
                    Dim WK01 As String = データSV(0)
                    ' WK01 to WK06 are the six division names, taken from every ninth slot
                    ' starting at 0.
                    Dim WK02 As String = データSV(9)
                    Dim WK03 As String = データSV(18)
                    Dim WK04 As String = データSV(27)
                    Dim WK05 As String = データSV(36)
                    Dim WK06 As String = データSV(45)
                    ' WK11 to WK16 hold J0011 of divisions 1 to 6, from slots 1, 10, 19, 28, 37
                    ' and 46.
                    Dim WK11 As String = データSV(1)
                    Dim WK12 As String = データSV(10)
                    Dim WK13 As String = データSV(19)
                    Dim WK14 As String = データSV(28)
                    Dim WK15 As String = データSV(37)
                    Dim WK16 As String = データSV(46)
                    ' WK21 to WK26 hold J0012, from slots 2, 11, 20, 29, 38 and 47.
                    Dim WK21 As String = データSV(2)
                    Dim WK22 As String = データSV(11)
                    Dim WK23 As String = データSV(20)
                    Dim WK24 As String = データSV(29)
                    Dim WK25 As String = データSV(38)
                    Dim WK26 As String = データSV(47)
                    ' WK31 to WK36 hold J0013, each one slot after the J0012 value of the same
                    ' division.
                    Dim WK31 As String = データSV(3)
                    Dim WK32 As String = データSV(12)
                    Dim WK33 As String = データSV(21)
                    Dim WK34 As String = データSV(30)
                    Dim WK35 As String = データSV(39)
                    Dim WK36 As String = データSV(48)
                    Dim WK41 As String = データSV(4)
                    Dim WK42 As String = データSV(13)
                    Dim WK43 As String = データSV(22)
                    Dim WK44 As String = データSV(31)
                    Dim WK45 As String = データSV(40)
                    Dim WK46 As String = データSV(49)
                    ' WK51 to WK56 hold J0015, from slots 5, 14, 23, 32, 41 and 50.
                    Dim WK51 As String = データSV(5)
                    Dim WK52 As String = データSV(14)
                    Dim WK53 As String = データSV(23)
                    Dim WK54 As String = データSV(32)
                    Dim WK55 As String = データSV(41)
                    Dim WK56 As String = データSV(50)
                    ' WK61 to WK66 hold J0017, the column that is scaled by 100000 when formatted.
                    Dim WK61 As String = データSV(6)
                    Dim WK62 As String = データSV(15)
                    Dim WK63 As String = データSV(24)
                    Dim WK64 As String = データSV(33)
                    Dim WK65 As String = データSV(42)
                    Dim WK66 As String = データSV(51)
                    ' WK71 to WK76 hold J0018, from slots 7, 16, 25, 34, 43 and 52.
                    Dim WK71 As String = データSV(7)
                    Dim WK72 As String = データSV(16)
                    Dim WK73 As String = データSV(25)
                    Dim WK74 As String = データSV(34)
                    Dim WK75 As String = データSV(43)
                    Dim WK76 As String = データSV(52)
                    ' WK81 to WK86 hold J0019, from the last slot of each nine-slot group: 8, 17,
                    ' 26, 35, 44 and 53.
                    Dim WK81 As String = データSV(8)
                    Dim WK82 As String = データSV(17)
                    Dim WK83 As String = データSV(26)
                    Dim WK84 As String = データSV(35)
                    Dim WK85 As String = データSV(44)
                    Dim WK86 As String = データSV(53)

                    ' OUTCNT is raised before use, so each record goes to the slot after the last
                    ' one written. Records index the second dimension because ReDim Preserve can
                    ' only resize the last one. Slots 0 to 200 per record.
                    OUTCNT = OUTCNT + 1
                    ' If JISYFDW already exists, its first dimension must already be 0 to 200,
                    ' because ReDim Preserve throws when any bound but the last changes. Each
                    ' resize copies the existing contents into the enlarged array. When OUTCNT
                    ' starts at 0, the first record lands at index 1 and index 0 is not written
                    ' here.
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)
                    ' Two-digit year of NENDO. For example, a NENDO in 2018 gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Prefecture code, zero-padded to two digits. For example, 7 gives "07".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    ' Insurer code, zero-padded to three digits. For example, 5 gives "005".
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    ' A constant written into field 3 of every record, whatever the row holds.
                    JISYFDW(3, OUTCNT) = "11"
                    ' Stamped with the run date, so identical input gives a different field on
                    ' another day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' Looked up by HCD and TCD. An empty result reads as 0 through Val. The "0"
                    ' format sets no maximum width, so 12 stays "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ToSqlNumber(rs("tb1_HCD")) & " and TCD=" & ToSqlNumber(rs("tb1_TCD")))).ToString("0")
                    ' Eighty-four blanks as filler.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Padded with spaces to a length of 10 as measured by LenB. Values already 10
                    ' or longer pass through without truncation.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    ' Each amount is written as a sign character plus at least twelve digits. For
                    ' example, 1234 gives "0000000001234" and -1234 gives "-000000001234". Zero
                    ' takes the "0" sign. Fractions are rounded to whole units, so 12.5 gives
                    ' "0000000000013". A value over twelve digits widens the field instead of
                    ' being cut.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    ' Fields 77 to 84 take J0011 to J0015 and then J0017 to J0019 in order. J0016
                    ' is not selected, so the fields have no gap. Each uses the same
                    ' sign-plus-twelve-digit format, so -5 gives "-000000000005".
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    ' The comparison with 0 on a reader value compiles only because Option Strict
                    ' Off permits late binding. The test decides the leading character, and Abs
                    ' then removes the sign from the digits.
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, which keeps five decimal places
                    ' as integer digits. For example, 1.5 becomes 150000 and is written as
                    ' "0000000150000".
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' J0018 uses the unscaled format. Among the summary amounts, only field 82
                    ' applies the 100000 factor.
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    ' Field 84 is the last summary amount. The division blocks below repeat this
                    ' eight-field pattern.
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' Field layout: 47 holds the summary name and 77 to 84 its amounts. 48 to 53
                    ' hold the six division names. Division n's eight amounts start at 85+(n-1)*8,
                    ' so division 3 uses 101 to 108.
                    JISYFDW(48, OUTCNT) = If(LenB(WK01) < 10, WK01 & Space(10 - LenB(WK01)), WK01)
                    ' Division 1 amounts go to fields 85 to 92. WK11 is a String, so the test
                    ' against 0 converts the text to a number first. A slot still holding "0"
                    ' gives "0000000000000".
                    JISYFDW(85, OUTCNT) = If(WK11 >= 0, "0" & Abs(Decimal.Parse(WK11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK11)).ToString("000000000000"))
                    ' Field 86 takes J0012 of division 1. Within each division the field order
                    ' follows the column order J0011, J0012, J0013, J0014, J0015, J0017, J0018,
                    ' J0019.
                    JISYFDW(86, OUTCNT) = If(WK21 >= 0, "0" & Abs(Decimal.Parse(WK21)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK21)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(WK31 >= 0, "0" & Abs(Decimal.Parse(WK31)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK31)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(WK41 >= 0, "0" & Abs(Decimal.Parse(WK41)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK41)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(WK51 >= 0, "0" & Abs(Decimal.Parse(WK51)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK51)).ToString("000000000000"))
                    ' Same scaling as field 82. A division 1 J0017 of 0.25 becomes 25000 and is
                    ' written as "0000000025000".
                    JISYFDW(90, OUTCNT) = If(WK61 >= 0, "0" & Abs(Decimal.Parse(WK61 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK61 * 100000)).ToString("000000000000"))
                    ' After the scaled field comes J0018 in field 91, matching the summary's field
                    ' 83.
                    JISYFDW(91, OUTCNT) = If(WK71 >= 0, "0" & Abs(Decimal.Parse(WK71)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK71)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(WK81 >= 0, "0" & Abs(Decimal.Parse(WK81)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK81)).ToString("000000000000"))

                    ' Division 2 puts its name in field 49 and its amounts in fields 93 to 100,
                    ' starting at 85 plus 8.
                    JISYFDW(49, OUTCNT) = If(LenB(WK02) < 10, WK02 & Space(10 - LenB(WK02)), WK02)
                    JISYFDW(93, OUTCNT) = If(WK12 >= 0, "0" & Abs(Decimal.Parse(WK12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK12)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(WK22 >= 0, "0" & Abs(Decimal.Parse(WK22)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK22)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(WK32 >= 0, "0" & Abs(Decimal.Parse(WK32)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK32)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(WK42 >= 0, "0" & Abs(Decimal.Parse(WK42)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK42)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(WK52 >= 0, "0" & Abs(Decimal.Parse(WK52)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK52)).ToString("000000000000"))
                    ' Field 98 is the scaled J0017 position for division 2, eight after field 90.
                    JISYFDW(98, OUTCNT) = If(WK62 >= 0, "0" & Abs(Decimal.Parse(WK62 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK62 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(WK72 >= 0, "0" & Abs(Decimal.Parse(WK72)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK72)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(WK82 >= 0, "0" & Abs(Decimal.Parse(WK82)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK82)).ToString("000000000000"))

                    ' Division 3 puts its name in field 50 and its amounts in fields 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(WK03) < 10, WK03 & Space(10 - LenB(WK03)), WK03)
                    JISYFDW(101, OUTCNT) = If(WK13 >= 0, "0" & Abs(Decimal.Parse(WK13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK13)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(WK23 >= 0, "0" & Abs(Decimal.Parse(WK23)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK23)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(WK33 >= 0, "0" & Abs(Decimal.Parse(WK33)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK33)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(WK43 >= 0, "0" & Abs(Decimal.Parse(WK43)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK43)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(WK53 >= 0, "0" & Abs(Decimal.Parse(WK53)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK53)).ToString("000000000000"))
                    ' Field 106 is the scaled J0017 position for division 3.
                    JISYFDW(106, OUTCNT) = If(WK63 >= 0, "0" & Abs(Decimal.Parse(WK63 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK63 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(WK73 >= 0, "0" & Abs(Decimal.Parse(WK73)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK73)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(WK83 >= 0, "0" & Abs(Decimal.Parse(WK83)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK83)).ToString("000000000000"))

                    ' Division 4 puts its name in field 51 and its amounts in fields 109 to 116,
                    ' starting at 85+3*8 = 109.
                    JISYFDW(51, OUTCNT) = If(LenB(WK04) < 10, WK04 & Space(10 - LenB(WK04)), WK04)
                    JISYFDW(109, OUTCNT) = If(WK14 >= 0, "0" & Abs(Decimal.Parse(WK14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK14)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(WK24 >= 0, "0" & Abs(Decimal.Parse(WK24)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK24)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(WK34 >= 0, "0" & Abs(Decimal.Parse(WK34)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK34)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(WK44 >= 0, "0" & Abs(Decimal.Parse(WK44)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK44)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(WK54 >= 0, "0" & Abs(Decimal.Parse(WK54)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK54)).ToString("000000000000"))
                    ' Field 114 is the scaled J0017 position for division 4.
                    JISYFDW(114, OUTCNT) = If(WK64 >= 0, "0" & Abs(Decimal.Parse(WK64 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK64 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(WK74 >= 0, "0" & Abs(Decimal.Parse(WK74)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK74)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(WK84 >= 0, "0" & Abs(Decimal.Parse(WK84)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK84)).ToString("000000000000"))

                    ' Division 5 puts its name in field 52 and its amounts in fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(WK05) < 10, WK05 & Space(10 - LenB(WK05)), WK05)
                    JISYFDW(117, OUTCNT) = If(WK15 >= 0, "0" & Abs(Decimal.Parse(WK15)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK15)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(WK25 >= 0, "0" & Abs(Decimal.Parse(WK25)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK25)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(WK35 >= 0, "0" & Abs(Decimal.Parse(WK35)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK35)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(WK45 >= 0, "0" & Abs(Decimal.Parse(WK45)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK45)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(WK55 >= 0, "0" & Abs(Decimal.Parse(WK55)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK55)).ToString("000000000000"))
                    ' Field 122 is the scaled J0017 position for division 5.
                    JISYFDW(122, OUTCNT) = If(WK65 >= 0, "0" & Abs(Decimal.Parse(WK65 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK65 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(WK75 >= 0, "0" & Abs(Decimal.Parse(WK75)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK75)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(WK85 >= 0, "0" & Abs(Decimal.Parse(WK85)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK85)).ToString("000000000000"))

                    ' Division 6 puts its name in field 53 and its amounts in fields 125 to 132.
                    ' Field 132 is the highest index this function writes, well inside the 0 to
                    ' 200 bound.
                    JISYFDW(53, OUTCNT) = If(LenB(WK06) < 10, WK06 & Space(10 - LenB(WK06)), WK06)
                    JISYFDW(125, OUTCNT) = If(WK16 >= 0, "0" & Abs(Decimal.Parse(WK16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK16)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(WK26 >= 0, "0" & Abs(Decimal.Parse(WK26)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK26)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(WK36 >= 0, "0" & Abs(Decimal.Parse(WK36)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK36)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(WK46 >= 0, "0" & Abs(Decimal.Parse(WK46)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK46)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(WK56 >= 0, "0" & Abs(Decimal.Parse(WK56)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK56)).ToString("000000000000"))
                    ' Field 130 is the scaled J0017 position for division 6, eight after field
                    ' 122.
                    JISYFDW(130, OUTCNT) = If(WK66 >= 0, "0" & Abs(Decimal.Parse(WK66 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK66 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(WK76 >= 0, "0" & Abs(Decimal.Parse(WK76)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK76)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(WK86 >= 0, "0" & Abs(Decimal.Parse(WK86)).ToString("000000000000"), "-" & Abs(Decimal.Parse(WK86)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' Adds the method name to the message and keeps the original as the inner exception.
            Throw New Exception("DJOY07015F11 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. The inner reader is disposed before the outer
            ' one.
            If rs2 IsNot Nothing Then rs2.Dispose()
            ' The readers are released here.
            If rs IsNot Nothing Then
                ' The outer reader is disposed last, after every inner query has finished with it.
                rs.Dispose()
            End If
        End Try

        ' Reached only when nothing threw, so a normal return is always True. Every failure
        ' surfaces as an exception instead.
        DJOY07015F11 = True
    End Function

    ''' <summary>
    ''' Used only for the two year bounds, which sit inside quoted literals in the outer WHERE
    ''' clause.
    ''' </summary>
    Private Shared Function ToSqlText(ByVal value As String) As String
        ' A Nothing bound therefore appears in the SQL as ''.
        If value Is Nothing Then Return ""
        ' Doubles each single quote so the value stays inside its quoted literal. For example,
        ' O'Neil becomes O''Neil. Nothing becomes an empty string.
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Used for every number spliced into the SQL: the caller's prefecture and insurer codes, and
    ''' the TCD and HCD values read back from each summary row. A leading plus is accepted and
    ''' dropped, so "+12" gives "12", while "-3" stays "-3".
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal value As Object) As String
        ' Accepts only an optional sign and digits around surrounding whitespace, and emits plain
        ' invariant digits. Leading zeros are dropped, so " 053" gives "53". Empty or non-numeric
        ' text throws FormatException. Values beyond the Long range throw OverflowException.
        Return Long.Parse(CStr(value).Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region


End Class
