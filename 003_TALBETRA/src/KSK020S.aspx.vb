' Builds fixed-layout information-provision records for a care-level distribution table from the
' JISY08F211 summary table. A first query picks the division-10 rows for a year range and a
' prefecture, optionally narrowed to one insurer. Each row must belong to an insurer listed in
' 保険者マスタ and flagged in 報告マスタ. For each such row, a second query self-joins the same table six
' times to fetch the matching rows with divisions 11 to 16. Values from both queries are formatted
' into one new column of the class-level JISYFDW work array, at the class-level counter OUTCNT,
' which this method increments once per summary row. The method either returns True after the loop
' or throws an exception carrying its name.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI
Imports System.Web

Partial Class FPDCLASSjH30
    ''' <summary>
    ''' 情報提供データ作成【要介護度分布（表５－１６）】
    ''' </summary>
    ''' <param name="g開始年度">開始年度</param>
    ''' <param name="g終了年度">終了年度</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    ''' <param name="gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ">保険者番号</param>
    ''' <returns>正常終了時True</returns>
    ''' <history>
    '''     2023/02/13  介護度総人口・所得段階加入者構成に関する情報追加
    ''' </history>
    Public Function DJOY08032F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rs walks the summary rows. rs2 is reused for the detail query of each summary row; it is
        ' disposed before each reuse and again in Finally.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim rs2 As System.Data.Odbc.OdbcDataReader = Nothing
        ' strSQL is built once for the summary rows. strSQL2 is rebuilt from an empty string for
        ' every summary row.
        Dim strSQL As String = ""         'SQL
        Dim strSQL2 As String = ""        '明細取得用SQL

        ''''''''''''''''''
        ' 情報提供用データ取得
        ''''''''''''''''''
        strSQL = "Select "
        ' The tb1_NENDO, tb1_TCD and tb1_HCD aliases are read back by name in the loop. They key
        ' the detail query and fill the record header fields 00 to 02 and 05.
        strSQL &= " tb1.NENDO As tb1_NENDO"  '下記関連(年度)
        strSQL &= ", tb1.TCD As tb1_TCD"    '下記関連(都道府県コード)
        strSQL &= ", tb1.HCD As tb1_HCD"    '下記関連(保険者コード)
        '---------------------------------------------2023/02/13 start
        strSQL &= ", tb1.J0001 As tb1_J0001"
        ' J0001 and J0011 to J0019 of the division-10 row feed output positions 47 and 77 to 85
        ' directly, without going through the detail query.
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        '---------------------------------------------2023/02/13 end
        strSQL &= ", tb1.NENDO  As tb1_NENDO "    '下記関連(年度)
        strSQL &= ", tb1.TCD  As tb1_TCD "    '下記関連(都道府県コード)
        strSQL &= ", tb1.HCD  As tb1_HCD "    '下記関連(保険者コード)

        ' The detail query below joins this same table six times. Only the DIV value tells a
        ' summary row apart from its detail rows.
        strSQL &= " from JISY08F211 As tb1 "

        '**** データ取得方法変更 *********************************************************************
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer number, all insurers of the prefecture pass. The year bounds are
            ' quoted, with embedded single quotes doubled; the prefecture number is appended
            ' unquoted, so it must be a numeric literal. A row passes only if its insurer exists
            ' in 保険者マスタ for the same prefecture and its 報告マスタ J_FPD is 1. As a scalar subquery,
            ' the 報告マスタ lookup may match at most one row per prefecture and insurer.
            strSQL &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & _
                      "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and " & _
                      "  tb1.DIV=10" & " and " & _
                      "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                      " tb1.HCD and TCD=tb1.TCD) " & " and " & _
                      "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & _
                      " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, plus an equality on HCD, so only the given
            ' insurer's rows across the year range are returned. The insurer number is also
            ' appended unquoted.
            strSQL &= " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & _
            "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & "  and " & _
            "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & "  and " & _
            "  tb1.DIV=10" & " and " & _
            "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
            " tb1.HCD and TCD=tb1.TCD) " & " and " & _
            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & _
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        '広域連合(DIV=10)の場合、保険者番号=901～914は対象外とする

        DJOY08032F03 = False

        ' Any failure inside is rethrown wrapped, whether it comes from either query or from a
        ' value that fails to parse. So the function either throws or reaches the final True.
        Try
            ' dbj.ExecuteSql2 hands back an OdbcDataReader that is read forward only. The detail
            ' query for each row is issued while this reader is still open.
            rs = dbj.ExecuteSql2(strSQL)
            ' With no matching summary rows, nothing is appended to JISYFDW and OUTCNT is left
            ' unchanged. The function still returns True in that case.
            If rs.HasRows Then
                ' Each summary row yields exactly one new column of JISYFDW, so the number of
                ' records produced equals the number of rows this query returns.
                Do Until rs.Read = False
                    ''''''''''''''''''
                    ' 明細情報取得
                    ''''''''''''''''''
                    '該当年度の詳細データを取得
                    Dim nendo As DateTime = rs.Item("tb1_NENDO")

                    ' The year was taken as a DateTime and is rendered as yyyy/MM/dd in the WHERE
                    ' clause below. This compares the detail rows against the exact NENDO of the
                    ' current summary row.
                    strSQL2 = ""
                    ' The select list is six identical blocks of ten columns, one per alias t1 to
                    ' t6, each as J0001 then J0011 to J0019. The reads below tell the blocks apart
                    ' by the alias prefix (t1_ to t6_).
                    strSQL2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019" & _
                               ",t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019" & _
                               ",t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019" & _
                               ",t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019" & _
                               ",t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019" & _
                               ",t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' Six copies of the same table are joined on NENDO, TCD and HCD, giving one
                    ' row per year and insurer with all six detail divisions side by side. If any
                    ' one of the six division rows is missing for that key, the join returns no
                    ' row.
                    strSQL2 &= " FROM JISY08F211 As t1,JISY08F211 As t2,JISY08F211 As t3,JISY08F211 As t4,JISY08F211 As t5,JISY08F211 As t6"    'テーブルエイリアシング『t5,t6』を追加
                    strSQL2 &= " WHERE " & _
                               "t1.NENDO = t2.NENDO AND " & _
                               "t1.TCD   = t2.TCD AND " & _
                               "t1.HCD   = t2.HCD AND " & _
                               "t1.NENDO = t3.NENDO AND " & _
                               "t1.TCD   = t3.TCD AND " & _
                               "t1.HCD   = t3.HCD AND " & _
                               "t1.NENDO = t4.NENDO AND " & _
                               "t1.TCD   = t4.TCD AND " & _
                               "t1.HCD   = t4.HCD AND " & _
                               "t1.NENDO = t5.NENDO AND " & _
                               "t1.TCD   = t5.TCD AND " & _
                               "t1.HCD   = t5.HCD AND " & _
                               "t1.NENDO = t6.NENDO AND " & _
                               "t1.TCD   = t6.TCD AND " & _
                               "t1.HCD   = t6.HCD AND " & _
                               " t1.NENDO='" & nendo.ToString("yyyy/MM/dd") & "' AND " & _
                               "t1.TCD=" & rs.Item("tb1_TCD") & _
                               " AND t1.HCD=" & rs.Item("tb1_HCD")
                    ' The database evaluates each sum, so t1 to t6 are pinned to DIV 11, 12, 13,
                    ' 14, 15 and 16 respectively, while the outer query selected DIV 10.
                    strSQL2 &= " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"
                    ' The previous summary row's detail reader is closed before a new one is
                    ' opened, so at most one detail reader exists at a time beside rs.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    ' The detail reader is opened through dbj while rs is still being read, so two
                    ' readers are open together during each pass.
                    rs2 = dbj.ExecuteSql2(strSQL2)


                    '計算用変数クリア
                    Dim strTemp(60) As String
                    ' Slots in this list start as "0" so that a missing detail row or a NULL
                    ' column still formats as zero below. The list covers offsets 1 to 6, 8 and 9
                    ' of each ten-slot block; offsets 0 and 7 of each block are not preset here.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        strTemp(k) = "0"
                    Next

                    '最終月の値を採用
                    If rs2.Read Then
                        ' strTemp holds blocks of ten: block k (0 for t1 up to 5 for t6) keeps
                        ' J0001 at 10k and J0011 to J0019 at 10k+1 to 10k+9. For example, t4_J0013
                        ' lands at 30+3 = 33. Only the first detail row is read; a NULL column
                        ' leaves its slot at the preset.
                        If IsDBNull(rs2!t1_J0001) = False Then strTemp(0) = rs2!t1_J0001
                        If IsDBNull(rs2!t1_J0011) = False Then strTemp(1) = rs2!t1_J0011
                        If IsDBNull(rs2!t1_J0012) = False Then strTemp(2) = rs2!t1_J0012
                        If IsDBNull(rs2!t1_J0013) = False Then strTemp(3) = rs2!t1_J0013
                        If IsDBNull(rs2!t1_J0014) = False Then strTemp(4) = rs2!t1_J0014
                        If IsDBNull(rs2!t1_J0015) = False Then strTemp(5) = rs2!t1_J0015
                        If IsDBNull(rs2!t1_J0016) = False Then strTemp(6) = rs2!t1_J0016
                        If IsDBNull(rs2!t1_J0017) = False Then strTemp(7) = rs2!t1_J0017
                        If IsDBNull(rs2!t1_J0018) = False Then strTemp(8) = rs2!t1_J0018
                        If IsDBNull(rs2!t1_J0019) = False Then strTemp(9) = rs2!t1_J0019
                        ' Block 1, slots 10 to 19, holds the DIV 12 row.
                        If IsDBNull(rs2!t2_J0001) = False Then strTemp(10) = rs2!t2_J0001
                        If IsDBNull(rs2!t2_J0011) = False Then strTemp(11) = rs2!t2_J0011
                        If IsDBNull(rs2!t2_J0012) = False Then strTemp(12) = rs2!t2_J0012
                        If IsDBNull(rs2!t2_J0013) = False Then strTemp(13) = rs2!t2_J0013
                        If IsDBNull(rs2!t2_J0014) = False Then strTemp(14) = rs2!t2_J0014
                        If IsDBNull(rs2!t2_J0015) = False Then strTemp(15) = rs2!t2_J0015
                        If IsDBNull(rs2!t2_J0016) = False Then strTemp(16) = rs2!t2_J0016
                        If IsDBNull(rs2!t2_J0017) = False Then strTemp(17) = rs2!t2_J0017
                        If IsDBNull(rs2!t2_J0018) = False Then strTemp(18) = rs2!t2_J0018
                        If IsDBNull(rs2!t2_J0019) = False Then strTemp(19) = rs2!t2_J0019
                        ' Block 2, slots 20 to 29, holds the DIV 13 row.
                        If IsDBNull(rs2!t3_J0001) = False Then strTemp(20) = rs2!t3_J0001
                        If IsDBNull(rs2!t3_J0011) = False Then strTemp(21) = rs2!t3_J0011
                        If IsDBNull(rs2!t3_J0012) = False Then strTemp(22) = rs2!t3_J0012
                        If IsDBNull(rs2!t3_J0013) = False Then strTemp(23) = rs2!t3_J0013
                        If IsDBNull(rs2!t3_J0014) = False Then strTemp(24) = rs2!t3_J0014
                        If IsDBNull(rs2!t3_J0015) = False Then strTemp(25) = rs2!t3_J0015
                        If IsDBNull(rs2!t3_J0016) = False Then strTemp(26) = rs2!t3_J0016
                        If IsDBNull(rs2!t3_J0017) = False Then strTemp(27) = rs2!t3_J0017
                        If IsDBNull(rs2!t3_J0018) = False Then strTemp(28) = rs2!t3_J0018
                        If IsDBNull(rs2!t3_J0019) = False Then strTemp(29) = rs2!t3_J0019
                        ' Block 3, slots 30 to 39, holds the DIV 14 row.
                        If IsDBNull(rs2!t4_J0001) = False Then strTemp(30) = rs2!t4_J0001
                        If IsDBNull(rs2!t4_J0011) = False Then strTemp(31) = rs2!t4_J0011
                        If IsDBNull(rs2!t4_J0012) = False Then strTemp(32) = rs2!t4_J0012
                        If IsDBNull(rs2!t4_J0013) = False Then strTemp(33) = rs2!t4_J0013
                        If IsDBNull(rs2!t4_J0014) = False Then strTemp(34) = rs2!t4_J0014
                        If IsDBNull(rs2!t4_J0015) = False Then strTemp(35) = rs2!t4_J0015
                        If IsDBNull(rs2!t4_J0016) = False Then strTemp(36) = rs2!t4_J0016
                        If IsDBNull(rs2!t4_J0017) = False Then strTemp(37) = rs2!t4_J0017
                        If IsDBNull(rs2!t4_J0018) = False Then strTemp(38) = rs2!t4_J0018
                        If IsDBNull(rs2!t4_J0019) = False Then strTemp(39) = rs2!t4_J0019
                        ' Block 4, slots 40 to 49, holds the DIV 15 row.
                        If IsDBNull(rs2!t5_J0001) = False Then strTemp(40) = rs2!t5_J0001
                        If IsDBNull(rs2!t5_J0011) = False Then strTemp(41) = rs2!t5_J0011
                        If IsDBNull(rs2!t5_J0012) = False Then strTemp(42) = rs2!t5_J0012
                        If IsDBNull(rs2!t5_J0013) = False Then strTemp(43) = rs2!t5_J0013
                        If IsDBNull(rs2!t5_J0014) = False Then strTemp(44) = rs2!t5_J0014
                        If IsDBNull(rs2!t5_J0015) = False Then strTemp(45) = rs2!t5_J0015
                        If IsDBNull(rs2!t5_J0016) = False Then strTemp(46) = rs2!t5_J0016
                        If IsDBNull(rs2!t5_J0017) = False Then strTemp(47) = rs2!t5_J0017
                        If IsDBNull(rs2!t5_J0018) = False Then strTemp(48) = rs2!t5_J0018
                        If IsDBNull(rs2!t5_J0019) = False Then strTemp(49) = rs2!t5_J0019
                        ' Block 5, slots 50 to 59, holds the DIV 16 row; slot 60 of the array is
                        ' never filled.
                        If IsDBNull(rs2!t6_J0001) = False Then strTemp(50) = rs2!t6_J0001
                        If IsDBNull(rs2!t6_J0011) = False Then strTemp(51) = rs2!t6_J0011
                        If IsDBNull(rs2!t6_J0012) = False Then strTemp(52) = rs2!t6_J0012
                        If IsDBNull(rs2!t6_J0013) = False Then strTemp(53) = rs2!t6_J0013
                        If IsDBNull(rs2!t6_J0014) = False Then strTemp(54) = rs2!t6_J0014
                        If IsDBNull(rs2!t6_J0015) = False Then strTemp(55) = rs2!t6_J0015
                        If IsDBNull(rs2!t6_J0016) = False Then strTemp(56) = rs2!t6_J0016
                        If IsDBNull(rs2!t6_J0017) = False Then strTemp(57) = rs2!t6_J0017
                        If IsDBNull(rs2!t6_J0018) = False Then strTemp(58) = rs2!t6_J0018
                        If IsDBNull(rs2!t6_J0019) = False Then strTemp(59) = rs2!t6_J0019
                    End If

                    '変数へ転記
                    Dim J0001 As String = strTemp(0)
                    ' J0101 to J0141 take slot 0 (the J0001 column) of blocks 1 to 5. Together
                    ' with J0001, they feed the space-padded output positions 48 to 53.
                    Dim J0101 As String = strTemp(10)
                    Dim J0111 As String = strTemp(20)
                    Dim J0121 As String = strTemp(30)
                    Dim J0131 As String = strTemp(40)
                    Dim J0141 As String = strTemp(50)
                    ' The remaining names take slots 1 to 9 of each block. For blocks 1 to 5,
                    ' names ending 2 to 5 take slots 1 to 4, the name ending 0 takes slot 5, and
                    ' names ending 6 to 9 take slots 6 to 9. For example, J0120 is strTemp(35),
                    ' slot 5 of the DIV 14 block.
                    Dim J0011 As String = strTemp(1)
                    Dim J0102 As String = strTemp(11)
                    Dim J0112 As String = strTemp(21)
                    Dim J0122 As String = strTemp(31)
                    Dim J0132 As String = strTemp(41)
                    Dim J0142 As String = strTemp(51)
                    Dim J0012 As String = strTemp(2)
                    Dim J0103 As String = strTemp(12)
                    Dim J0113 As String = strTemp(22)
                    Dim J0123 As String = strTemp(32)
                    Dim J0133 As String = strTemp(42)
                    Dim J0143 As String = strTemp(52)
                    Dim J0013 As String = strTemp(3)
                    Dim J0104 As String = strTemp(13)
                    Dim J0114 As String = strTemp(23)
                    Dim J0124 As String = strTemp(33)
                    Dim J0134 As String = strTemp(43)
                    Dim J0144 As String = strTemp(53)
                    Dim J0014 As String = strTemp(4)
                    Dim J0105 As String = strTemp(14)
                    Dim J0115 As String = strTemp(24)
                    Dim J0125 As String = strTemp(34)
                    Dim J0135 As String = strTemp(44)
                    Dim J0145 As String = strTemp(54)
                    Dim J0015 As String = strTemp(5)
                    ' J0100 is slot 5 of the DIV 12 block and is written to position 99, between
                    ' J0105 and J0106. The output order follows the slot, not the name.
                    Dim J0100 As String = strTemp(15)
                    Dim J0110 As String = strTemp(25)
                    Dim J0120 As String = strTemp(35)
                    Dim J0130 As String = strTemp(45)
                    Dim J0140 As String = strTemp(55)
                    Dim J0016 As String = strTemp(6)
                    Dim J0106 As String = strTemp(16)
                    Dim J0116 As String = strTemp(26)
                    Dim J0126 As String = strTemp(36)
                    Dim J0136 As String = strTemp(46)
                    Dim J0146 As String = strTemp(56)
                    Dim J0017 As String = strTemp(7)
                    Dim J0107 As String = strTemp(17)
                    Dim J0117 As String = strTemp(27)
                    Dim J0127 As String = strTemp(37)
                    Dim J0137 As String = strTemp(47)
                    Dim J0147 As String = strTemp(57)
                    Dim J0018 As String = strTemp(8)
                    Dim J0108 As String = strTemp(18)
                    Dim J0118 As String = strTemp(28)
                    Dim J0128 As String = strTemp(38)
                    Dim J0138 As String = strTemp(48)
                    Dim J0148 As String = strTemp(58)
                    Dim J0019 As String = strTemp(9)
                    Dim J0109 As String = strTemp(19)
                    Dim J0119 As String = strTemp(29)
                    Dim J0129 As String = strTemp(39)
                    Dim J0139 As String = strTemp(49)
                    Dim J0149 As String = strTemp(59)


                    '情報提供用ワークにセット
                    '**** データ取得方法変更 *********************************************************************
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT and JISYFDW belong to the class, so columns appended here sit after
                    ' any columns already present. ReDim Preserve may only grow the last
                    ' dimension, so the first stays fixed at 0 to 200. This method writes fields 0
                    ' to 6 and 47 to 139 of the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' Only the last two digits of the NENDO year are kept, parsed from the reader
                    ' value again rather than from nendo.
                    JISYFDW(00, OUTCNT) = Date.Parse(rs.Item("tb1_NENDO")).ToString("yy")           'Ａ．年度（H4）
                    ' Val reads the leading number of the code, and the result is zero-padded to
                    ' two digits, e.g. 1 becomes "01". The insurer code below is padded to three
                    ' digits the same way, e.g. 7 becomes "007".
                    JISYFDW(01, OUTCNT) = Val(rs.Item("tb1_TCD")).ToString("00")                                'Ｂ．都道府県コード（2N）
                    JISYFDW(02, OUTCNT) = Val(rs.Item("tb1_HCD")).ToString("000")                        'Ｃ．保険者コード（3N）
                    ' Every record produced by this method carries record type "03".
                    JISYFDW(03, OUTCNT) = "03"                                                          'Ｄ．レコード種別　""=レコード種別"03"をセット
                    ' The creation date is the date at run time, not a stored value, so running
                    ' again on another day changes this field.
                    JISYFDW(04, OUTCNT) = Date.Today.ToString("yyMMdd")                                 'Ｅ．作成年月日（H6）
                    ' The division is looked up per record through Refer2 on 保険者マスタ for the
                    ' current insurer and prefecture. Val turns it into a number written as one
                    ' digit; a result with no leading number gives "0".
                    JISYFDW(05, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs.Item("tb1_HCD") & " and TCD=" & rs.Item("tb1_TCD"))).ToString("0")                         'Ｆ区分コード(1Ｎ） 最新情報から取得

                    ' Field 06 is fixed filler of 84 spaces; fields 7 to 46 are not written here.
                    JISYFDW(06, OUTCNT) = New String(" "c, 84)                                        'ＤＫ．スペース
                    ' Totals are left-aligned and right-padded with spaces up to 10 by the length
                    ' LenB reports, e.g. a value of length 4 gets 6 spaces. A value already 10 or
                    ' longer passes through unchanged, without truncation.
                    JISYFDW(47, OUTCNT) = If(LenB(rs.Item("tb1_J0001")) < 10, rs.Item("tb1_J0001") & New String(" "c, 10 - LenB(rs.Item("tb1_J0001"))), rs.Item("tb1_J0001"))      'Ｈ．サービス種類別受給者数の総数（10N）
                    ' Each count becomes a 13-character field: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value zero-padded to 12
                    ' digits. For example, 42 gives "0000000000042" and -5 gives "-000000000005".
                    ' The 12-digit format has no decimal places, so a fractional value is rounded.
                    JISYFDW(77, OUTCNT) = If(rs.Item("tb1_J0011") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0011"))).ToString("000000000000"))   'Ｈ．居宅サービス種類別受給者数
                    JISYFDW(78, OUTCNT) = If(rs.Item("tb1_J0012") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0012"))).ToString("000000000000"))   'Ｈ．施設サービス種類別受給者数
                    JISYFDW(79, OUTCNT) = If(rs.Item("tb1_J0013") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0013"))).ToString("000000000000"))   'ＤＫ．居宅サービス計画種類別受給者数
                    JISYFDW(80, OUTCNT) = If(rs.Item("tb1_J0014") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0014"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0014"))).ToString("000000000000"))   'ＤＫ．介護予防支援種類別受給者数
                    JISYFDW(81, OUTCNT) = If(rs.Item("tb1_J0015") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0015"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0015"))).ToString("000000000000"))   'ＤＫ．介護予防計画種類別受給者数
                    '--------------------------------------------------------------------------2018/01/30 start
                    JISYFDW(82, OUTCNT) = If(rs.Item("tb1_J0016") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0016"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0016"))).ToString("000000000000"))   'ＤＫ．（⑥-①）×100,000／⑥
                    ' Only this column is multiplied by 100000 before formatting, so a fraction
                    ' becomes a whole count: 0.01234 becomes 1234 and is written as
                    ' "0000000001234". The sign test still uses the unscaled value.
                    JISYFDW(83, OUTCNT) = If(rs.Item("tb1_J0017") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0017") * 100000)).ToString("000000000000"))    'ＤＫ．居宅サービス
                    JISYFDW(84, OUTCNT) = If(rs.Item("tb1_J0018") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0018"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0018"))).ToString("000000000000"))   'ＤＫ．施設サービス
                    JISYFDW(85, OUTCNT) = If(rs.Item("tb1_J0019") >= 0, "0" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0019"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs.Item("tb1_J0019"))).ToString("000000000000"))   'ＤＫ．介護予防支援種類別受給者
                    '--------------------------------------------------------------------------2018/01/30 end

                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 & New String(" "c, 10 - LenB(J0001)), J0001)      'Ｉ．総数（10N）

                    ' Positions 86 to 94 take slots 1 to 9 of the DIV 11 block in slot order, with
                    ' the same 13-character sign-and-digits layout. Each string variable is
                    ' converted to a number for both the >= test and Decimal.Parse.
                    JISYFDW(86, OUTCNT) = If(J0011 >= 0, "0" + Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"))   'Ｉ． 総数(要支援１)
                    JISYFDW(87, OUTCNT) = If(J0012 >= 0, "0" + Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"))   'Ｉ． 総数(要支援2)
                    JISYFDW(88, OUTCNT) = If(J0013 >= 0, "0" + Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"))   'Ｉ． 総数(要介護１)
                    JISYFDW(89, OUTCNT) = If(J0014 >= 0, "0" + Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"))   'Ｉ． 総数(要介護２)
                    JISYFDW(90, OUTCNT) = If(J0015 >= 0, "0" + Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"))   'Ｉ． 総数(要介護３)
                    '--------------------------------------------------------------------------2018/01/30 start
                    JISYFDW(91, OUTCNT) = If(J0016 >= 0, "0" + Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"))    'Ｉ． 総数(要介護4)
                    ' As with field 83, the seventh value of each block (J0017, J0107, J0117,
                    ' J0127, J0137, J0147) is scaled by 100000 before formatting. The string times
                    ' 100000 is evaluated as a number first, so 0.5 is written as "0000000050000".
                    JISYFDW(92, OUTCNT) = If(J0017 >= 0, "0" + Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"))    'Ｉ． 総数(要介護5)
                    JISYFDW(93, OUTCNT) = If(J0018 >= 0, "0" + Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"))    'ＤＫ．経過的要介護
                    JISYFDW(94, OUTCNT) = If(J0019 >= 0, "0" + Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"))    'ＤＫ．要介護度不明
                    '--------------------------------------------------------------------------2018/01/30 end

                    JISYFDW(49, OUTCNT) = If(LenB(J0101) < 10, J0101 & New String(" "c, 10 - LenB(J0101)), J0101)      'Ａサービス 総数（10N）
                    ' Each later block follows the same shape: its total at one of positions 48 to
                    ' 53 and nine counts in a run of nine positions. Here they are 95 to 103 for
                    ' the DIV 12 block.
                    JISYFDW(95, OUTCNT) = If(J0102 >= 0, "0" + Math.Abs(Decimal.Parse(J0102)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0102)).ToString("000000000000"))   'Ａサービス 総数(要支援１)
                    JISYFDW(96, OUTCNT) = If(J0103 >= 0, "0" + Math.Abs(Decimal.Parse(J0103)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0103)).ToString("000000000000"))   'Ａサービス 総数(要支援2)
                    JISYFDW(97, OUTCNT) = If(J0104 >= 0, "0" + Math.Abs(Decimal.Parse(J0104)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0104)).ToString("000000000000"))   'Ａサービス 総数(要介護１)
                    JISYFDW(98, OUTCNT) = If(J0105 >= 0, "0" + Math.Abs(Decimal.Parse(J0105)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0105)).ToString("000000000000"))   'Ａサービス 総数(要介護２)
                    JISYFDW(99, OUTCNT) = If(J0100 >= 0, "0" + Math.Abs(Decimal.Parse(J0100)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0100)).ToString("000000000000"))   'Ａサービス 総数(要介護３)
                    '--------------------------------------------------------------------------2018/01/30 start
                    JISYFDW(100, OUTCNT) = If(J0106 >= 0, "0" + Math.Abs(Decimal.Parse(J0106)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0106)).ToString("000000000000"))   'Ａサービス 総数(要介護4)
                    JISYFDW(101, OUTCNT) = If(J0107 >= 0, "0" + Math.Abs(Decimal.Parse(J0107 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0107 * 100000)).ToString("000000000000"))   'Ａサービス 総数(要介護5)
                    JISYFDW(102, OUTCNT) = If(J0108 >= 0, "0" + Math.Abs(Decimal.Parse(J0108)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0108)).ToString("000000000000"))   'Ａサービス 経過的要介護
                    JISYFDW(103, OUTCNT) = If(J0109 >= 0, "0" + Math.Abs(Decimal.Parse(J0109)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0109)).ToString("000000000000"))   'Ａサービス 要介護度不明
                    '--------------------------------------------------------------------------2018/01/30 end

                    JISYFDW(50, OUTCNT) = If(LenB(J0111) < 10, J0111 & New String(" "c, 10 - LenB(J0111)), J0111)      'Ｂ 居宅総数（10N）
                    ' DIV 13 block: total at 50, counts at positions 104 to 112.
                    JISYFDW(104, OUTCNT) = If(J0112 >= 0, "0" + Math.Abs(Decimal.Parse(J0112)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0112)).ToString("000000000000"))   'Ｂ 総数(要支援１)
                    JISYFDW(105, OUTCNT) = If(J0113 >= 0, "0" + Math.Abs(Decimal.Parse(J0113)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0113)).ToString("000000000000"))   'Ｂ 総数(要支援2)
                    JISYFDW(106, OUTCNT) = If(J0114 >= 0, "0" + Math.Abs(Decimal.Parse(J0114)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0114)).ToString("000000000000"))   'Ｂ 総数(要介護１)
                    JISYFDW(107, OUTCNT) = If(J0115 >= 0, "0" + Math.Abs(Decimal.Parse(J0115)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0115)).ToString("000000000000"))   'Ｂ 総数(要介護２)
                    JISYFDW(108, OUTCNT) = If(J0110 >= 0, "0" + Math.Abs(Decimal.Parse(J0110)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0110)).ToString("000000000000"))   'Ｂ 総数(要介護３)
                    '--------------------------------------------------------------------------2018/01/30 start
                    JISYFDW(109, OUTCNT) = If(J0116 >= 0, "0" + Math.Abs(Decimal.Parse(J0116)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0116)).ToString("000000000000"))   'Ｂ 総数(要介護4)
                    JISYFDW(110, OUTCNT) = If(J0117 >= 0, "0" + Math.Abs(Decimal.Parse(J0117 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0117 * 100000)).ToString("000000000000"))   'Ｂ 総数(要介護5)
                    JISYFDW(111, OUTCNT) = If(J0118 >= 0, "0" + Math.Abs(Decimal.Parse(J0118)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0118)).ToString("000000000000"))   'Ｂ 経過的要介護
                    JISYFDW(112, OUTCNT) = If(J0119 >= 0, "0" + Math.Abs(Decimal.Parse(J0119)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0119)).ToString("000000000000"))   'Ｂ 要介護度不明
                    '--------------------------------------------------------------------------2018/01/30 end

                    JISYFDW(51, OUTCNT) = If(LenB(J0121) < 10, J0121 & New String(" "c, 10 - LenB(J0121)), J0121)      'Ｃ 施設総数（10N）
                    ' DIV 14 block: total at 51, counts at positions 113 to 121.
                    JISYFDW(113, OUTCNT) = If(J0122 >= 0, "0" + Math.Abs(Decimal.Parse(J0122)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0122)).ToString("000000000000"))   'Ｃ 総数(要支援１)
                    JISYFDW(114, OUTCNT) = If(J0123 >= 0, "0" + Math.Abs(Decimal.Parse(J0123)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0123)).ToString("000000000000"))   'Ｃ 総数(要支援2)
                    JISYFDW(115, OUTCNT) = If(J0124 >= 0, "0" + Math.Abs(Decimal.Parse(J0124)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0124)).ToString("000000000000"))   'Ｃ 総数(要介護１)
                    JISYFDW(116, OUTCNT) = If(J0125 >= 0, "0" + Math.Abs(Decimal.Parse(J0125)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0125)).ToString("000000000000"))   'Ｃ 総数(要介護２)
                    JISYFDW(117, OUTCNT) = If(J0120 >= 0, "0" + Math.Abs(Decimal.Parse(J0120)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0120)).ToString("000000000000"))   'Ｃ 総数(要介護３)
                    '--------------------------------------------------------------------------2018/01/30 start
                    JISYFDW(118, OUTCNT) = If(J0126 >= 0, "0" + Math.Abs(Decimal.Parse(J0126)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0126)).ToString("000000000000"))   'Ｃ 総数(要介護4)
                    JISYFDW(119, OUTCNT) = If(J0127 >= 0, "0" + Math.Abs(Decimal.Parse(J0127 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0127 * 100000)).ToString("000000000000"))   'Ｃ 総数(要介護5)
                    JISYFDW(120, OUTCNT) = If(J0128 >= 0, "0" + Math.Abs(Decimal.Parse(J0128)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0128)).ToString("000000000000"))   'Ｃ 経過的要介護
                    JISYFDW(121, OUTCNT) = If(J0129 >= 0, "0" + Math.Abs(Decimal.Parse(J0129)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0129)).ToString("000000000000"))   'Ｃ 要介護度不明
                    '--------------------------------------------------------------------------2018/01/30 end

                    JISYFDW(52, OUTCNT) = If(LenB(J0131) < 10, J0131 & New String(" "c, 10 - LenB(J0131)), J0131)      'Ａ内部サービス総数（10N）
                    ' DIV 15 block: total at 52, counts at positions 122 to 130.
                    JISYFDW(122, OUTCNT) = If(J0132 >= 0, "0" + Math.Abs(Decimal.Parse(J0132)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0132)).ToString("000000000000"))   'Ａ内部サービス 総数(要支援１)
                    JISYFDW(123, OUTCNT) = If(J0133 >= 0, "0" + Math.Abs(Decimal.Parse(J0133)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0133)).ToString("000000000000"))   'Ａ内部サービス 総数(要支援2)
                    JISYFDW(124, OUTCNT) = If(J0134 >= 0, "0" + Math.Abs(Decimal.Parse(J0134)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0134)).ToString("000000000000"))   'Ａ内部サービス 総数(要介護１)
                    JISYFDW(125, OUTCNT) = If(J0135 >= 0, "0" + Math.Abs(Decimal.Parse(J0135)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0135)).ToString("000000000000"))   'Ａ内部サービス 総数(要介護２)
                    JISYFDW(126, OUTCNT) = If(J0130 >= 0, "0" + Math.Abs(Decimal.Parse(J0130)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0130)).ToString("000000000000"))   'Ａ内部サービス 総数(要介護３)
                    '--------------------------------------------------------------------------2018/01/30 start
                    JISYFDW(127, OUTCNT) = If(J0136 >= 0, "0" + Math.Abs(Decimal.Parse(J0136)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0136)).ToString("000000000000"))   'Ａ内部サービス 総数(要介護4)
                    JISYFDW(128, OUTCNT) = If(J0137 >= 0, "0" + Math.Abs(Decimal.Parse(J0137 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0137 * 100000)).ToString("000000000000"))   'Ａ内部サービス 総数(要介護5)
                    JISYFDW(129, OUTCNT) = If(J0138 >= 0, "0" + Math.Abs(Decimal.Parse(J0138)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0138)).ToString("000000000000"))    'Ａ内部サービス 経過的要介護
                    JISYFDW(130, OUTCNT) = If(J0139 >= 0, "0" + Math.Abs(Decimal.Parse(J0139)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0139)).ToString("000000000000"))    'Ａ内部サービス 要介護度不明
                    '--------------------------------------------------------------------------2018/01/30 end

                    JISYFDW(53, OUTCNT) = If(LenB(J0141) < 10, J0141 & New String(" "c, 10 - LenB(J0141)), J0141)      'Ｂ 居宅総数（10N）
                    ' DIV 16 block: total at 53, counts at positions 131 to 139, the last field
                    ' this method fills.
                    JISYFDW(131, OUTCNT) = If(J0142 >= 0, "0" + Math.Abs(Decimal.Parse(J0142)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0142)).ToString("000000000000"))   'Ｂ 総数(要支援１)
                    JISYFDW(132, OUTCNT) = If(J0143 >= 0, "0" + Math.Abs(Decimal.Parse(J0143)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0143)).ToString("000000000000"))   'Ｂ 総数(要支援2)
                    JISYFDW(133, OUTCNT) = If(J0144 >= 0, "0" + Math.Abs(Decimal.Parse(J0144)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0144)).ToString("000000000000"))   'Ｂ 総数(要介護１)
                    JISYFDW(134, OUTCNT) = If(J0145 >= 0, "0" + Math.Abs(Decimal.Parse(J0145)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0145)).ToString("000000000000"))   'Ｂ 総数(要介護２)
                    JISYFDW(135, OUTCNT) = If(J0140 >= 0, "0" + Math.Abs(Decimal.Parse(J0140)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0140)).ToString("000000000000"))   'Ｂ 総数(要介護３)
                    '--------------------------------------------------------------------------2018/01/30 start
                    JISYFDW(136, OUTCNT) = If(J0146 >= 0, "0" + Math.Abs(Decimal.Parse(J0146)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0146)).ToString("000000000000"))   'Ｂ 総数(要介護4)
                    JISYFDW(137, OUTCNT) = If(J0147 >= 0, "0" + Math.Abs(Decimal.Parse(J0147 * 100000)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0147 * 100000)).ToString("000000000000"))    'Ｂ 総数(要介護5)
                    JISYFDW(138, OUTCNT) = If(J0148 >= 0, "0" + Math.Abs(Decimal.Parse(J0148)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0148)).ToString("000000000000"))    'Ｂ 経過的要介護
                    JISYFDW(139, OUTCNT) = If(J0149 >= 0, "0" + Math.Abs(Decimal.Parse(J0149)).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(J0149)).ToString("000000000000"))    'Ｂ 要介護度不明
                    '--------------------------------------------------------------------------2018/01/30 end
                Loop
            End If
        Catch oExcept As System.Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException, so callers can see which report step failed.
            Throw New Exception("DJOY08032F03 " + oExcept.Message, oExcept)
        Finally
            ' Both readers are disposed whether the loop finished or threw. Either may still be
            ' Nothing if the first query or the first detail query did not return.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs IsNot Nothing Then rs.Dispose()
        End Try

        ' Reached only when no exception escaped; the result is True even when zero rows were
        ' appended.
        DJOY08032F03 = True
    End Function

End Class
