' Builds fixed-width output records from the table JISY08KF711 and appends one record for each
' qualifying summary row. An outer query selects the DIV=8 rows for a year range, a prefecture, an
' optional insurer and a KBN value. For each of those rows, an inner query self-joins six rows
' with the same key and DIV values 9 through 14, and copies their ten amount columns into a
' 60-slot buffer. Each record is written into the shared array JISYFDW at column OUTCNT, which
' this method increments, so the count carries over between calls. The method returns True after
' all rows are processed; any error is rethrown with the method name prefixed, after both readers
' are disposed.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    '********************************************************************************************
    '*  処理名   :歯科データ出力処理（０７１１０２のみ）２（分割テーブルから出力）（レコード有）  *
    '*  関数名   :DJOY070112F02                                                                   *
    '*--------------------------------------------------------------------------------------------*
    '*  返り値   :True    - 正常終了                                                              *
    '*           :False   - 異常終了                                                              *
    '********************************************************************************************
    Public Function DJOY070112F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Holds the outer query. It is built once before the Try block and selects the DIV=8
        ' summary rows.
        Dim SqlSelect As String = ""
        ' Holds the inner query. It is rebuilt from the current outer row on each pass of the read
        ' loop.
        Dim SqlSelect2 As String = ""

        ' Outer reader over the DIV=8 rows. It is declared outside the Try block so that the
        ' Finally block can dispose it after success or failure.
        Dim HIHO_TBL As OdbcDataReader = Nothing
        ' Inner reader over the six joined division rows. It is reused on every pass, and the
        ' previous reader is disposed before each new query is run.
        Dim GetDF_TBL As OdbcDataReader = Nothing
        ' Receives the current outer row's NENDO as a Date. The inner query then writes it back
        ' out in yyyy/MM/dd form to match t1.NENDO.
        Dim WW_DATE As Date

        '※　JISY08KF711　は、　月データから作成するFD（レコードあり）（分割テーブルから）
        SqlSelect = "Select "
        ' Each column is aliased with a tb1_ prefix, and the loop reads the values by those alias
        ' names. J0001 becomes output field 47, and J0011 through J0019 become fields 77 through
        ' 85.
        SqlSelect = SqlSelect & " tb1.NENDO" & " As tb1_NENDO" '年度(H23形式)
        SqlSelect = SqlSelect & ", tb1.TCD" & " As tb1_TCD" '特定健診保険者コード 
        SqlSelect = SqlSelect & ", tb1.HCD" & " As tb1_HCD" '保険者コード 
        SqlSelect = SqlSelect & ", tb1.J0001" & " As tb1_J0001" '被保数
        SqlSelect = SqlSelect & ", tb1.J0011" & " As tb1_J0011" '給付_件数医
        SqlSelect = SqlSelect & ", tb1.J0012" & " As tb1_J0012" '給付_内金_文書料
        SqlSelect = SqlSelect & ", tb1.J0013" & " As tb1_J0013" '給付_内金_検診料
        SqlSelect = SqlSelect & ", tb1.J0014" & " As tb1_J0014" '給付_療担_薬剤
        SqlSelect = SqlSelect & ", tb1.J0015" & " As tb1_J0015" '給付_療担_手技料
        SqlSelect = SqlSelect & ", tb1.J0016" & " As tb1_J0016" '給付_食事・生活
        SqlSelect = SqlSelect & ", tb1.J0017" & " As tb1_J0017" '給付_費用額_療担
        SqlSelect = SqlSelect & ", tb1.J0018" & " As tb1_J0018" '給付_療養費等
        ' J0019 is the last amount column. Its value is written to field 85 in the same
        ' 13-character signed format as fields 77 through 84.
        SqlSelect = SqlSelect & ", tb1.J0019" & " As tb1_J0019" '給付_費用額_計

        ' NENDO, TCD and HCD are listed a second time under the same alias names; both entries
        ' select the same column, so a lookup by name gets the same value either way.
        SqlSelect = SqlSelect & ", tb1.NENDO " & " As tb1_NENDO " '年度(H23形式)
        SqlSelect = SqlSelect & ", tb1.TCD " & " As tb1_TCD " '特定健診保険者コード 
        SqlSelect = SqlSelect & ", tb1.HCD " & " As tb1_HCD " '保険者コード 
        ' KBN is selected only here. It is the fourth key column that ties the inner query to this
        ' outer row.
        SqlSelect = SqlSelect & ", tb1.KBN " & " As tb1_KBN " '区分 
        ' Both queries read only JISY08KF711. The DIV column tells the summary row (8) apart from
        ' the six division rows (9 to 14).
        SqlSelect = SqlSelect & " from JISY08KF711 As tb1 "

        ' An empty insurer number selects every insurer in the prefecture. Any other value narrows
        ' the query to that single HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the text values are doubled, so O'x becomes O''x. Val keeps only
            ' the leading number, so "13" gives 13 and a non-numeric or empty prefecture gives 0.
            ' A row qualifies only if it has DIV=8, exists in 保険者マスタ, and its 報告マスタ J_FPD equals
            ' 1. HCD values 901 through 914 are excluded by string comparison.
            SqlSelect = SqlSelect & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "  and   tb1.DIV=8" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                        & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the empty-insurer branch, with an extra HCD match. The insurer number
            ' goes through Val, so "012" becomes HCD=12.
            SqlSelect = SqlSelect & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                        & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                        & "   and   tb1.DIV=8" _
                        & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                        & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                        & "  and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' The function starts as False and is set to True only after the Try block finishes.
        ' Because the Catch block rethrows, a caller either gets True or an exception.
        DJOY070112F02 = False

        Try
            ' dbj.ExecuteSql2 runs the text and returns a reader, which is consumed forward-only
            ' in the loop below.
            HIHO_TBL = dbj.ExecuteSql2(SqlSelect)

            ' When no summary row qualifies, nothing is appended, OUTCNT is unchanged and the
            ' function still returns True.
            If HIHO_TBL.HasRows = True Then
                ' Each qualifying DIV=8 row produces exactly one output record. An inner query is
                ' run for every such row.
                Do Until HIHO_TBL.Read = False     ' レコード（行）終了
                    '****************************************************************
                    WW_DATE = HIHO_TBL("tb1_NENDO")
                    '****************************************************************

                    '※　JISY08KF711　は、　月データから作成するFD（レコードあり）（分割テーブルから）
                    SqlSelect2 = ""
                    ' Selects the ten amount columns J0001 and J0011 to J0019 from each of the six
                    ' aliases, 60 columns in all. They are named tN_J00xx so the buffer can be
                    ' filled by name.
                    SqlSelect2 = SqlSelect2 & "SELECT " _
                        & "t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019," _
                        & "t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019," _
                        & "t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019," _
                        & "t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019," _
                        & "t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019," _
                        & "t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"

                    ' The same table appears six times. Each alias stands for a different division
                    ' row of one key.
                    SqlSelect2 = SqlSelect2 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' Pins all six aliases to the same NENDO, TCD, HCD and KBN, taken from the
                    ' current outer row. TCD and HCD are inserted without quotes, exactly as read;
                    ' KBN has its quotes doubled.
                    SqlSelect2 = SqlSelect2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " _
                                & " t1.NENDO='" & WW_DATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & HIHO_TBL("tb1_TCD") _
                                & " AND t1.HCD=" & HIHO_TBL("tb1_HCD") _
                                & " AND t1.KBN   = '" & Replace(HIHO_TBL("tb1_KBN").ToString, "'", "''") & "'"

                    ' The DIV arithmetic is done by SQL, so t1 gets DIV 9 and t6 gets DIV 14 (for
                    ' example, 03+8 = 11 for t3). A joined row exists only when all six division
                    ' rows are present; if any one is missing, the query returns no row.
                    SqlSelect2 = SqlSelect2 & " AND t1.DIV=01+8 AND t2.DIV=02+8 AND t3.DIV=03+8 AND t4.DIV=04+8 AND t5.DIV=05+8 AND t6.DIV=06+8"

                    ' Disposes the previous pass's reader before the variable is overwritten. The
                    ' reader from the last pass is disposed in the Finally block.
                    If GetDF_TBL IsNot Nothing Then GetDF_TBL.Dispose()
                    ' Runs the division query for this outer row. The outer reader HIHO_TBL
                    ' remains positioned on the current row while this runs.
                    GetDF_TBL = dbj.ExecuteSql2(SqlSelect2)

                    ' Slot index is (table number - 1) * 10 plus the column's position in J0001,
                    ' J0011 … J0019, counted from 0. Example: t3_J0014 lands in slot 2*10+4 = 24.
                    ' Slot 60 is never filled. A NULL column leaves its slot at its start value.
                    Dim WW_BUF(60) As String
                    ' Presets the listed slots to "0", so a missing joined row or a NULL column
                    ' yields zero amounts. Slots 0, 10, 20, 30, 40 and 50 (the J0001 columns) and
                    ' slots 7, 17, 27, 37, 47 and 57 (the J0017 columns) are not in the list. They
                    ' stay Nothing unless the query fills them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        WW_BUF(k) = "0"
                    Next

                    ' Only the first joined row is read. If the key matched more than one
                    ' combination, the later rows are ignored.
                    If GetDF_TBL.HasRows = True Then
                        GetDF_TBL.Read()
                        ' Each database value is converted to a String on assignment. The buffer
                        ' therefore holds text, which is compared and parsed numerically further
                        ' down.
                        If Not IsDBNull(GetDF_TBL("t1_J0001")) Then WW_BUF(0) = GetDF_TBL("t1_J0001")
                        If Not IsDBNull(GetDF_TBL("t1_J0011")) Then WW_BUF(1) = GetDF_TBL("t1_J0011")
                        If Not IsDBNull(GetDF_TBL("t1_J0012")) Then WW_BUF(2) = GetDF_TBL("t1_J0012")
                        If Not IsDBNull(GetDF_TBL("t1_J0013")) Then WW_BUF(3) = GetDF_TBL("t1_J0013")
                        If Not IsDBNull(GetDF_TBL("t1_J0014")) Then WW_BUF(4) = GetDF_TBL("t1_J0014")
                        If Not IsDBNull(GetDF_TBL("t1_J0015")) Then WW_BUF(5) = GetDF_TBL("t1_J0015")
                        If Not IsDBNull(GetDF_TBL("t1_J0016")) Then WW_BUF(6) = GetDF_TBL("t1_J0016")
                        If Not IsDBNull(GetDF_TBL("t1_J0017")) Then WW_BUF(7) = GetDF_TBL("t1_J0017")
                        If Not IsDBNull(GetDF_TBL("t1_J0018")) Then WW_BUF(8) = GetDF_TBL("t1_J0018")
                        If Not IsDBNull(GetDF_TBL("t1_J0019")) Then WW_BUF(9) = GetDF_TBL("t1_J0019")
                        ' The t2 block starts at slot 10. It mirrors the t1 mapping with every
                        ' index shifted by 10.
                        If Not IsDBNull(GetDF_TBL("t2_J0001")) Then WW_BUF(10) = GetDF_TBL("t2_J0001")
                        If Not IsDBNull(GetDF_TBL("t2_J0011")) Then WW_BUF(11) = GetDF_TBL("t2_J0011")
                        If Not IsDBNull(GetDF_TBL("t2_J0012")) Then WW_BUF(12) = GetDF_TBL("t2_J0012")
                        If Not IsDBNull(GetDF_TBL("t2_J0013")) Then WW_BUF(13) = GetDF_TBL("t2_J0013")
                        If Not IsDBNull(GetDF_TBL("t2_J0014")) Then WW_BUF(14) = GetDF_TBL("t2_J0014")
                        If Not IsDBNull(GetDF_TBL("t2_J0015")) Then WW_BUF(15) = GetDF_TBL("t2_J0015")
                        If Not IsDBNull(GetDF_TBL("t2_J0016")) Then WW_BUF(16) = GetDF_TBL("t2_J0016")
                        If Not IsDBNull(GetDF_TBL("t2_J0017")) Then WW_BUF(17) = GetDF_TBL("t2_J0017")
                        If Not IsDBNull(GetDF_TBL("t2_J0018")) Then WW_BUF(18) = GetDF_TBL("t2_J0018")
                        If Not IsDBNull(GetDF_TBL("t2_J0019")) Then WW_BUF(19) = GetDF_TBL("t2_J0019")
                        If Not IsDBNull(GetDF_TBL("t3_J0001")) Then WW_BUF(20) = GetDF_TBL("t3_J0001")
                        If Not IsDBNull(GetDF_TBL("t3_J0011")) Then WW_BUF(21) = GetDF_TBL("t3_J0011")
                        If Not IsDBNull(GetDF_TBL("t3_J0012")) Then WW_BUF(22) = GetDF_TBL("t3_J0012")
                        If Not IsDBNull(GetDF_TBL("t3_J0013")) Then WW_BUF(23) = GetDF_TBL("t3_J0013")
                        If Not IsDBNull(GetDF_TBL("t3_J0014")) Then WW_BUF(24) = GetDF_TBL("t3_J0014")
                        If Not IsDBNull(GetDF_TBL("t3_J0015")) Then WW_BUF(25) = GetDF_TBL("t3_J0015")
                        If Not IsDBNull(GetDF_TBL("t3_J0016")) Then WW_BUF(26) = GetDF_TBL("t3_J0016")
                        If Not IsDBNull(GetDF_TBL("t3_J0017")) Then WW_BUF(27) = GetDF_TBL("t3_J0017")
                        If Not IsDBNull(GetDF_TBL("t3_J0018")) Then WW_BUF(28) = GetDF_TBL("t3_J0018")
                        If Not IsDBNull(GetDF_TBL("t3_J0019")) Then WW_BUF(29) = GetDF_TBL("t3_J0019")
                        If Not IsDBNull(GetDF_TBL("t4_J0001")) Then WW_BUF(30) = GetDF_TBL("t4_J0001")
                        If Not IsDBNull(GetDF_TBL("t4_J0011")) Then WW_BUF(31) = GetDF_TBL("t4_J0011")
                        If Not IsDBNull(GetDF_TBL("t4_J0012")) Then WW_BUF(32) = GetDF_TBL("t4_J0012")
                        If Not IsDBNull(GetDF_TBL("t4_J0013")) Then WW_BUF(33) = GetDF_TBL("t4_J0013")
                        If Not IsDBNull(GetDF_TBL("t4_J0014")) Then WW_BUF(34) = GetDF_TBL("t4_J0014")
                        If Not IsDBNull(GetDF_TBL("t4_J0015")) Then WW_BUF(35) = GetDF_TBL("t4_J0015")
                        If Not IsDBNull(GetDF_TBL("t4_J0016")) Then WW_BUF(36) = GetDF_TBL("t4_J0016")
                        If Not IsDBNull(GetDF_TBL("t4_J0017")) Then WW_BUF(37) = GetDF_TBL("t4_J0017")
                        If Not IsDBNull(GetDF_TBL("t4_J0018")) Then WW_BUF(38) = GetDF_TBL("t4_J0018")
                        If Not IsDBNull(GetDF_TBL("t4_J0019")) Then WW_BUF(39) = GetDF_TBL("t4_J0019")
                        If Not IsDBNull(GetDF_TBL("t5_J0001")) Then WW_BUF(40) = GetDF_TBL("t5_J0001")
                        If Not IsDBNull(GetDF_TBL("t5_J0011")) Then WW_BUF(41) = GetDF_TBL("t5_J0011")
                        If Not IsDBNull(GetDF_TBL("t5_J0012")) Then WW_BUF(42) = GetDF_TBL("t5_J0012")
                        If Not IsDBNull(GetDF_TBL("t5_J0013")) Then WW_BUF(43) = GetDF_TBL("t5_J0013")
                        If Not IsDBNull(GetDF_TBL("t5_J0014")) Then WW_BUF(44) = GetDF_TBL("t5_J0014")
                        If Not IsDBNull(GetDF_TBL("t5_J0015")) Then WW_BUF(45) = GetDF_TBL("t5_J0015")
                        If Not IsDBNull(GetDF_TBL("t5_J0016")) Then WW_BUF(46) = GetDF_TBL("t5_J0016")
                        If Not IsDBNull(GetDF_TBL("t5_J0017")) Then WW_BUF(47) = GetDF_TBL("t5_J0017")
                        If Not IsDBNull(GetDF_TBL("t5_J0018")) Then WW_BUF(48) = GetDF_TBL("t5_J0018")
                        If Not IsDBNull(GetDF_TBL("t5_J0019")) Then WW_BUF(49) = GetDF_TBL("t5_J0019")
                        ' The t6 block fills slots 50 to 59, which completes the 60 columns read
                        ' from the joined row.
                        If Not IsDBNull(GetDF_TBL("t6_J0001")) Then WW_BUF(50) = GetDF_TBL("t6_J0001")
                        If Not IsDBNull(GetDF_TBL("t6_J0011")) Then WW_BUF(51) = GetDF_TBL("t6_J0011")
                        If Not IsDBNull(GetDF_TBL("t6_J0012")) Then WW_BUF(52) = GetDF_TBL("t6_J0012")
                        If Not IsDBNull(GetDF_TBL("t6_J0013")) Then WW_BUF(53) = GetDF_TBL("t6_J0013")
                        If Not IsDBNull(GetDF_TBL("t6_J0014")) Then WW_BUF(54) = GetDF_TBL("t6_J0014")
                        If Not IsDBNull(GetDF_TBL("t6_J0015")) Then WW_BUF(55) = GetDF_TBL("t6_J0015")
                        If Not IsDBNull(GetDF_TBL("t6_J0016")) Then WW_BUF(56) = GetDF_TBL("t6_J0016")
                        If Not IsDBNull(GetDF_TBL("t6_J0017")) Then WW_BUF(57) = GetDF_TBL("t6_J0017")
                        If Not IsDBNull(GetDF_TBL("t6_J0018")) Then WW_BUF(58) = GetDF_TBL("t6_J0018")
                        If Not IsDBNull(GetDF_TBL("t6_J0019")) Then WW_BUF(59) = GetDF_TBL("t6_J0019")
                    Else
                        '有効レコード無し
                    End If

                    ' The names of these locals do not follow the buffer layout. This group takes
                    ' slots 0, 10, 20, 30, 40 and 50, which is J0001 from divisions 9 through 14
                    ' in order. These values become fields 48 through 53, padded to 10.
                    Dim w被保数 As String = WW_BUF(0)
                    Dim w給付_件数医 As String = WW_BUF(10)
                    Dim w給付_内金_文書料 As String = WW_BUF(20)
                    Dim w給付_内金_検診料 As String = WW_BUF(30)
                    Dim w給付_療担_薬剤 As String = WW_BUF(40)
                    Dim w給付_療担_手技料 As String = WW_BUF(50)

                    ' This group takes slots 1, 11, 21, 31, 41 and 51, which is J0011 from
                    ' divisions 9 through 14. Each value becomes the first field of its division's
                    ' nine-field block: fields 86, 95, 104, 113, 122 and 131.
                    Dim w給付_費用額_療担 As String = WW_BUF(1)
                    Dim w給付_療養費等 As String = WW_BUF(11)
                    Dim w給付_費用額_計 As String = WW_BUF(21)
                    Dim w給付_食事生活負担 As String = WW_BUF(31)
                    Dim w療担の１点数 As String = WW_BUF(41)
                    Dim w療担の２点数 As String = WW_BUF(51)

                    ' This group is J0012 from divisions 9 through 14. Each value lands second in
                    ' its block, at fields 87, 96, 105, 114, 123 and 132.
                    Dim w給付_費用額_療担_1の2 As String = WW_BUF(2)
                    Dim w給付_療養費等_1の2 As String = WW_BUF(12)
                    Dim w給付_費用額_計_1の2 As String = WW_BUF(22)
                    Dim w給付_食事生活負担_1の2 As String = WW_BUF(32)
                    Dim w療担の１点数_の2 As String = WW_BUF(42)
                    Dim w療担の２点数_の2 As String = WW_BUF(52)

                    ' This group is J0013 from divisions 9 through 14. It feeds fields 88, 97,
                    ' 106, 115, 124 and 133.
                    Dim w給付_費用額_療担_東大n1 As String = WW_BUF(3)
                    Dim w給付_療養費等_東大n1 As String = WW_BUF(13)
                    Dim w給付_費用額_計_東大n1 As String = WW_BUF(23)
                    Dim w給付_食事生活負担_東大n1 As String = WW_BUF(33)
                    Dim w療担の１点数_の東大n1 As String = WW_BUF(43)
                    Dim w療担の２点数_の東大n1 As String = WW_BUF(53)

                    ' This group is J0014 from divisions 9 through 14. It feeds fields 89, 98,
                    ' 107, 116, 125 and 134.
                    Dim w給付_費用額_療担_東大n2 As String = WW_BUF(4)
                    Dim w給付_療養費等_東大n2 As String = WW_BUF(14)
                    Dim w給付_費用額_計_東大n2 As String = WW_BUF(24)
                    Dim w給付_食事生活負担_東大n2 As String = WW_BUF(34)
                    Dim w療担の１点数_の東大n2 As String = WW_BUF(44)
                    Dim w療担の２点数_の東大n2 As String = WW_BUF(54)


                    ' This group is J0015 from divisions 9 through 14. It feeds fields 90, 99,
                    ' 108, 117, 126 and 135.
                    Dim w給付_費用額_療担_東大n3 As String = WW_BUF(5)
                    Dim w給付_療養費等_東大n3 As String = WW_BUF(15)
                    Dim w給付_費用額_計_東大n3 As String = WW_BUF(25)
                    Dim w給付_食事生活負担_東大n3 As String = WW_BUF(35)
                    Dim w療担の１点数_の東大n3 As String = WW_BUF(45)
                    Dim w療担の２点数_の東大n3 As String = WW_BUF(55)

                    ' This group is J0016 from divisions 9 through 14. It feeds fields 91, 100,
                    ' 109, 118, 127 and 136.
                    Dim w給付_費用額_療担_東大n4 As String = WW_BUF(6)
                    Dim w給付_療養費等_東大n4 As String = WW_BUF(16)
                    Dim w給付_費用額_計_東大n4 As String = WW_BUF(26)
                    Dim w給付_食事生活負担_東大n4 As String = WW_BUF(36)
                    Dim w療担の１点数_の東大n4 As String = WW_BUF(46)
                    Dim w療担の２点数_の東大n4 As String = WW_BUF(56)


                    ' This group is J0017 from divisions 9 through 14. These six values, like
                    ' tb1_J0017, are multiplied by 100000 before formatting into fields 92, 101,
                    ' 110, 119, 128 and 137.
                    Dim w給付_費用額_療担_東大n5 As String = WW_BUF(7)
                    Dim w給付_療養費等_東大n5 As String = WW_BUF(17)
                    Dim w給付_費用額_計_東大n5 As String = WW_BUF(27)
                    Dim w給付_食事生活負担_東大n5 As String = WW_BUF(37)
                    Dim w療担の１点数_の東大n5 As String = WW_BUF(47)
                    Dim w療担の２点数_の東大n5 As String = WW_BUF(57)


                    ' This group is J0018 from divisions 9 through 14. It feeds fields 93, 102,
                    ' 111, 120, 129 and 138.
                    Dim w給付_費用額_療担_東大n6 As String = WW_BUF(8)
                    Dim w給付_療養費等_東大n6 As String = WW_BUF(18)
                    Dim w給付_費用額_計_東大n6 As String = WW_BUF(28)
                    Dim w給付_食事生活負担_東大n6 As String = WW_BUF(38)
                    Dim w療担の１点数_の東大n6 As String = WW_BUF(48)
                    Dim w療担の２点数_の東大n6 As String = WW_BUF(58)


                    ' This group is J0019 from divisions 9 through 14. It feeds the last field of
                    ' each block: 94, 103, 112, 121, 130 and 139.
                    Dim w給付_費用額_療担_東大n7 As String = WW_BUF(9)
                    Dim w給付_療養費等_東大n7 As String = WW_BUF(19)
                    Dim w給付_費用額_計_東大n7 As String = WW_BUF(29)
                    Dim w給付_食事生活負担_東大n7 As String = WW_BUF(39)
                    Dim w療担の１点数_の東大n7 As String = WW_BUF(49)
                    Dim w療担の２点数_の東大n7 As String = WW_BUF(59)

                    ' OUTCNT is shared state outside this method. It is incremented before use, so
                    ' the new record occupies the column just after the last one written by any
                    ' earlier call.
                    OUTCNT = OUTCNT + 1
                    ' Preserve keeps the earlier records while only the last dimension grows to
                    ' OUTCNT. The field dimension stays fixed at 0 to 200, so the field indices
                    ' must stay at or below 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ''レコード区分
                    JISYFDW(0, OUTCNT) = Date.Parse(HIHO_TBL("tb1_NENDO")).ToString("yy")
                    '' 2.保険者番号(都道府県)
                    JISYFDW(1, OUTCNT) = Val(HIHO_TBL("tb1_TCD")).ToString("00")
                    '' 3.保険者番号(保険者)
                    JISYFDW(2, OUTCNT) = Val(HIHO_TBL("tb1_HCD")).ToString("000")
                    '' 4.作成月
                    JISYFDW(3, OUTCNT) = "02"  '２月
                    '' 5.作成年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '' 6.保険者区分	
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & HIHO_TBL("tb1_HCD") & " and TCD=" & HIHO_TBL("tb1_TCD"))).ToString("0")
                    '' 7.空白
                    JISYFDW(6, OUTCNT) = Space(84)


                    '' 45.療養の給付と食事・生活負担
                    '' 給付_被保険者_療養の給付と食事・生活負担
                    JISYFDW(47, OUTCNT) = If(LenB(HIHO_TBL("tb1_J0001")) < 10, HIHO_TBL("tb1_J0001") & Space(10 - LenB(HIHO_TBL("tb1_J0001"))), HIHO_TBL("tb1_J0001"))

                    ''０７－７条－特２号図参照（満年度）

                    '             77 給付（国（医））_件数医
                    JISYFDW(77, OUTCNT) = If(HIHO_TBL("tb1_J0011") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0011"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0011"))).ToString("000000000000"))
                    '            78 給付（国（医））_内金_文書料
                    JISYFDW(78, OUTCNT) = If(HIHO_TBL("tb1_J0012") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0012"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0012"))).ToString("000000000000"))
                    '            79 給付（国（医））_内金_検診料
                    JISYFDW(79, OUTCNT) = If(HIHO_TBL("tb1_J0013") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0013"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0013"))).ToString("000000000000"))
                    '             80 給付（国（医））_療担_薬剤
                    JISYFDW(80, OUTCNT) = If(HIHO_TBL("tb1_J0014") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0014"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0014"))).ToString("000000000000"))
                    '            81 給付（国（医））_療担_手技料
                    JISYFDW(81, OUTCNT) = If(HIHO_TBL("tb1_J0015") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0015"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0015"))).ToString("000000000000"))
                    '            82 給付（国（医））_食事・生活
                    JISYFDW(82, OUTCNT) = If(HIHO_TBL("tb1_J0016") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0016"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0016"))).ToString("000000000000"))
                    ' 給付（国（医））_費用額_療担
                    JISYFDW(83, OUTCNT) = If(HIHO_TBL("tb1_J0017") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0017") * 100000)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0017") * 100000)).ToString("000000000000"))
                    '            84 給付（国（医））_療養費等
                    JISYFDW(84, OUTCNT) = If(HIHO_TBL("tb1_J0018") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0018"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0018"))).ToString("000000000000"))
                    '            85 給付（国（医））_費用額_計
                    JISYFDW(85, OUTCNT) = If(HIHO_TBL("tb1_J0019") >= 0,
                                        "0" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0019"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(HIHO_TBL("tb1_J0019"))).ToString("000000000000"))


                    ' Pads division 9's J0001 with trailing spaces up to 10 by the LenB measure;
                    ' longer values pass through unchanged. For example, "1234" becomes "1234"
                    ' followed by six spaces.
                    JISYFDW(48, OUTCNT) = If(LenB(w被保数) < 10, w被保数 & Space(10 - LenB(w被保数)), w被保数)

                    ' Fields 86 through 94 hold division 9's J0011 through J0019. The string is
                    ' compared numerically: a value of zero or more gets a "0" prefix and a
                    ' negative value gets "-", followed by the absolute value in 12 zero-padded
                    ' digits. For example, 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". Fractions are rounded by the format, and values wider than
                    ' 12 digits print in full.
                    JISYFDW(86, OUTCNT) = If(w給付_費用額_療担 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w給付_費用額_療担_1の2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担_1の2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担_1の2)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w給付_費用額_療担_東大n1 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n1)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n1)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w給付_費用額_療担_東大n2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n2)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(w給付_費用額_療担_東大n3 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n3)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n3)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w給付_費用額_療担_東大n4 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n4)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n4)).ToString("000000000000"))
                    ' The J0017 value is scaled by 100000 before the sign and digits are applied.
                    ' For example, 0.0123 becomes 1230, which gives "0000000001230".
                    JISYFDW(92, OUTCNT) = If(w給付_費用額_療担_東大n5 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n5 * 100000)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n5 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(w給付_費用額_療担_東大n6 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n6)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n6)).ToString("000000000000"))
                    ' Field 94 closes division 9's block. Division 10's block follows at fields 95
                    ' through 103.
                    JISYFDW(94, OUTCNT) = If(w給付_費用額_療担_東大n7 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n7)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_療担_東大n7)).ToString("000000000000"))


                    ' Pads division 10's J0001 to 10 in the same way as field 48, and stores it as
                    ' field 49.
                    JISYFDW(49, OUTCNT) = If(LenB(w給付_件数医) < 10, w給付_件数医 & Space(10 - LenB(w給付_件数医)), w給付_件数医)

                    ' Fields 95 through 103 hold division 10's J0011 through J0019, using the same
                    ' signed 13-character format.
                    JISYFDW(95, OUTCNT) = If(w給付_療養費等 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w給付_療養費等_1の2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等_1の2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等_1の2)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w給付_療養費等_東大n1 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n1)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n1)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w給付_療養費等_東大n2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n2)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w給付_療養費等_東大n3 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n3)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n3)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(w給付_療養費等_東大n4 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n4)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n4)).ToString("000000000000"))
                    ' Division 10's J0017 gets the same 100000 scaling as every other J0017 value.
                    JISYFDW(101, OUTCNT) = If(w給付_療養費等_東大n5 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n5 * 100000)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n5 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(w給付_療養費等_東大n6 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n6)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n6)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(w給付_療養費等_東大n7 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n7)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_療養費等_東大n7)).ToString("000000000000"))


                    ' Pads division 11's J0001 to 10 and stores it as field 50.
                    JISYFDW(50, OUTCNT) = If(LenB(w給付_内金_文書料) < 10, w給付_内金_文書料 & Space(10 - LenB(w給付_内金_文書料)), w給付_内金_文書料)

                    ' Fields 104 through 112 hold division 11's J0011 through J0019. With no
                    ' joined row, they all become "0000000000000".
                    JISYFDW(104, OUTCNT) = If(w給付_費用額_計 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(w給付_費用額_計_1の2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計_1の2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計_1の2)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(w給付_費用額_計_東大n1 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n1)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n1)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(w給付_費用額_計_東大n2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n2)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(w給付_費用額_計_東大n3 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n3)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n3)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(w給付_費用額_計_東大n4 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n4)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n4)).ToString("000000000000"))
                    ' Division 11's J0017 is scaled by 100000. For example, 2 becomes 200000,
                    ' which gives "0000000200000".
                    JISYFDW(110, OUTCNT) = If(w給付_費用額_計_東大n5 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n5 * 100000)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n5 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(w給付_費用額_計_東大n6 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n6)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n6)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(w給付_費用額_計_東大n7 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n7)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_費用額_計_東大n7)).ToString("000000000000"))


                    ' Pads division 12's J0001 to 10 and stores it as field 51.
                    JISYFDW(51, OUTCNT) = If(LenB(w給付_内金_検診料) < 10, w給付_内金_検診料 & Space(10 - LenB(w給付_内金_検診料)), w給付_内金_検診料)

                    ' Fields 113 through 121 hold division 12's J0011 through J0019, in the same
                    ' signed format.
                    JISYFDW(113, OUTCNT) = If(w給付_食事生活負担 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(w給付_食事生活負担_1の2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担_1の2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担_1の2)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(w給付_食事生活負担_東大n1 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n1)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n1)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(w給付_食事生活負担_東大n2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n2)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(w給付_食事生活負担_東大n3 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n3)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n3)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(w給付_食事生活負担_東大n4 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n4)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n4)).ToString("000000000000"))
                    ' Division 12's J0017 gets the 100000 scaling, like the other J0017 values.
                    JISYFDW(119, OUTCNT) = If(w給付_食事生活負担_東大n5 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n5 * 100000)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n5 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(w給付_食事生活負担_東大n6 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n6)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n6)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(w給付_食事生活負担_東大n7 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n7)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w給付_食事生活負担_東大n7)).ToString("000000000000"))

                    ' Pads division 13's J0001 to 10 and stores it as field 52.
                    JISYFDW(52, OUTCNT) = If(LenB(w給付_療担_薬剤) < 10, w給付_療担_薬剤 & Space(10 - LenB(w給付_療担_薬剤)), w給付_療担_薬剤)

                    ' Fields 122 through 130 hold division 13's J0011 through J0019, in the same
                    ' signed format.
                    JISYFDW(122, OUTCNT) = If(w療担の１点数 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(w療担の１点数_の2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数_の2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数_の2)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(w療担の１点数_の東大n1 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n1)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n1)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(w療担の１点数_の東大n2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n2)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(w療担の１点数_の東大n3 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n3)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n3)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(w療担の１点数_の東大n4 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n4)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n4)).ToString("000000000000"))
                    ' Division 13's J0017 gets the 100000 scaling. A negative value keeps its "-"
                    ' prefix after scaling, so -0.5 gives "-000000050000".
                    JISYFDW(128, OUTCNT) = If(w療担の１点数_の東大n5 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n5 * 100000)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n5 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(w療担の１点数_の東大n6 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n6)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n6)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(w療担の１点数_の東大n7 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n7)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の１点数_の東大n7)).ToString("000000000000"))

                    ' Pads division 14's J0001 to 10 and stores it as field 53, the last of the
                    ' padded count fields.
                    JISYFDW(53, OUTCNT) = If(LenB(w給付_療担_手技料) < 10, w給付_療担_手技料 & Space(10 - LenB(w給付_療担_手技料)), w給付_療担_手技料)

                    ' Fields 131 through 139 hold division 14's J0011 through J0019, in the same
                    ' signed format.
                    JISYFDW(131, OUTCNT) = If(w療担の２点数 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(w療担の２点数_の2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数_の2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数_の2)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(w療担の２点数_の東大n1 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n1)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n1)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(w療担の２点数_の東大n2 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n2)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n2)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(w療担の２点数_の東大n3 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n3)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n3)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(w療担の２点数_の東大n4 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n4)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n4)).ToString("000000000000"))
                    ' Division 14's J0017 gets the 100000 scaling.
                    JISYFDW(137, OUTCNT) = If(w療担の２点数_の東大n5 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n5 * 100000)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n5 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(w療担の２点数_の東大n6 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n6)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n6)).ToString("000000000000"))
                    ' Field 139 is the highest field this method writes. The other fields up to
                    ' 200 are left as they are in the new column.
                    JISYFDW(139, OUTCNT) = If(w療担の２点数_の東大n7 >= 0,
                                        "0" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n7)).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(w療担の２点数_の東大n7)).ToString("000000000000"))
                Loop
            Else
                '有効レコード無し
            End If

            '終了
            Exit Try
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception. This applies to any failure in the query, the conversion or the
            ' formatting.
            Throw New Exception("DJOY070112F02 " + ex.Message, ex)
        Finally
            ' Runs on both completion and failure. It releases whichever inner reader is still
            ' open.
            If GetDF_TBL IsNot Nothing Then GetDF_TBL.Dispose()
            ' Both readers are disposed after both normal completion and failure.
            If HIHO_TBL IsNot Nothing Then HIHO_TBL.Dispose()
        End Try

        ' Reached only when the Try block finished without an exception.
        DJOY070112F02 = True
    End Function

End Class
