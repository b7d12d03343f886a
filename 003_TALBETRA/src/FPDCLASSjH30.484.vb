' Builds fixed-layout output records from JISY08F11B for each NENDO, TCD and HCD that match the
' caller's filter. DJOY07016F05 first runs one query for the DIV 23 rows in the year range. For
' each of them it runs a six-way self-join on the same NENDO, TCD and HCD, which brings back the
' rows with DIV 24 to 29. Each main row and its six companion rows become one column of the shared
' JISYFDW array, counted by the shared OUTCNT, so records from earlier calls stay in place and new
' ones are appended after them. DJOY07016F05数値 checks the numeric codes passed by the caller
' before they are pasted into the first query's SQL text.
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' 集計の抽出処理
    ''' </summary>
    ''' <param name="g開始年度">抽出開始年度</param>
    ''' <param name="g終了年度">抽出終了年度</param>
    Public Function DJOY07016F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' dr1 stays open over the whole loop of main rows, while dr2 is replaced once per main
        ' row. Both start as Nothing so the Finally block can tell which readers were actually
        ' opened.
        Dim dr1 As Odbc.OdbcDataReader = Nothing        'OBCDataReaderクラス
        Dim dr2 As Odbc.OdbcDataReader = Nothing        'OBCDataReaderクラス
        ' strSQL holds the single main DIV 23 query. strSQL2 is rebuilt from an empty string for
        ' every main row, because it embeds that row's NENDO, TCD and HCD.
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""


        ''①該当データの抽出（ＳＱＬ文発行）

        strSQL = "Select "
        ' The select list reads J0001 and J0011 to J0019 of the DIV 23 row under tb1_ aliases. The
        ' loop fetches these values by alias name through dr1.Item, so renaming an alias here
        ' breaks those lookups further down.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' The WHERE clause added next has two forms. When the insurer number is empty, or Nothing
        ' (which VB compares equal to ""), every insurer that passes the master and report checks
        ' is taken; otherwise HCD is also fixed to the given number. Both forms keep DIV=23,
        ' require a 保険者マスタ row with the same HCD and TCD, require J_FPD=1 in 報告マスタ for that pair,
        ' and leave out HCD values '901' to '914'.
        strSQL = strSQL & " from JISY08F11B As tb1 "

        '条件
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '[DJOY07016F05]
            strSQL = strSQL & " where  " _
            & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
            & " and  " _
            & " tb1.TCD=" & DJOY07016F05数値(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & " and  " _
            & " tb1.DIV=23 " _
            & "and  " _
            & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and  " _
            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            & " and  " _
            & " HCD=tb1.HCD)=1 " _
            & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' In this form both TCD and HCD go in unquoted as numeric literals after
            ' DJOY07016F05数値 has checked them. The years go in as quoted strings with each single
            ' quote doubled, so a start year of 2019 becomes '2019' in the BETWEEN test. These
            ' checks run while the string is being built, so no reader is opened if a code is
            ' rejected.
            strSQL = strSQL & " where  " _
            & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
            & " and  " _
            & " tb1.TCD=" & DJOY07016F05数値(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " _
            & " and  " _
            & " tb1.HCD=" & DJOY07016F05数値(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " _
            & " and  " _
            & " tb1.DIV=23 " _
            & "and  " _
            & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and  " _
            & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            & " and  " _
            & " HCD=tb1.HCD)=1 " _
            & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The result stays False until the loop has finished. Any failure inside the Try is
        ' rethrown rather than returned, so a caller sees either True or an exception.
        DJOY07016F05 = False

        Try
            'SQL文の実行
            dr1 = dbj.ExecuteSql2(strSQL)

            '明細レポート印刷の場合はデータをワークに出力

            If dr1.HasRows Then

                ' Each pass adds exactly one new record column to JISYFDW. When the main query
                ' finds nothing, no column is added and the function still returns True.
                Do While dr1.Read

                    ' NENDO is converted straight to Date here and is used only to key the second
                    ' query. The year field written further down parses the same column value
                    ' again through Date.Parse.
                    Dim DTnendo As Date = dr1.Item("tb1_NENDO")

                    ''②データの編集
                    strSQL2 = ""
                    ' The aliases t1 to t6 all name the same table, and each contributes its own
                    ' J0001 and J0011 to J0019: 60 columns in all. They map one to one onto wsdata
                    ' slots 0 to 59 below, ten per alias in the same order.
                    strSQL2 = strSQL2 & "SELECT " _
                    & "t1.J0001 As t1_J0001," _
                    & "t1.J0011 As t1_J0011," _
                    & "t1.J0012 As t1_J0012," _
                    & "t1.J0013 As t1_J0013," _
                    & "t1.J0014 As t1_J0014," _
                    & "t1.J0015 As t1_J0015," _
                    & "t1.J0016 As t1_J0016," _
                    & "t1.J0017 As t1_J0017," _
                    & "t1.J0018 As t1_J0018," _
                    & "t1.J0019 As t1_J0019," _
                    & "t2.J0001 As t2_J0001," _
                    & "t2.J0011 As t2_J0011," _
                    & "t2.J0012 As t2_J0012," _
                    & "t2.J0013 As t2_J0013," _
                    & "t2.J0014 As t2_J0014," _
                    & "t2.J0015 As t2_J0015," _
                    & "t2.J0016 As t2_J0016," _
                    & "t2.J0017 As t2_J0017," _
                    & "t2.J0018 As t2_J0018," _
                    & "t2.J0019 As t2_J0019," _
                    & "t3.J0001 As t3_J0001," _
                    & "t3.J0011 As t3_J0011," _
                    & "t3.J0012 As t3_J0012," _
                    & "t3.J0013 As t3_J0013," _
                    & "t3.J0014 As t3_J0014," _
                    & "t3.J0015 As t3_J0015," _
                    & "t3.J0016 As t3_J0016," _
                    & "t3.J0017 As t3_J0017," _
                    & "t3.J0018 As t3_J0018," _
                    & "t3.J0019 As t3_J0019," _
                    & "t4.J0001 As t4_J0001," _
                    & "t4.J0011 As t4_J0011," _
                    & "t4.J0012 As t4_J0012," _
                    & "t4.J0013 As t4_J0013," _
                    & "t4.J0014 As t4_J0014," _
                    & "t4.J0015 As t4_J0015," _
                    & "t4.J0016 As t4_J0016," _
                    & "t4.J0017 As t4_J0017," _
                    & "t4.J0018 As t4_J0018," _
                    & "t4.J0019 As t4_J0019," _
                    & "t5.J0001 As t5_J0001," _
                    & "t5.J0011 As t5_J0011," _
                    & "t5.J0012 As t5_J0012," _
                    & "t5.J0013 As t5_J0013," _
                    & "t5.J0014 As t5_J0014," _
                    & "t5.J0015 As t5_J0015," _
                    & "t5.J0016 As t5_J0016," _
                    & "t5.J0017 As t5_J0017," _
                    & "t5.J0018 As t5_J0018," _
                    & "t5.J0019 As t5_J0019," _
                    & "t6.J0001 As t6_J0001," _
                    & "t6.J0011 As t6_J0011," _
                    & "t6.J0012 As t6_J0012," _
                    & "t6.J0013 As t6_J0013," _
                    & "t6.J0014 As t6_J0014," _
                    & "t6.J0015 As t6_J0015," _
                    & "t6.J0016 As t6_J0016," _
                    & "t6.J0017 As t6_J0017," _
                    & "t6.J0018 As t6_J0018," _
                    & "t6.J0019 As t6_J0019"
                    ' The comma list of six aliases is a plain cross product. The WHERE that
                    ' follows turns it into an inner join by requiring equal keys.
                    strSQL2 = strSQL2 _
                   & " FROM JISY08F11B As t1,JISY08F11B As t2,JISY08F11B As t3,JISY08F11B As t4,JISY08F11B As t5,JISY08F11B As t6"

                    ' All six copies must share NENDO, TCD and HCD with t1, and t1 is pinned to
                    ' the current main row. TCD and HCD are copied from dr1 without quotes, as
                    ' numeric literals. NENDO is written with the yyyy/MM/dd custom format, where
                    ' "/" stands for the current culture's date separator, e.g. April 1 2019 gives
                    ' '2019/04/01' under a culture that uses "/".
                    strSQL2 = strSQL2 _
                   & " WHERE " _
                   & "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD " _
                   & "AND " _
                   & "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD " _
                   & "AND " _
                   & "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD " _
                   & "AND " _
                   & "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD " _
                   & "AND " _
                   & "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD " _
                   & "AND " _
                    & " t1.NENDO='" & DTnendo.ToString("yyyy/MM/dd") & "' AND " _
                   & "t1.TCD=" & dr1.Item("tb1_TCD") _
                   & " AND " _
                   & "t1.HCD=" & dr1.Item("tb1_HCD")

                    ' The sums 01+23 to 06+23 evaluate in SQL to DIV 24 to 29, one DIV per alias.
                    ' If any one of the six DIV rows is absent for this key, the inner join
                    ' returns no row at all, and all six tables keep the start values set below.
                    strSQL2 = strSQL2 & " AND t1.DIV=01+23 AND t2.DIV=02+23 AND t3.DIV=03+23 AND t4.DIV=04+23 AND t5.DIV=05+23 AND t6.DIV=06+23"

                    'SQL文の実行
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    ' The reader from the previous main row is disposed just before this one
                    ' replaces it, so at most one dr2 is open at a time. The last one is closed in
                    ' the Finally block.
                    dr2 = dbj.ExecuteSql2(strSQL2)

                    ' wsdata(60) has 61 slots, numbered 0 to 60, and slot 60 is never read. Each
                    ' table owns a block of ten: offset 0 is J0001 and offsets 1 to 9 are J0011 to
                    ' J0019. For example, t3's J0015 sits at 2*10+5 = 25.
                    Dim wsdata(60) As String
                    ' The listed slots are exactly offsets 1 to 6, 8 and 9 of each block, and only
                    ' they get "0". The J0001 slots (0, 10, 20, 30, 40, 50) and the J0017 slots
                    ' (7, 17, 27, 37, 47, 57) start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        wsdata(k) = "0"
                    Next


                    ' When the join finds no row, every slot keeps its start value ("0" for the
                    ' amounts).
                    If dr2.HasRows AndAlso dr2.Read() Then
                        '一行づつデーターセットに追加
                        If Not IsDBNull(dr2.Item("t1_J0001")) Then wsdata(0) = dr2.Item("t1_J0001")
                        ' Only the first joined row is read; any further rows for the same key are
                        ' ignored. A DBNull column leaves its slot at the start value instead of
                        ' overwriting it.
                        If Not IsDBNull(dr2.Item("t1_J0011")) Then wsdata(1) = dr2.Item("t1_J0011")
                        If Not IsDBNull(dr2.Item("t1_J0012")) Then wsdata(2) = dr2.Item("t1_J0012")
                        If Not IsDBNull(dr2.Item("t1_J0013")) Then wsdata(3) = dr2.Item("t1_J0013")
                        If Not IsDBNull(dr2.Item("t1_J0014")) Then wsdata(4) = dr2.Item("t1_J0014")
                        If Not IsDBNull(dr2.Item("t1_J0015")) Then wsdata(5) = dr2.Item("t1_J0015")
                        If Not IsDBNull(dr2.Item("t1_J0016")) Then wsdata(6) = dr2.Item("t1_J0016")
                        If Not IsDBNull(dr2.Item("t1_J0017")) Then wsdata(7) = dr2.Item("t1_J0017")
                        If Not IsDBNull(dr2.Item("t1_J0018")) Then wsdata(8) = dr2.Item("t1_J0018")
                        If Not IsDBNull(dr2.Item("t1_J0019")) Then wsdata(9) = dr2.Item("t1_J0019")
                        ' From here the t2 columns fill slots 10 to 19, then t3 fills 20 to 29,
                        ' and so on up to t6 at 50 to 59, each in the order J0001, J0011 to J0019.
                        If Not IsDBNull(dr2.Item("t2_J0001")) Then wsdata(10) = dr2.Item("t2_J0001")
                        If Not IsDBNull(dr2.Item("t2_J0011")) Then wsdata(11) = dr2.Item("t2_J0011")
                        If Not IsDBNull(dr2.Item("t2_J0012")) Then wsdata(12) = dr2.Item("t2_J0012")
                        If Not IsDBNull(dr2.Item("t2_J0013")) Then wsdata(13) = dr2.Item("t2_J0013")
                        If Not IsDBNull(dr2.Item("t2_J0014")) Then wsdata(14) = dr2.Item("t2_J0014")
                        If Not IsDBNull(dr2.Item("t2_J0015")) Then wsdata(15) = dr2.Item("t2_J0015")
                        If Not IsDBNull(dr2.Item("t2_J0016")) Then wsdata(16) = dr2.Item("t2_J0016")
                        If Not IsDBNull(dr2.Item("t2_J0017")) Then wsdata(17) = dr2.Item("t2_J0017")
                        If Not IsDBNull(dr2.Item("t2_J0018")) Then wsdata(18) = dr2.Item("t2_J0018")
                        If Not IsDBNull(dr2.Item("t2_J0019")) Then wsdata(19) = dr2.Item("t2_J0019")
                        If Not IsDBNull(dr2.Item("t3_J0001")) Then wsdata(20) = dr2.Item("t3_J0001")
                        If Not IsDBNull(dr2.Item("t3_J0011")) Then wsdata(21) = dr2.Item("t3_J0011")
                        If Not IsDBNull(dr2.Item("t3_J0012")) Then wsdata(22) = dr2.Item("t3_J0012")
                        If Not IsDBNull(dr2.Item("t3_J0013")) Then wsdata(23) = dr2.Item("t3_J0013")
                        If Not IsDBNull(dr2.Item("t3_J0014")) Then wsdata(24) = dr2.Item("t3_J0014")
                        If Not IsDBNull(dr2.Item("t3_J0015")) Then wsdata(25) = dr2.Item("t3_J0015")
                        If Not IsDBNull(dr2.Item("t3_J0016")) Then wsdata(26) = dr2.Item("t3_J0016")
                        If Not IsDBNull(dr2.Item("t3_J0017")) Then wsdata(27) = dr2.Item("t3_J0017")
                        If Not IsDBNull(dr2.Item("t3_J0018")) Then wsdata(28) = dr2.Item("t3_J0018")
                        If Not IsDBNull(dr2.Item("t3_J0019")) Then wsdata(29) = dr2.Item("t3_J0019")
                        If Not IsDBNull(dr2.Item("t4_J0001")) Then wsdata(30) = dr2.Item("t4_J0001")
                        If Not IsDBNull(dr2.Item("t4_J0011")) Then wsdata(31) = dr2.Item("t4_J0011")
                        If Not IsDBNull(dr2.Item("t4_J0012")) Then wsdata(32) = dr2.Item("t4_J0012")
                        If Not IsDBNull(dr2.Item("t4_J0013")) Then wsdata(33) = dr2.Item("t4_J0013")
                        If Not IsDBNull(dr2.Item("t4_J0014")) Then wsdata(34) = dr2.Item("t4_J0014")
                        If Not IsDBNull(dr2.Item("t4_J0015")) Then wsdata(35) = dr2.Item("t4_J0015")
                        If Not IsDBNull(dr2.Item("t4_J0016")) Then wsdata(36) = dr2.Item("t4_J0016")
                        If Not IsDBNull(dr2.Item("t4_J0017")) Then wsdata(37) = dr2.Item("t4_J0017")
                        If Not IsDBNull(dr2.Item("t4_J0018")) Then wsdata(38) = dr2.Item("t4_J0018")
                        If Not IsDBNull(dr2.Item("t4_J0019")) Then wsdata(39) = dr2.Item("t4_J0019")
                        If Not IsDBNull(dr2.Item("t5_J0001")) Then wsdata(40) = dr2.Item("t5_J0001")
                        If Not IsDBNull(dr2.Item("t5_J0011")) Then wsdata(41) = dr2.Item("t5_J0011")
                        If Not IsDBNull(dr2.Item("t5_J0012")) Then wsdata(42) = dr2.Item("t5_J0012")
                        If Not IsDBNull(dr2.Item("t5_J0013")) Then wsdata(43) = dr2.Item("t5_J0013")
                        If Not IsDBNull(dr2.Item("t5_J0014")) Then wsdata(44) = dr2.Item("t5_J0014")
                        If Not IsDBNull(dr2.Item("t5_J0015")) Then wsdata(45) = dr2.Item("t5_J0015")
                        If Not IsDBNull(dr2.Item("t5_J0016")) Then wsdata(46) = dr2.Item("t5_J0016")
                        If Not IsDBNull(dr2.Item("t5_J0017")) Then wsdata(47) = dr2.Item("t5_J0017")
                        If Not IsDBNull(dr2.Item("t5_J0018")) Then wsdata(48) = dr2.Item("t5_J0018")
                        If Not IsDBNull(dr2.Item("t5_J0019")) Then wsdata(49) = dr2.Item("t5_J0019")
                        If Not IsDBNull(dr2.Item("t6_J0001")) Then wsdata(50) = dr2.Item("t6_J0001")
                        If Not IsDBNull(dr2.Item("t6_J0011")) Then wsdata(51) = dr2.Item("t6_J0011")
                        If Not IsDBNull(dr2.Item("t6_J0012")) Then wsdata(52) = dr2.Item("t6_J0012")
                        If Not IsDBNull(dr2.Item("t6_J0013")) Then wsdata(53) = dr2.Item("t6_J0013")
                        If Not IsDBNull(dr2.Item("t6_J0014")) Then wsdata(54) = dr2.Item("t6_J0014")
                        If Not IsDBNull(dr2.Item("t6_J0015")) Then wsdata(55) = dr2.Item("t6_J0015")
                        If Not IsDBNull(dr2.Item("t6_J0016")) Then wsdata(56) = dr2.Item("t6_J0016")
                        If Not IsDBNull(dr2.Item("t6_J0017")) Then wsdata(57) = dr2.Item("t6_J0017")
                        If Not IsDBNull(dr2.Item("t6_J0018")) Then wsdata(58) = dr2.Item("t6_J0018")
                        If Not IsDBNull(dr2.Item("t6_J0019")) Then wsdata(59) = dr2.Item("t6_J0019")
                    End If

                    ' These locals copy the slots into named variables so the formatting below
                    ' reads by table and column. w_tN_J001M takes slot 10*(N-1)+M and w_tN_J0001
                    ' takes slot 10*(N-1), e.g. w_t4_J0013 is wsdata(33).
                    Dim w_t1_J0001 As String = wsdata(0)
                    Dim w_t2_J0001 As String = wsdata(10)
                    Dim w_t3_J0001 As String = wsdata(20)
                    Dim w_t4_J0001 As String = wsdata(30)
                    Dim w_t5_J0001 As String = wsdata(40)
                    Dim w_t6_J0001 As String = wsdata(50)
                    Dim w_t1_J0011 As String = wsdata(1)
                    Dim w_t2_J0011 As String = wsdata(11)
                    Dim w_t3_J0011 As String = wsdata(21)
                    Dim w_t4_J0011 As String = wsdata(31)
                    Dim w_t5_J0011 As String = wsdata(41)
                    Dim w_t6_J0011 As String = wsdata(51)
                    Dim w_t1_J0012 As String = wsdata(2)
                    Dim w_t2_J0012 As String = wsdata(12)
                    Dim w_t3_J0012 As String = wsdata(22)
                    Dim w_t4_J0012 As String = wsdata(32)
                    Dim w_t5_J0012 As String = wsdata(42)
                    Dim w_t6_J0012 As String = wsdata(52)
                    Dim w_t1_J0013 As String = wsdata(3)
                    Dim w_t2_J0013 As String = wsdata(13)
                    Dim w_t3_J0013 As String = wsdata(23)
                    Dim w_t4_J0013 As String = wsdata(33)
                    Dim w_t5_J0013 As String = wsdata(43)
                    Dim w_t6_J0013 As String = wsdata(53)
                    Dim w_t1_J0014 As String = wsdata(4)
                    Dim w_t2_J0014 As String = wsdata(14)
                    Dim w_t3_J0014 As String = wsdata(24)
                    Dim w_t4_J0014 As String = wsdata(34)
                    Dim w_t5_J0014 As String = wsdata(44)
                    Dim w_t6_J0014 As String = wsdata(54)
                    Dim w_t1_J0015 As String = wsdata(5)
                    Dim w_t2_J0015 As String = wsdata(15)
                    Dim w_t3_J0015 As String = wsdata(25)
                    Dim w_t4_J0015 As String = wsdata(35)
                    Dim w_t5_J0015 As String = wsdata(45)
                    Dim w_t6_J0015 As String = wsdata(55)
                    Dim w_t1_J0016 As String = wsdata(6)
                    Dim w_t2_J0016 As String = wsdata(16)
                    Dim w_t3_J0016 As String = wsdata(26)
                    Dim w_t4_J0016 As String = wsdata(36)
                    Dim w_t5_J0016 As String = wsdata(46)
                    Dim w_t6_J0016 As String = wsdata(56)
                    Dim w_t1_J0017 As String = wsdata(7)
                    Dim w_t2_J0017 As String = wsdata(17)
                    Dim w_t3_J0017 As String = wsdata(27)
                    Dim w_t4_J0017 As String = wsdata(37)
                    Dim w_t5_J0017 As String = wsdata(47)
                    Dim w_t6_J0017 As String = wsdata(57)
                    Dim w_t1_J0018 As String = wsdata(8)
                    Dim w_t2_J0018 As String = wsdata(18)
                    Dim w_t3_J0018 As String = wsdata(28)
                    Dim w_t4_J0018 As String = wsdata(38)
                    Dim w_t5_J0018 As String = wsdata(48)
                    Dim w_t6_J0018 As String = wsdata(58)
                    Dim w_t1_J0019 As String = wsdata(9)
                    Dim w_t2_J0019 As String = wsdata(19)
                    Dim w_t3_J0019 As String = wsdata(29)
                    Dim w_t4_J0019 As String = wsdata(39)
                    Dim w_t5_J0019 As String = wsdata(49)
                    Dim w_t6_J0019 As String = wsdata(59)


                    ' OUTCNT belongs to the class, not this call, and it is raised before the
                    ' resize. The new record therefore lands at the new highest index, and columns
                    ' filled by earlier calls keep their contents.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so records are stored as
                    ' columns: field index 0 to 200 is fixed and OUTCNT selects the record. Each
                    ' new column starts with Nothing in every field.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the two-digit year of NENDO, e.g. 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dr1.Item("tb1_NENDO")).ToString("yy")
                    ' Val reads only the leading number of TCD, so text that does not start with
                    ' digits becomes 0. The "00" format pads to two digits, e.g. 7 gives "07", but
                    ' writes longer values in full without cutting them.
                    JISYFDW(1, OUTCNT) = Val(dr1.Item("tb1_TCD")).ToString("00")
                    ' HCD gets the same treatment padded to three digits, e.g. 12 gives "012".
                    JISYFDW(2, OUTCNT) = Val(dr1.Item("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "05" on every record this method writes.
                    JISYFDW(3, OUTCNT) = "05"
                    ' Field 4 is the run date from the local clock in yyMMdd, not NENDO. The same
                    ' data run on different days therefore gives records that differ here.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This lookup matches 保険者マスタ on HCD and TCD, as the main query matched it
                    ' on HCD and TCD. Val keeps only the leading number of the result, and the "0"
                    ' format adds no padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1.Item("tb1_HCD") & " and TCD=" & dr1.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. This method sets nothing in fields 7 to 46, 54 to 76
                    ' or 140 to 200, so in a new column they stay Nothing.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Field 47 is the main row's J0001, right-padded with spaces up to a LenB of
                    ' 10, e.g. a LenB of 6 gets 4 spaces. A value whose LenB is 10 or more is kept
                    ' whole, never cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr1.Item("tb1_J0001")) < 10, dr1.Item("tb1_J0001") & New String(" ", 10 - LenB(dr1.Item("tb1_J0001"))), dr1.Item("tb1_J0001"))

                    ' Each amount becomes a sign character followed by the absolute value in at
                    ' least 12 digits. The sign is "0" for zero or positive and "-" for negative,
                    ' so 1234 gives "0000000001234" and -56 gives "-000000000056". A value with
                    ' more than 12 integer digits produces a longer field, because the custom
                    ' format does not truncate.
                    JISYFDW(77, OUTCNT) = If(dr1.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr1.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dr1.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dr1.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0014"))).ToString("000000000000"))
                    ' J0011 to J0019 of the main row fill fields 77 to 85 in column order, so
                    ' J0015 lands at 77+4 = 81.
                    JISYFDW(81, OUTCNT) = If(dr1.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr1.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, e.g. 0.12345 becomes
                    ' 12345 and is written as "0000000012345". Any digits past the fifth decimal
                    ' place are rounded away by the whole-number format.
                    JISYFDW(83, OUTCNT) = If(dr1.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr1.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0018"))).ToString("000000000000"))
                    ' J0019 closes the main row's block at field 85, directly before t1's amounts
                    ' start at 86.
                    JISYFDW(85, OUTCNT) = If(dr1.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Row t1 (DIV 24) puts its name in slot 48 and its amounts in 86 to 94, in
                    ' J0011 to J0019 order. Each later table moves the name up by 1 and the
                    ' amounts up by 9, so t6 ends at 139. A missing amount is still "0" and is
                    ' written as zero; non-numeric text makes Decimal.Parse throw and ends the run.
                    JISYFDW(48, OUTCNT) = If(LenB(w_t1_J0001) < 10, w_t1_J0001 & New String(" ", 10 - LenB(w_t1_J0001)), w_t1_J0001)
                    ' The join values are strings, so >= 0 converts the text to a number before
                    ' comparing. The sign rule and width then match the main row's fields, e.g.
                    ' "-56" gives "-000000000056".
                    JISYFDW(86, OUTCNT) = If(w_t1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0011)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(w_t1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0012)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(w_t1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0013)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(w_t1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0014)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(w_t1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0015)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(w_t1_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0016)).ToString("000000000000"))
                    ' t1's J0017 gets the same 100000 scaling as the main row's and is written to
                    ' field 92.
                    JISYFDW(92, OUTCNT) = If(w_t1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(w_t1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0018)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(w_t1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_t1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t1_J0019)).ToString("000000000000"))

                    ' The t2 block is the t1 block shifted by one name slot and nine amount slots:
                    ' name in 49, amounts 95 to 103, scaled J0017 at 101. Changing the width of
                    ' any block means moving every later index as well.
                    JISYFDW(49, OUTCNT) = If(LenB(w_t2_J0001) < 10, w_t2_J0001 & New String(" ", 10 - LenB(w_t2_J0001)), w_t2_J0001)
                    JISYFDW(95, OUTCNT) = If(w_t2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0011)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(w_t2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0012)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(w_t2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0013)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(w_t2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0014)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(w_t2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0015)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(w_t2_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0016)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(w_t2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(w_t2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0018)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(w_t2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_t2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t2_J0019)).ToString("000000000000"))

                    ' The t3 block has its name in 50, amounts 104 to 112, and scaled J0017 at
                    ' 110.
                    JISYFDW(50, OUTCNT) = If(LenB(w_t3_J0001) < 10, w_t3_J0001 & New String(" ", 10 - LenB(w_t3_J0001)), w_t3_J0001)
                    JISYFDW(104, OUTCNT) = If(w_t3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0011)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(w_t3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0012)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(w_t3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0013)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(w_t3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0014)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(w_t3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0015)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(w_t3_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0016)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(w_t3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(w_t3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0018)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(w_t3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_t3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t3_J0019)).ToString("000000000000"))

                    ' The t4 block has its name in 51, amounts 113 to 121, and scaled J0017 at
                    ' 119.
                    JISYFDW(51, OUTCNT) = If(LenB(w_t4_J0001) < 10, w_t4_J0001 & New String(" ", 10 - LenB(w_t4_J0001)), w_t4_J0001)
                    JISYFDW(113, OUTCNT) = If(w_t4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0011)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(w_t4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0012)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(w_t4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0013)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(w_t4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0014)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(w_t4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0015)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(w_t4_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0016)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(w_t4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(w_t4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0018)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(w_t4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_t4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t4_J0019)).ToString("000000000000"))

                    ' The t5 block has its name in 52, amounts 122 to 130, and scaled J0017 at
                    ' 128.
                    JISYFDW(52, OUTCNT) = If(LenB(w_t5_J0001) < 10, w_t5_J0001 & New String(" ", 10 - LenB(w_t5_J0001)), w_t5_J0001)
                    JISYFDW(122, OUTCNT) = If(w_t5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0011)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(w_t5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0012)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(w_t5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0013)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(w_t5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0014)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(w_t5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0015)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(w_t5_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0016)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(w_t5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(w_t5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0018)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(w_t5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_t5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t5_J0019)).ToString("000000000000"))

                    ' The t6 block has its name in 53, amounts 131 to 139, and scaled J0017 at
                    ' 137. Field 139 is the highest index this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(w_t6_J0001) < 10, w_t6_J0001 & New String(" ", 10 - LenB(w_t6_J0001)), w_t6_J0001)
                    JISYFDW(131, OUTCNT) = If(w_t6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0011)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(w_t6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0012)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(w_t6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0013)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(w_t6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0014)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(w_t6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0015)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(w_t6_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0016)).ToString("000000000000"))
                    ' The scaled J0017 of t6 follows the same rule as every other table, e.g. 0.5
                    ' becomes 50000 and is written as "0000000050000".
                    JISYFDW(137, OUTCNT) = If(w_t6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(w_t6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0018)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(w_t6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(w_t6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_t6_J0019)).ToString("000000000000"))


                Loop ''繰り返し終了

            End If

            '処理終了
            DJOY07016F05 = True

        Catch ex As Exception
            ' The message gets the method name as a prefix and the original exception is kept as
            ' InnerException. On this path the False result set earlier is never returned to the
            ' caller.
            Throw New Exception("DJOY07016F05 " & ex.Message, ex)
        Finally
            ' dr2 is closed before dr1, the reverse of opening order. This runs whether the loop
            ' ended normally or by an exception, and the Nothing checks cover a failure that
            ' happened before either reader was opened.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr1 IsNot Nothing Then dr1.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' 数値コードの条件値を確認して返す
    ''' </summary>
    Private Shared Function DJOY07016F05数値(ByVal value As String) As String
        ' Checks that the code parses as a 64-bit integer under the invariant culture, because the
        ' result is pasted unquoted into SQL. NumberStyles.Integer allows surrounding whitespace
        ' and one leading sign, so " 13 " and "-5" both pass.
        Dim n As Long
        ' Nothing, an empty string, a decimal point, digit grouping, letters, or a value beyond
        ' the Long range all fail here.
        If value Is Nothing OrElse Not Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then
            ' This is thrown while the SQL text is still being built, before the caller's Try, so
            ' it reaches the caller as a plain ArgumentException without the DJOY07016F05 wrapper.
            Throw New ArgumentException("DJOY07016F05 数値コードが不正です")
        End If
        ' Returns the caller's own text minus outer whitespace, so "007" stays "007" and "+7"
        ' stays "+7" in the SQL.
        Return value.Trim()
    End Function

End Class
