' Builds fixed-width output fields, one column per selected year, prefecture and insurer, from the
' JISY08F21E and JISY08F22E tables. The fields go into the shared two-dimensional array JISYFDW,
' and OUTCNT holds the index of the last filled column. DJOY07024F01 first selects DIV 1 rows that
' pass the master-table filters. For each of those rows it runs two more queries keyed on the
' row's NENDO, TCD and HCD: a six-way self-join for DIV 2 to 7 and a single-column lookup in
' JISY08F22E. The collected strings are copied into named locals and written as signed zero-padded
' or space-padded fields at fixed slot numbers, while NumericCode3 checks the codes that are
' placed unquoted into the first query. Both JISYFDW and OUTCNT are reset at the start of every
' call, so callers must read them after a call returns True and before the next call.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Takes the year range as strings that are quoted into SQL, plus the prefecture and insurer
    ''' codes, which must be plain digits; an empty insurer code selects every insurer of the
    ''' prefecture. Each output column gets header slots 0 to 6, text slots 47 to 53 and numeric
    ''' slots 77 to 140. An invalid code raises ArgumentException from NumericCode3 while the SQL is
    ''' built, before the Try, so it reaches the caller without the method-name prefix that the
    ''' Catch adds.
    ''' </summary>
    Public Function DJOY07024F01(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rn is the outer reader and stays open for the whole loop, while rn1 is replaced for each
        ' of the two inner queries per row; the Finally block disposes both.
        Dim rn As OdbcDataReader = Nothing
        Dim rn1 As OdbcDataReader = Nothing
        ' SQLSTRING holds only the outer query, and w_Sql is rebuilt from an empty string before
        ' each inner query, so no text carries over between rows.
        Dim SQLSTRING As String = ""
        Dim w_Sql As String = ""

        '----------------------
        'データ件数初期化
        '----------------------
        OUTCNT = -1
        ' Allocates 201 field slots (index 0 to 200) by one column. Columns sit in the last
        ' dimension because ReDim Preserve can only grow the last one, and the loop grows it once
        ' per row. If no row qualifies, this single empty column remains and OUTCNT stays -1, so
        ' the row count is OUTCNT + 1 and not the array bound.
        JISYFDW = New String(200, 0) {}

        '---------------------------------
        'SQL文作成 
        '---------------------------------
        SQLSTRING = "Select "
        ' The loop below reads only tb1_NENDO, tb1_TCD, tb1_HCD, tb1_J0001 and tb1_J0011 to
        ' tb1_J0019 from this result, and it reads them by alias. Renaming an alias here means
        ' changing every rn(...) lookup that uses it.
        SQLSTRING &= " tb1.NENDO As tb1_NENDO"
        SQLSTRING &= ", tb1.TCD As tb1_TCD"
        SQLSTRING &= ", tb1.HCD As tb1_HCD"
        SQLSTRING &= ", tb1.NENDO  As tb1_NENDO "
        SQLSTRING &= ", tb1.TCD  As tb1_TCD "
        SQLSTRING &= ", tb1.J0001 As tb1_J0001"
        SQLSTRING &= ", tb1.J0011 As tb1_J0011"
        SQLSTRING &= ", tb1.J0012 As tb1_J0012"
        SQLSTRING &= ", tb1.J0013 As tb1_J0013"
        SQLSTRING &= ", tb1.J0014 As tb1_J0014"
        SQLSTRING &= ", tb1.J0015 As tb1_J0015"
        SQLSTRING &= ", tb1.J0016 As tb1_J0016"
        SQLSTRING &= ", tb1.J0017 As tb1_J0017"
        SQLSTRING &= ", tb1.J0018 As tb1_J0018"
        SQLSTRING &= ", tb1.J0019 As tb1_J0019"
        SQLSTRING &= ", tb1.HCD  As tb1_HCD "
        ' Only DIV 1 rows of JISY08F21E drive the loop; the DIV 2 to 7 rows with the same key are
        ' fetched later, one query per outer row.
        SQLSTRING &= " from JISY08F21E As tb1 "
        ' VB string equality treats Nothing as equal to "", so both an empty and a Nothing insurer
        ' code take this branch and leave HCD unrestricted.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years are compared as quoted literals with single quotes doubled, and BETWEEN
            ' includes both ends. A row is kept only if a 保険者マスタ row exists for its HCD and TCD,
            ' its 報告マスタ row has J_FPD equal to 1, and its HCD is not one of the fourteen literals
            ' 901 to 914. NumericCode3 runs while this string is built, so a blank or non-digit
            ' prefecture code throws before any query is sent.
            SQLSTRING &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
              "  and   tb1.TCD=" & NumericCode3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
              " and   tb1.DIV=1 " &
              "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
              " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
              " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Applies the same filters as the other branch, plus HCD equal to the checked insurer
            ' code. The 901 to 914 exclusion still applies, so asking for one of those codes
            ' returns no rows.
            SQLSTRING &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and   tb1.TCD=" & NumericCode3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                    "  and   tb1.HCD=" & NumericCode3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                    "  and   tb1.DIV=1 " &
                    "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        DJOY07024F01 = False

        Try

            ' The outer result is read forward only, and each row read adds exactly one new output
            ' column.
            rn = dbj.ExecuteSql2(SQLSTRING)
            ' With no rows the loop is skipped, and the method returns True with OUTCNT still at
            ' -1 and no column filled.
            If rn.HasRows = True Then

                While rn.Read = True
                    ' NENDO is converted to Date so both inner queries can write it back as a
                    ' literal in the fixed yyyy/MM/dd form.
                    Dim NENDO_WK As Date = CType(rn("tb1_NENDO"), Date)
                    '--------------------------
                    'SQL文作成 
                    '--------------------------
                    w_Sql = ""
                    ' The six aliases are a self-join of the same year, prefecture and insurer on
                    ' DIV 2 to 7, giving one wide row. Since these are inner joins, a missing DIV
                    ' row for any level returns no row at all, and every slot keeps its start value.
                    w_Sql = w_Sql & "SELECT" &
                             " t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" &
                             ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" &
                             ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" &
                             ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" &
                             ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" &
                             ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' All six aliases name the same table; the WHERE clause below ties them to one
                    ' key and separates them only by DIV.
                    w_Sql = w_Sql & " FROM JISY08F21E As t1,JISY08F21E As t2,JISY08F21E As t3,JISY08F21E As t4,JISY08F21E As t5,JISY08F21E As t6"

                    w_Sql = w_Sql & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" &
                             " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" &
                             " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" &
                             " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" &
                             " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" &
                             " AND " &
                             " t1.NENDO='" & NENDO_WK.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rn("tb1_TCD") & " AND t1.HCD=" & rn("tb1_HCD") &
                             " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"
                    ' Disposing the previous reader before reassigning keeps at most one inner
                    ' reader open. On the first outer row rn1 is still Nothing and the check skips
                    ' the call.
                    If rn1 IsNot Nothing Then rn1.Dispose()
                    rn1 = dbj.ExecuteSql2(w_Sql)
                    ' Has 61 slots, index 0 to 60. Each alias tN fills a block of ten starting at
                    ' (N-1)*10, with J0001 at offset 0 and J0011 to J0019 at offsets 1 to 9; for
                    ' example, t4_J0016 lands at 30+6 = 36. Index 60 is never written.
                    Dim vntCVS_DATA(60) As String 'CSV編集用
                    ' Pre-sets every slot to "0" except offsets 0 and 7 of each block (J0001 and
                    ' J0017). Those twelve slots stay Nothing when their column is NULL or the
                    ' joined row is missing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        vntCVS_DATA(k) = "0"
                    Next
                    ' Only the first joined row is read, and any further rows the join returns for
                    ' this key are ignored.
                    If rn1.HasRows = True AndAlso rn1.Read = True Then
                        '（01）契約単位等の概数
                        If IsDBNull(rn1("t1_J0001")) = False Then vntCVS_DATA(0) = rn1("t1_J0001") '契約単位等の概数
                        ' Each assignment copies a column only when it is not NULL, converting the
                        ' reader value to String implicitly. A NULL leaves the slot at its pre-set
                        ' "0", or at Nothing for J0001 and J0017.
                        If IsDBNull(rn1("t1_J0011")) = False Then vntCVS_DATA(1) = rn1("t1_J0011") '件数
                        If IsDBNull(rn1("t1_J0012")) = False Then vntCVS_DATA(2) = rn1("t1_J0012") '計
                        If IsDBNull(rn1("t1_J0013")) = False Then vntCVS_DATA(3) = rn1("t1_J0013") '住宅改修
                        If IsDBNull(rn1("t1_J0014")) = False Then vntCVS_DATA(4) = rn1("t1_J0014") '地域密着型サービス
                        If IsDBNull(rn1("t1_J0015")) = False Then vntCVS_DATA(5) = rn1("t1_J0015") '施設サービス
                        If IsDBNull(rn1("t1_J0016")) = False Then vntCVS_DATA(6) = rn1("t1_J0016") '高額サービス受給
                        If IsDBNull(rn1("t1_J0017")) = False Then vntCVS_DATA(7) = rn1("t1_J0017") '報酬単位数
                        If IsDBNull(rn1("t1_J0018")) = False Then vntCVS_DATA(8) = rn1("t1_J0018") 'サービスを受けた者の数
                        If IsDBNull(rn1("t1_J0019")) = False Then vntCVS_DATA(9) = rn1("t1_J0019") 'サービスを受けた者の実数
                        '（02）要支援１の概数
                        If IsDBNull(rn1("t2_J0001")) = False Then vntCVS_DATA(10) = rn1("t2_J0001") '契約単位等の概数
                        ' t2 (DIV 3) fills indices 10 to 19. The same ten-column pattern repeats
                        ' for t3, t4, t5 and t6 at 20, 30, 40 and 50.
                        If IsDBNull(rn1("t2_J0011")) = False Then vntCVS_DATA(11) = rn1("t2_J0011") '件数
                        If IsDBNull(rn1("t2_J0012")) = False Then vntCVS_DATA(12) = rn1("t2_J0012") '計
                        If IsDBNull(rn1("t2_J0013")) = False Then vntCVS_DATA(13) = rn1("t2_J0013") '住宅改修
                        If IsDBNull(rn1("t2_J0014")) = False Then vntCVS_DATA(14) = rn1("t2_J0014") '地域密着型サービス
                        If IsDBNull(rn1("t2_J0015")) = False Then vntCVS_DATA(15) = rn1("t2_J0015") '施設サービス
                        If IsDBNull(rn1("t2_J0016")) = False Then vntCVS_DATA(16) = rn1("t2_J0016") '高額サービス受給
                        If IsDBNull(rn1("t2_J0017")) = False Then vntCVS_DATA(17) = rn1("t2_J0017") '報酬単位数
                        If IsDBNull(rn1("t2_J0018")) = False Then vntCVS_DATA(18) = rn1("t2_J0018") 'サービスを受けた者の数
                        If IsDBNull(rn1("t2_J0019")) = False Then vntCVS_DATA(19) = rn1("t2_J0019") 'サービスを受けた者の実数
                        '（03）要支援２の概数
                        If IsDBNull(rn1("t3_J0001")) = False Then vntCVS_DATA(20) = rn1("t3_J0001") '契約単位等の概数
                        If IsDBNull(rn1("t3_J0011")) = False Then vntCVS_DATA(21) = rn1("t3_J0011") '件数
                        If IsDBNull(rn1("t3_J0012")) = False Then vntCVS_DATA(22) = rn1("t3_J0012") '計
                        If IsDBNull(rn1("t3_J0013")) = False Then vntCVS_DATA(23) = rn1("t3_J0013") '住宅改修
                        If IsDBNull(rn1("t3_J0014")) = False Then vntCVS_DATA(24) = rn1("t3_J0014") '地域密着型サービス
                        If IsDBNull(rn1("t3_J0015")) = False Then vntCVS_DATA(25) = rn1("t3_J0015") '施設サービス
                        If IsDBNull(rn1("t3_J0016")) = False Then vntCVS_DATA(26) = rn1("t3_J0016") '高額サービス受給
                        If IsDBNull(rn1("t3_J0017")) = False Then vntCVS_DATA(27) = rn1("t3_J0017") '報酬単位数
                        If IsDBNull(rn1("t3_J0018")) = False Then vntCVS_DATA(28) = rn1("t3_J0018") 'サービスを受けた者の数
                        If IsDBNull(rn1("t3_J0019")) = False Then vntCVS_DATA(29) = rn1("t3_J0019") 'サービスを受けた者の実数
                        '（04）要介護１の概数
                        If IsDBNull(rn1("t4_J0001")) = False Then vntCVS_DATA(30) = rn1("t4_J0001") '契約単位等の概数
                        If IsDBNull(rn1("t4_J0011")) = False Then vntCVS_DATA(31) = rn1("t4_J0011") '件数
                        If IsDBNull(rn1("t4_J0012")) = False Then vntCVS_DATA(32) = rn1("t4_J0012") '計
                        If IsDBNull(rn1("t4_J0013")) = False Then vntCVS_DATA(33) = rn1("t4_J0013") '住宅改修
                        If IsDBNull(rn1("t4_J0014")) = False Then vntCVS_DATA(34) = rn1("t4_J0014") '地域密着型サービス
                        If IsDBNull(rn1("t4_J0015")) = False Then vntCVS_DATA(35) = rn1("t4_J0015") '施設サービス
                        If IsDBNull(rn1("t4_J0016")) = False Then vntCVS_DATA(36) = rn1("t4_J0016") '高額サービス受給
                        If IsDBNull(rn1("t4_J0017")) = False Then vntCVS_DATA(37) = rn1("t4_J0017") '報酬単位数
                        If IsDBNull(rn1("t4_J0018")) = False Then vntCVS_DATA(38) = rn1("t4_J0018") 'サービスを受けた者の数
                        If IsDBNull(rn1("t4_J0019")) = False Then vntCVS_DATA(39) = rn1("t4_J0019") 'サービスを受けた者の実数
                        '（05）要介護２の概数
                        If IsDBNull(rn1("t5_J0001")) = False Then vntCVS_DATA(40) = rn1("t5_J0001") '契約単位等の概数
                        If IsDBNull(rn1("t5_J0011")) = False Then vntCVS_DATA(41) = rn1("t5_J0011") '件数
                        If IsDBNull(rn1("t5_J0012")) = False Then vntCVS_DATA(42) = rn1("t5_J0012") '計
                        If IsDBNull(rn1("t5_J0013")) = False Then vntCVS_DATA(43) = rn1("t5_J0013") '住宅改修
                        If IsDBNull(rn1("t5_J0014")) = False Then vntCVS_DATA(44) = rn1("t5_J0014") '地域密着型サービス
                        If IsDBNull(rn1("t5_J0015")) = False Then vntCVS_DATA(45) = rn1("t5_J0015") '施設サービス
                        If IsDBNull(rn1("t5_J0016")) = False Then vntCVS_DATA(46) = rn1("t5_J0016") '高額サービス受給
                        If IsDBNull(rn1("t5_J0017")) = False Then vntCVS_DATA(47) = rn1("t5_J0017") '報酬単位数
                        If IsDBNull(rn1("t5_J0018")) = False Then vntCVS_DATA(48) = rn1("t5_J0018") 'サービスを受けた者の数
                        If IsDBNull(rn1("t5_J0019")) = False Then vntCVS_DATA(49) = rn1("t5_J0019") 'サービスを受けた者の実数
                        '（06）要介護３の概数
                        If IsDBNull(rn1("t6_J0001")) = False Then vntCVS_DATA(50) = rn1("t6_J0001") '契約単位等の概数
                        ' t6 (DIV 7) fills indices 50 to 59, the last block of the array.
                        If IsDBNull(rn1("t6_J0011")) = False Then vntCVS_DATA(51) = rn1("t6_J0011") '件数
                        If IsDBNull(rn1("t6_J0012")) = False Then vntCVS_DATA(52) = rn1("t6_J0012") '計
                        If IsDBNull(rn1("t6_J0013")) = False Then vntCVS_DATA(53) = rn1("t6_J0013") '住宅改修
                        If IsDBNull(rn1("t6_J0014")) = False Then vntCVS_DATA(54) = rn1("t6_J0014") '地域密着型サービス
                        If IsDBNull(rn1("t6_J0015")) = False Then vntCVS_DATA(55) = rn1("t6_J0015") '施設サービス
                        If IsDBNull(rn1("t6_J0016")) = False Then vntCVS_DATA(56) = rn1("t6_J0016") '高額サービス受給
                        If IsDBNull(rn1("t6_J0017")) = False Then vntCVS_DATA(57) = rn1("t6_J0017") '報酬単位数
                        If IsDBNull(rn1("t6_J0018")) = False Then vntCVS_DATA(58) = rn1("t6_J0018") 'サービスを受けた者の数
                        If IsDBNull(rn1("t6_J0019")) = False Then vntCVS_DATA(59) = rn1("t6_J0019") 'サービスを受けた者の実数
                    End If
                    '--------------------------
                    'SQL文作成 
                    '--------------------------
                    w_Sql = ""
                    ' This second lookup reads J0151 from JISY08F22E for the same year, prefecture
                    ' and insurer, with no DIV condition; only its first row is used.
                    w_Sql = w_Sql & "SELECT" &
                             " t1.J0151 As t1_J0151"
                    w_Sql = w_Sql & " FROM JISY08F22E As t1"

                    w_Sql = w_Sql & " WHERE " &
                             " t1.NENDO='" & NENDO_WK.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rn("tb1_TCD") & " AND t1.HCD=" & rn("tb1_HCD")
                    ' Disposes the join reader before it is replaced, since its values have
                    ' already been copied into vntCVS_DATA.
                    If rn1 IsNot Nothing Then rn1.Dispose()
                    rn1 = dbj.ExecuteSql2(w_Sql)
                    ' Has two slots, but only index 0 is used. It stays Nothing when no row is
                    ' found or J0151 is NULL.
                    Dim vntCVS_DATA1(1) As String 'CSV編集用
                    If rn1.HasRows = True AndAlso rn1.Read = True Then
                        If IsDBNull(rn1("t1_J0151")) = False Then vntCVS_DATA1(0) = rn1("t1_J0151")
                    End If
                    '（01）契約単位等の概数 要介護５
                    Dim jpch As String = vntCVS_DATA1(0)
                    ' Copies the flat array into named locals. jpcA_B takes vntCVS_DATA((B-1)*10 +
                    ' A-1), where A picks the column (1 for J0001, 2 to 10 for J0011 to J0019) and
                    ' B picks the DIV block. For example, jpc3_4 reads index (4-1)*10 + 2 = 32,
                    ' the J0012 value of t4.
                    Dim jpc1_1 As String = vntCVS_DATA(0)
                    Dim jpc1_2 As String = vntCVS_DATA(10)
                    Dim jpc1_3 As String = vntCVS_DATA(20)
                    Dim jpc1_4 As String = vntCVS_DATA(30)
                    Dim jpc1_5 As String = vntCVS_DATA(40)
                    Dim jpc1_6 As String = vntCVS_DATA(50)
                    Dim jpc2_1 As String = vntCVS_DATA(1)
                    Dim jpc2_2 As String = vntCVS_DATA(11)
                    Dim jpc2_3 As String = vntCVS_DATA(21)
                    Dim jpc2_4 As String = vntCVS_DATA(31)
                    Dim jpc2_5 As String = vntCVS_DATA(41)
                    Dim jpc2_6 As String = vntCVS_DATA(51)
                    Dim jpc3_1 As String = vntCVS_DATA(2)
                    Dim jpc3_2 As String = vntCVS_DATA(12)
                    Dim jpc3_3 As String = vntCVS_DATA(22)
                    Dim jpc3_4 As String = vntCVS_DATA(32)
                    Dim jpc3_5 As String = vntCVS_DATA(42)
                    Dim jpc3_6 As String = vntCVS_DATA(52)
                    Dim jpc4_1 As String = vntCVS_DATA(3)
                    Dim jpc4_2 As String = vntCVS_DATA(13)
                    Dim jpc4_3 As String = vntCVS_DATA(23)
                    Dim jpc4_4 As String = vntCVS_DATA(33)
                    Dim jpc4_5 As String = vntCVS_DATA(43)
                    Dim jpc4_6 As String = vntCVS_DATA(53)
                    Dim jpc5_1 As String = vntCVS_DATA(4)
                    Dim jpc5_2 As String = vntCVS_DATA(14)
                    Dim jpc5_3 As String = vntCVS_DATA(24)
                    Dim jpc5_4 As String = vntCVS_DATA(34)
                    Dim jpc5_5 As String = vntCVS_DATA(44)
                    Dim jpc5_6 As String = vntCVS_DATA(54)
                    Dim jpc6_1 As String = vntCVS_DATA(5)
                    Dim jpc6_2 As String = vntCVS_DATA(15)
                    Dim jpc6_3 As String = vntCVS_DATA(25)
                    Dim jpc6_4 As String = vntCVS_DATA(35)
                    Dim jpc6_5 As String = vntCVS_DATA(45)
                    Dim jpc6_6 As String = vntCVS_DATA(55)
                    Dim jpc7_1 As String = vntCVS_DATA(6)
                    Dim jpc7_2 As String = vntCVS_DATA(16)
                    Dim jpc7_3 As String = vntCVS_DATA(26)
                    Dim jpc7_4 As String = vntCVS_DATA(36)
                    Dim jpc7_5 As String = vntCVS_DATA(46)
                    Dim jpc7_6 As String = vntCVS_DATA(56)
                    Dim jpc8_1 As String = vntCVS_DATA(7)
                    Dim jpc8_2 As String = vntCVS_DATA(17)
                    Dim jpc8_3 As String = vntCVS_DATA(27)
                    Dim jpc8_4 As String = vntCVS_DATA(37)
                    Dim jpc8_5 As String = vntCVS_DATA(47)
                    Dim jpc8_6 As String = vntCVS_DATA(57)
                    Dim jpc9_1 As String = vntCVS_DATA(8)
                    Dim jpc9_2 As String = vntCVS_DATA(18)
                    Dim jpc9_3 As String = vntCVS_DATA(28)
                    Dim jpc9_4 As String = vntCVS_DATA(38)
                    Dim jpc9_5 As String = vntCVS_DATA(48)
                    Dim jpc9_6 As String = vntCVS_DATA(58)
                    Dim jpc10_1 As String = vntCVS_DATA(9)
                    Dim jpc10_2 As String = vntCVS_DATA(19)
                    Dim jpc10_3 As String = vntCVS_DATA(29)
                    Dim jpc10_4 As String = vntCVS_DATA(39)
                    Dim jpc10_5 As String = vntCVS_DATA(49)
                    Dim jpc10_6 As String = vntCVS_DATA(59)

                    '---------------------------------
                    OUTCNT += 1
                    '---------------------------------
                    '   共通項目編集
                    '---------------------------------
                    '1行目
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' OUTCNT was incremented and the array grown just above, so every assignment
                    ' below targets the new column; moving those two steps below would write into
                    ' the previous column. Header slots 0 to 6 come first, and NENDO is parsed
                    ' again from the reader value and reduced to a two-digit year.
                    JISYFDW(0, OUTCNT) = Date.Parse(rn("tb1_NENDO")).ToString("yy")          ' 1.処理年度
                    ' Val takes the leading number of the code, and the "00" format pads it, so
                    ' TCD 7 becomes "07"; a value with more digits keeps all of them.
                    JISYFDW(1, OUTCNT) = Val(rn("tb1_TCD")).ToString("00")               ' 2.都道府県
                    ' Uses the same method as the prefecture field with three digits, so HCD 5
                    ' becomes "005".
                    JISYFDW(2, OUTCNT) = Val(rn("tb1_HCD")).ToString("000")              ' 3.保険者番号
                    JISYFDW(3, OUTCNT) = "01"                                           ' 4.集計区分
                    ' Date.Today supplies the run date, not the data year, as six digits in yyMMdd
                    ' order.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                           ' 5.作成年月日
                    ' The insurer's DIV is read from 保険者マスタ by HCD and TCD, and Val makes a missing
                    ' or non-numeric result print as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rn("tb1_HCD") & " and TCD=" & rn("tb1_TCD"))).ToString("0") ' 6.保険者区分
                    ' Fills slot 6 with exactly 84 spaces, unchanged for every row.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                    ' 7.空白
                    '------------------------------------------
                    'データ編集
                    '------------------------------------------
                    '（01）契約単位等の概数
                    JISYFDW(140, OUTCNT) = If(jpch >= 0, "0" & Math.Abs(Decimal.Parse(jpch * 10 ^ 8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpch * 10 ^ 8)).ToString("000000000000")) 'モジュールに追加50（01）契約単位等の概数 要介護５
                    ' J0001 is a text field. It is padded with trailing spaces up to 10 as
                    ' measured by modString.LenB, and a value whose LenB is already 10 or more is
                    ' written unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(rn("tb1_J0001")) < 10, rn("tb1_J0001") & New String(" "c, 10 - modString.LenB(rn("tb1_J0001"))), rn("tb1_J0001"))            ' 49.件数 要支援１
                    ' The outer row's J0011 to J0019 fill slots 77 to 85 in column order, so 123
                    ' gives "0000000000123" and -5 gives "-000000000005". These read rn directly,
                    ' so a NULL here gets no "0" default as the breakdown values do.
                    JISYFDW(77, OUTCNT) = If(rn("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0011"))).ToString("000000000000"))       ' 51.件数 要支援１
                    JISYFDW(78, OUTCNT) = If(rn("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0012"))).ToString("000000000000"))       ' 52.計 要支援１
                    JISYFDW(79, OUTCNT) = If(rn("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0013"))).ToString("000000000000"))       ' 53.住宅改修 要支援１
                    JISYFDW(80, OUTCNT) = If(rn("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0014"))).ToString("000000000000"))       ' 54.地域密着型サービス    要支援１
                    JISYFDW(81, OUTCNT) = If(rn("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0015"))).ToString("000000000000"))       ' 55.施設サービス 要支援１
                    JISYFDW(82, OUTCNT) = If(rn("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0016"))).ToString("000000000000"))       ' 56.高額サービス費の支給   要支援１
                    ' Only J0017 is multiplied by 100000 before formatting, so 2.5 is written
                    ' "0000000250000".
                    JISYFDW(83, OUTCNT) = If(rn("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0017") * 100000)).ToString("000000000000")) ' 57.報酬単位数 要支援１
                    JISYFDW(84, OUTCNT) = If(rn("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0018"))).ToString("000000000000"))       ' 58.サービスを受けた者の数　　要支援１
                    JISYFDW(85, OUTCNT) = If(rn("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rn("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rn("tb1_J0019"))).ToString("000000000000"))       ' 59.サービスを受けた実数 要支援１
                    'モジュールに追加50-1
                    JISYFDW(48, OUTCNT) = If(modString.LenB(jpc1_1) < 10, jpc1_1 & New String(" "c, 10 - modString.LenB(jpc1_1)), jpc1_1)
                    ' Because the breakdown values are strings, ">= 0" is a late-bound numeric
                    ' conversion. A slot not filled because of a NULL column or a missing DIV row
                    ' is still "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(jpc2_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc2_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc2_1)).ToString("000000000000"))
                    ' For DIV block B (1 to 6), J0001 goes to slot 47+B, and J0011 to J0019 go to
                    ' slots 86+(B-1)*9 through 94+(B-1)*9. For B=1 that gives slot 48 and slots 86
                    ' to 94.
                    JISYFDW(87, OUTCNT) = If(jpc3_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc3_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc3_1)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(jpc4_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc4_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc4_1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(jpc5_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc5_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc5_1)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(jpc6_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc6_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc6_1)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(jpc7_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc7_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc7_1)).ToString("000000000000"))
                    ' The J0017 value of each block is scaled by 10^5, the same factor as slot 83,
                    ' so 0.3 becomes 30000 and is written "0000000030000".
                    JISYFDW(92, OUTCNT) = If(jpc8_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc8_1 * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc8_1 * 10 ^ 5)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(jpc9_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc9_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc9_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(jpc10_1 >= 0, "0" & Math.Abs(Decimal.Parse(jpc10_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc10_1)).ToString("000000000000"))
                    'モジュールに追加50-2
                    JISYFDW(49, OUTCNT) = If(modString.LenB(jpc1_2) < 10, jpc1_2 & New String(" "c, 10 - modString.LenB(jpc1_2)), jpc1_2)
                    JISYFDW(95, OUTCNT) = If(jpc2_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc2_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc2_2)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(jpc3_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc3_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc3_2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(jpc4_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc4_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc4_2)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(jpc5_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc5_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc5_2)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(jpc6_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc6_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc6_2)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(jpc7_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc7_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc7_2)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(jpc8_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc8_2 * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc8_2 * 10 ^ 5)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(jpc9_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc9_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc9_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(jpc10_2 >= 0, "0" & Math.Abs(Decimal.Parse(jpc10_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc10_2)).ToString("000000000000"))
                    'モジュールに追加50-3
                    JISYFDW(50, OUTCNT) = If(modString.LenB(jpc1_3) < 10, jpc1_3 & New String(" "c, 10 - modString.LenB(jpc1_3)), jpc1_3)
                    JISYFDW(104, OUTCNT) = If(jpc2_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc2_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc2_3)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(jpc3_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc3_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc3_3)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(jpc4_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc4_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc4_3)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(jpc5_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc5_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc5_3)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(jpc6_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc6_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc6_3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(jpc7_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc7_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc7_3)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(jpc8_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc8_3 * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc8_3 * 10 ^ 5)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(jpc9_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc9_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc9_3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(jpc10_3 >= 0, "0" & Math.Abs(Decimal.Parse(jpc10_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc10_3)).ToString("000000000000"))
                    'モジュールに追加50-4
                    JISYFDW(51, OUTCNT) = If(modString.LenB(jpc1_4) < 10, jpc1_4 & New String(" "c, 10 - modString.LenB(jpc1_4)), jpc1_4)
                    JISYFDW(113, OUTCNT) = If(jpc2_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc2_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc2_4)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(jpc3_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc3_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc3_4)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(jpc4_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc4_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc4_4)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(jpc5_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc5_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc5_4)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(jpc6_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc6_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc6_4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(jpc7_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc7_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc7_4)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(jpc8_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc8_4 * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc8_4 * 10 ^ 5)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(jpc9_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc9_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc9_4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(jpc10_4 >= 0, "0" & Math.Abs(Decimal.Parse(jpc10_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc10_4)).ToString("000000000000"))
                    'モジュールに追加50-5
                    JISYFDW(52, OUTCNT) = If(modString.LenB(jpc1_5) < 10, jpc1_5 & New String(" "c, 10 - modString.LenB(jpc1_5)), jpc1_5)
                    JISYFDW(122, OUTCNT) = If(jpc2_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc2_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc2_5)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(jpc3_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc3_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc3_5)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(jpc4_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc4_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc4_5)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(jpc5_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc5_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc5_5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(jpc6_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc6_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc6_5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(jpc7_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc7_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc7_5)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(jpc8_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc8_5 * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc8_5 * 10 ^ 5)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(jpc9_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc9_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc9_5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(jpc10_5 >= 0, "0" & Math.Abs(Decimal.Parse(jpc10_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc10_5)).ToString("000000000000"))
                    'モジュールに追加50-6
                    JISYFDW(53, OUTCNT) = If(modString.LenB(jpc1_6) < 10, jpc1_6 & New String(" "c, 10 - modString.LenB(jpc1_6)), jpc1_6)
                    JISYFDW(131, OUTCNT) = If(jpc2_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc2_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc2_6)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(jpc3_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc3_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc3_6)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(jpc4_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc4_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc4_6)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(jpc5_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc5_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc5_6)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(jpc6_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc6_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc6_6)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(jpc7_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc7_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc7_6)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(jpc8_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc8_6 * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc8_6 * 10 ^ 5)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(jpc9_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc9_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc9_6)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(jpc10_6 >= 0, "0" & Math.Abs(Decimal.Parse(jpc10_6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jpc10_6)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException. The Finally block still runs before the new exception leaves the
            ' method.
            Throw New Exception("DJOY07024F01 " & ex.Message, ex)

        Finally
            ' Disposes rn1 before rn. Each reader has its own Nothing check, so a failure before
            ' either reader was created still lets the Finally block complete.
            If rn1 IsNot Nothing Then rn1.Dispose()
            'レコードセットを閉じる
            If rn Is Nothing Then
            Else
                ' The readers are disposed here.
                rn.Dispose()
            End If
        End Try
        ' Reached only when the Try block finishes without an exception, because the Catch always
        ' rethrows.
        DJOY07024F01 = True
    End Function

    ''' <summary>
    ''' Returns the trimmed code unchanged when it is a non-empty run of the digits 0 to 9, so
    ''' callers can concatenate it into SQL without quotes. For example, " 13 " gives "13" and "007"
    ''' keeps its leading zeros. Nothing or an all-blank value throws ArgumentException as not
    ''' specified, and "1a" or "-1" throws it as invalid.
    ''' </summary>
    Private Shared Function NumericCode3(ByVal value As String) As String
        ' If(value, "") turns Nothing into "", so Trim is never called on Nothing.
        Dim code As String = If(value, "").Trim()
        If code.Length = 0 Then Throw New ArgumentException("数値コードが指定されていません。")
        For Each c As Char In code
            ' Chars are compared by code point, so full-width digits, signs, decimal points and
            ' inner spaces all fail this check.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("数値コードが不正です。")
        Next
        Return code
    End Function
End Class
