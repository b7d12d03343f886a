' Builds fixed-width report records from table JISY08KF721 for a range of years, one prefecture
' and one KBN value, optionally narrowed to one insurer. The records go into the class-level
' two-dimensional array JISYFDW. An outer query picks the DIV=8 records that pass the master-table
' checks. For each one, an inner query joins the same table six times on NENDO, TCD, HCD and KBN
' to fetch the matching DIV 9 to 14 records as a single row. The 60 fetched values are spread into
' a flat array and regrouped by report row and column. They are then written, with the outer
' record's own values, into a new column of JISYFDW chosen by the class counter OUTCNT, so each
' call appends to whatever earlier calls left there.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year strings bound NENDO through a BETWEEN on text. gKBN is placed inside quotes.
    ''' The prefecture and insurer numbers are placed without quotes. The result is True once every
    ''' qualifying record has been written, including when none qualify; any failure is rethrown
    ''' rather than returned, so the caller never receives False.
    ''' </summary>
    Public Function DJOY070211F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV=8 records. It stays open for the whole loop while the inner
        ' lookups run.
        Dim rdata1 As Odbc.OdbcDataReader = Nothing
        ' Inner reader, reused for each outer record. It is disposed before each replacement and
        ' again in Finally.
        Dim rdata2 As Odbc.OdbcDataReader = Nothing
        ' Outer SQL text, built up from the select list through the where clause chosen below.
        Dim 保険者別蓄計取得対象 As String = ""
        ' Inner SQL text, cleared and rebuilt for every outer record.
        Dim 保険者別蓄計取得内容 As String = ""

        保険者別蓄計取得対象 = "Select "
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & " tb1.NENDO As tb1_NENDO"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.TCD As tb1_TCD"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.HCD As tb1_HCD"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0001 As tb1_J0001"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0011 As tb1_J0011"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0012 As tb1_J0012"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0013 As tb1_J0013"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0014 As tb1_J0014"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0015 As tb1_J0015"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0016 As tb1_J0016"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0017 As tb1_J0017"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0018 As tb1_J0018"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.J0019 As tb1_J0019"
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.NENDO  As tb1_NENDO "
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.TCD  As tb1_TCD "
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.HCD  As tb1_HCD "
        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & ", tb1.KBN  As tb1_KBN "

        保険者別蓄計取得対象 = 保険者別蓄計取得対象 & " from JISY08KF721 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise an extra
        ' tb1.HCD condition limits the rows to that one insurer. Both branches keep the same other
        ' conditions: NENDO between the two year strings with single quotes doubled, DIV=8, and
        ' the TCD/HCD pair present in 保険者マスタ. J_FPD in 報告マスタ for the pair must equal 1, and a pair
        ' with no 報告マスタ row yields NULL and is left out. HCD must not be 901 through 914, compared
        ' as text, and KBN must equal gKBN.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            保険者別蓄計取得対象 = 保険者別蓄計取得対象 & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & "  tb1.DIV=8 and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & "  and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and  " & " HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and  " & " tb1.KBN='" & gKBN & "'"
        Else
            保険者別蓄計取得対象 = 保険者別蓄計取得対象 & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "   and " & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "   and " & "  tb1.DIV=8 and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" & "  and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and  " & " HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & "  and  " & " tb1.KBN='" & gKBN & "'"
        End If

        ' Starts as False and becomes True only after the whole read loop has finished.
        DJOY070211F02 = False

        ' Everything that touches the database or JISYFDW is inside this block, so one Catch and
        ' one Finally cover the whole method.
        Try

            ' dbj.ExecuteSql2 returns an OdbcDataReader for the SQL text. The reader is read
            ' forward once, one outer record per pass of the loop.
            rdata1 = dbj.ExecuteSql2(保険者別蓄計取得対象)

            ' With no rows the loop is skipped and the method still returns True, leaving JISYFDW
            ' and OUTCNT exactly as they were.
            If rdata1.HasRows Then

                'レコードを読み込む
                Do While rdata1.Read()

                    ' NENDO is converted to a date so it can be written back into the inner query
                    ' as yyyy/MM/dd. The / in that format is the current culture's date separator,
                    ' so the literal follows the machine's date settings.
                    Dim work年度 As DateTime = CDate(rdata1("tb1_NENDO"))

                    保険者別蓄計取得内容 = ""
                    保険者別蓄計取得内容 = 保険者別蓄計取得内容 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    保険者別蓄計取得内容 = 保険者別蓄計取得内容 & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"
                    保険者別蓄計取得内容 = 保険者別蓄計取得内容 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND " _
                                  & " t1.NENDO='" & work年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rdata1("tb1_TCD") & " AND t1.HCD=" & rdata1("tb1_HCD") & " AND t1.KBN   = '" & rdata1("tb1_KBN") & "'"
                    保険者別蓄計取得内容 = 保険者別蓄計取得内容 & " AND t1.DIV=01+8 AND t2.DIV=02+8 AND t3.DIV=03+8 AND t4.DIV=04+8 AND t5.DIV=05+8 AND t6.DIV=06+8"
                    ' The previous iteration's inner reader is disposed before the next one is
                    ' opened, so at most one inner reader is live at a time. The inner query joins
                    ' six copies of JISY08KF721 on NENDO, TCD, HCD and KBN and fixes t1 to this
                    ' outer record's key. It requires t1 to t6 to have DIV 9, 10, 11, 12, 13 and
                    ' 14, written as 01+8 through 06+8, so a result row exists only when all six
                    ' DIV records exist for the key.
                    If rdata2 IsNot Nothing Then rdata2.Dispose()
                    ' Each result row carries 60 values: J0001 and J0011 to J0019 for each of t1
                    ' to t6, aliased with the table prefix.
                    rdata2 = dbj.ExecuteSql2(保険者別蓄計取得内容)

                    ' Slots 0 to 59 receive the 60 values. The slot index is (table number − 1) ×
                    ' 10 + column position, where J0001 is position 0 and J0011 to J0019 are
                    ' positions 1 to 9. For example, t3_J0015 lands in (3 − 1) × 10 + 5 = 25. Slot
                    ' 60 is never assigned.
                    Dim qFPDtheela() As String = New String(60) {}
                    ' Every slot whose last digit is 1 to 6, 8 or 9 starts as "0", so a missing or
                    ' NULL count still formats as zero below. Slots ending in 0 (J0001) and 7
                    ' (J0017) get no default and stay Nothing unless the inner row supplies a
                    ' value.
                    For Each k0 As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        qFPDtheela(k0) = "0"
                    Next
                    ' Only the first result row is read. If the key has several matching
                    ' combinations the others are ignored, and if it has none, every slot keeps
                    ' its default from above.
                    If rdata2.HasRows AndAlso rdata2.Read() Then
                        ' A DBNull column leaves its slot at the default, so from here on a NULL
                        ' value and a missing row look the same. t1 (DIV 9) fills slots 0 to 9.
                        If IsDBNull(rdata2("t1_J0001")) = False Then qFPDtheela(0) = rdata2("t1_J0001")
                        If IsDBNull(rdata2("t1_J0011")) = False Then qFPDtheela(1) = rdata2("t1_J0011")
                        If IsDBNull(rdata2("t1_J0012")) = False Then qFPDtheela(2) = rdata2("t1_J0012")
                        If IsDBNull(rdata2("t1_J0013")) = False Then qFPDtheela(3) = rdata2("t1_J0013")
                        If IsDBNull(rdata2("t1_J0014")) = False Then qFPDtheela(4) = rdata2("t1_J0014")
                        If IsDBNull(rdata2("t1_J0015")) = False Then qFPDtheela(5) = rdata2("t1_J0015")
                        If IsDBNull(rdata2("t1_J0016")) = False Then qFPDtheela(6) = rdata2("t1_J0016")
                        If IsDBNull(rdata2("t1_J0017")) = False Then qFPDtheela(7) = rdata2("t1_J0017")
                        If IsDBNull(rdata2("t1_J0018")) = False Then qFPDtheela(8) = rdata2("t1_J0018")
                        If IsDBNull(rdata2("t1_J0019")) = False Then qFPDtheela(9) = rdata2("t1_J0019")
                        ' t2 (DIV 10) fills slots 10 to 19.
                        If IsDBNull(rdata2("t2_J0001")) = False Then qFPDtheela(10) = rdata2("t2_J0001")
                        If IsDBNull(rdata2("t2_J0011")) = False Then qFPDtheela(11) = rdata2("t2_J0011")
                        If IsDBNull(rdata2("t2_J0012")) = False Then qFPDtheela(12) = rdata2("t2_J0012")
                        If IsDBNull(rdata2("t2_J0013")) = False Then qFPDtheela(13) = rdata2("t2_J0013")
                        If IsDBNull(rdata2("t2_J0014")) = False Then qFPDtheela(14) = rdata2("t2_J0014")
                        If IsDBNull(rdata2("t2_J0015")) = False Then qFPDtheela(15) = rdata2("t2_J0015")
                        If IsDBNull(rdata2("t2_J0016")) = False Then qFPDtheela(16) = rdata2("t2_J0016")
                        If IsDBNull(rdata2("t2_J0017")) = False Then qFPDtheela(17) = rdata2("t2_J0017")
                        If IsDBNull(rdata2("t2_J0018")) = False Then qFPDtheela(18) = rdata2("t2_J0018")
                        If IsDBNull(rdata2("t2_J0019")) = False Then qFPDtheela(19) = rdata2("t2_J0019")
                        ' t3 (DIV 11) fills slots 20 to 29.
                        If IsDBNull(rdata2("t3_J0001")) = False Then qFPDtheela(20) = rdata2("t3_J0001")
                        If IsDBNull(rdata2("t3_J0011")) = False Then qFPDtheela(21) = rdata2("t3_J0011")
                        If IsDBNull(rdata2("t3_J0012")) = False Then qFPDtheela(22) = rdata2("t3_J0012")
                        If IsDBNull(rdata2("t3_J0013")) = False Then qFPDtheela(23) = rdata2("t3_J0013")
                        If IsDBNull(rdata2("t3_J0014")) = False Then qFPDtheela(24) = rdata2("t3_J0014")
                        If IsDBNull(rdata2("t3_J0015")) = False Then qFPDtheela(25) = rdata2("t3_J0015")
                        If IsDBNull(rdata2("t3_J0016")) = False Then qFPDtheela(26) = rdata2("t3_J0016")
                        If IsDBNull(rdata2("t3_J0017")) = False Then qFPDtheela(27) = rdata2("t3_J0017")
                        If IsDBNull(rdata2("t3_J0018")) = False Then qFPDtheela(28) = rdata2("t3_J0018")
                        If IsDBNull(rdata2("t3_J0019")) = False Then qFPDtheela(29) = rdata2("t3_J0019")
                        ' t4 (DIV 12) fills slots 30 to 39.
                        If IsDBNull(rdata2("t4_J0001")) = False Then qFPDtheela(30) = rdata2("t4_J0001")
                        If IsDBNull(rdata2("t4_J0011")) = False Then qFPDtheela(31) = rdata2("t4_J0011")
                        If IsDBNull(rdata2("t4_J0012")) = False Then qFPDtheela(32) = rdata2("t4_J0012")
                        If IsDBNull(rdata2("t4_J0013")) = False Then qFPDtheela(33) = rdata2("t4_J0013")
                        If IsDBNull(rdata2("t4_J0014")) = False Then qFPDtheela(34) = rdata2("t4_J0014")
                        If IsDBNull(rdata2("t4_J0015")) = False Then qFPDtheela(35) = rdata2("t4_J0015")
                        If IsDBNull(rdata2("t4_J0016")) = False Then qFPDtheela(36) = rdata2("t4_J0016")
                        If IsDBNull(rdata2("t4_J0017")) = False Then qFPDtheela(37) = rdata2("t4_J0017")
                        If IsDBNull(rdata2("t4_J0018")) = False Then qFPDtheela(38) = rdata2("t4_J0018")
                        If IsDBNull(rdata2("t4_J0019")) = False Then qFPDtheela(39) = rdata2("t4_J0019")
                        ' t5 (DIV 13) fills slots 40 to 49.
                        If IsDBNull(rdata2("t5_J0001")) = False Then qFPDtheela(40) = rdata2("t5_J0001")
                        If IsDBNull(rdata2("t5_J0011")) = False Then qFPDtheela(41) = rdata2("t5_J0011")
                        If IsDBNull(rdata2("t5_J0012")) = False Then qFPDtheela(42) = rdata2("t5_J0012")
                        If IsDBNull(rdata2("t5_J0013")) = False Then qFPDtheela(43) = rdata2("t5_J0013")
                        If IsDBNull(rdata2("t5_J0014")) = False Then qFPDtheela(44) = rdata2("t5_J0014")
                        If IsDBNull(rdata2("t5_J0015")) = False Then qFPDtheela(45) = rdata2("t5_J0015")
                        If IsDBNull(rdata2("t5_J0016")) = False Then qFPDtheela(46) = rdata2("t5_J0016")
                        If IsDBNull(rdata2("t5_J0017")) = False Then qFPDtheela(47) = rdata2("t5_J0017")
                        If IsDBNull(rdata2("t5_J0018")) = False Then qFPDtheela(48) = rdata2("t5_J0018")
                        If IsDBNull(rdata2("t5_J0019")) = False Then qFPDtheela(49) = rdata2("t5_J0019")
                        ' t6 (DIV 14) fills slots 50 to 59, the last slots read from the inner
                        ' row.
                        If IsDBNull(rdata2("t6_J0001")) = False Then qFPDtheela(50) = rdata2("t6_J0001")
                        If IsDBNull(rdata2("t6_J0011")) = False Then qFPDtheela(51) = rdata2("t6_J0011")
                        If IsDBNull(rdata2("t6_J0012")) = False Then qFPDtheela(52) = rdata2("t6_J0012")
                        If IsDBNull(rdata2("t6_J0013")) = False Then qFPDtheela(53) = rdata2("t6_J0013")
                        If IsDBNull(rdata2("t6_J0014")) = False Then qFPDtheela(54) = rdata2("t6_J0014")
                        If IsDBNull(rdata2("t6_J0015")) = False Then qFPDtheela(55) = rdata2("t6_J0015")
                        If IsDBNull(rdata2("t6_J0016")) = False Then qFPDtheela(56) = rdata2("t6_J0016")
                        If IsDBNull(rdata2("t6_J0017")) = False Then qFPDtheela(57) = rdata2("t6_J0017")
                        If IsDBNull(rdata2("t6_J0018")) = False Then qFPDtheela(58) = rdata2("t6_J0018")
                        If IsDBNull(rdata2("t6_J0019")) = False Then qFPDtheela(59) = rdata2("t6_J0019")
                    End If
                    ''''''''''''''
                    '列行列対応
                    ''''''''''''''
                    Dim work介護保険事業状況報告_J0001_集計欄 As String = qFPDtheela(0)                '集計欄　被保険者数　(第１号)　事業対象者数　(人)
                    ' The work variables regroup the flat array by report row. 集計欄 reads t1 (DIV
                    ' 9), 要支援 t2, 要介護1 t3, 要介護2 t4, 要介護3 t5 and 要介護4・5 t6, each at its block base
                    ' plus the J column's position.
                    Dim work介護保険事業状況報告_J0001_要支援 As String = qFPDtheela(10)               '要支援　被保険者数　(第１号)　事業対象者数　(人)
                    Dim work介護保険事業状況報告_J0001_要介護1 As String = qFPDtheela(20)             '要介護１　被保険者数　(第１号)　事業対象者数　(人)
                    Dim work介護保険事業状況報告_J0001_要介護2 As String = qFPDtheela(30)             '要介護２　被保険者数　(第１号)　事業対象者数　(人)
                    Dim work介護保険事業状況報告_J0001_要介護3 As String = qFPDtheela(40)             '要介護３　被保険者数　(第１号)　事業対象者数　(人)
                    Dim work介護保険事業状況報告_J0001_要介護4And5 As String = qFPDtheela(50)         '要介護４・５　被保険者数　(第１号)　事業対象者数　(人)
                    ' Each J column takes the same position in every block of ten. J0011 is base +
                    ' 1, so 要介護2 reads slot 30 + 1 = 31 and 要介護4・5 reads 50 + 1 = 51.
                    Dim work介護保険事業状況報告_J0011_集計欄 As String = qFPDtheela(1)               '集計欄　被保険者数　(第１号)　被保険者数_実人数(人)
                    Dim work介護保険事業状況報告_J0011_要支援 As String = qFPDtheela(11)              '要支援　被保険者数　(第１号)　被保険者数_実人数(人)
                    Dim work介護保険事業状況報告_J0011_要介護1 As String = qFPDtheela(21)            '要介護１　被保険者数　(第１号)　被保険者数_実人数(人)
                    Dim work介護保険事業状況報告_J0011_要介護2 As String = qFPDtheela(31)            '要介護２　被保険者数　(第１号)　被保険者数_実人数(人)
                    Dim work介護保険事業状況報告_J0011_要介護3 As String = qFPDtheela(41)            '要介護３　被保険者数　(第１号)　被保険者数_実人数(人)
                    Dim work介護保険事業状況報告_J0011_要介護4And5 As String = qFPDtheela(51)        '要介護４・５　被保険者数　(第１号)　被保険者数_実人数(人)
                    Dim work介護保険事業状況報告_J0012_集計欄 As String = qFPDtheela(2)               '集計欄　被保険者数　(第１号)　被保険者数_延人数(人)
                    Dim work介護保険事業状況報告_J0012_要支援 As String = qFPDtheela(12)              '要支援　被保険者数　(第１号)　被保険者数_延人数(人)
                    Dim work介護保険事業状況報告_J0012_要介護1 As String = qFPDtheela(22)            '要介護１　被保険者数　(第１号)　被保険者数_延人数(人)
                    Dim work介護保険事業状況報告_J0012_要介護2 As String = qFPDtheela(32)            '要介護２　被保険者数　(第１号)　被保険者数_延人数(人)
                    Dim work介護保険事業状況報告_J0012_要介護3 As String = qFPDtheela(42)            '要介護３　被保険者数　(第１号)　被保険者数_延人数(人)
                    Dim work介護保険事業状況報告_J0012_要介護4And5 As String = qFPDtheela(52)        '要介護４・５　被保険者数　(第１号)　被保険者数_延人数(人)
                    Dim work介護保険事業状況報告_J0013_集計欄 As String = qFPDtheela(3)               '集計欄　被保険者数　(第１号)　介護予防給付（新予防給付）_実人数(人)
                    Dim work介護保険事業状況報告_J0013_要支援 As String = qFPDtheela(13)              '要支援　被保険者数　(第１号)　介護予防給付（新予防給付）_実人数(人)
                    Dim work介護保険事業状況報告_J0013_要介護1 As String = qFPDtheela(23)            '要介護１　被保険者数　(第１号)　介護予防給付（新予防給付）_実人数(人)
                    Dim work介護保険事業状況報告_J0013_要介護2 As String = qFPDtheela(33)            '要介護２　被保険者数　(第１号)　介護予防給付（新予防給付）_実人数(人)
                    Dim work介護保険事業状況報告_J0013_要介護3 As String = qFPDtheela(43)            '要介護３　被保険者数　(第１号)　介護予防給付（新予防給付）_実人数(人)
                    Dim work介護保険事業状況報告_J0013_要介護4And5 As String = qFPDtheela(53)        '要介護４・５　被保険者数　(第１号)　介護予防給付（新予防給付）_実人数(人)
                    Dim work介護保険事業状況報告_J0014_集計欄 As String = qFPDtheela(4)               '集計欄　被保険者数　(第１号)　介護予防給付（新予防給付）_延人数(人)
                    Dim work介護保険事業状況報告_J0014_要支援 As String = qFPDtheela(14)              '要支援　被保険者数　(第１号)　介護予防給付（新予防給付）_延人数(人)
                    Dim work介護保険事業状況報告_J0014_要介護1 As String = qFPDtheela(24)            '要介護１　被保険者数　(第１号)　介護予防給付（新予防給付）_延人数(人)
                    Dim work介護保険事業状況報告_J0014_要介護2 As String = qFPDtheela(34)            '要介護２　被保険者数　(第１号)　介護予防給付（新予防給付）_延人数(人)
                    Dim work介護保険事業状況報告_J0014_要介護3 As String = qFPDtheela(44)            '要介護３　被保険者数　(第１号)　介護予防給付（新予防給付）_延人数(人)
                    Dim work介護保険事業状況報告_J0014_要介護4And5 As String = qFPDtheela(54)        '要介護４・５　被保険者数　(第１号)　介護予防給付（新予防給付）_延人数(人)
                    Dim work介護保険事業状況報告_J0015_集計欄 As String = qFPDtheela(5)               '集計欄　被保険者数　(第１号)　介護給付_実人数(人)
                    Dim work介護保険事業状況報告_J0015_要支援 As String = qFPDtheela(15)              '要支援　被保険者数　(第１号)　介護給付_実人数(人)
                    Dim work介護保険事業状況報告_J0015_要介護1 As String = qFPDtheela(25)            '要介護１　被保険者数　(第１号)　介護給付_実人数(人)
                    Dim work介護保険事業状況報告_J0015_要介護2 As String = qFPDtheela(35)            '要介護２　被保険者数　(第１号)　介護給付_実人数(人)
                    Dim work介護保険事業状況報告_J0015_要介護3 As String = qFPDtheela(45)            '要介護３　被保険者数　(第１号)　介護給付_実人数(人)
                    Dim work介護保険事業状況報告_J0015_要介護4And5 As String = qFPDtheela(55)        '要介護４・５　被保険者数　(第１号)　介護給付_実人数(人)
                    Dim work介護保険事業状況報告_J0016_集計欄 As String = qFPDtheela(6)               '集計欄　被保険者数　(第１号)　介護給付_延人数(人)
                    Dim work介護保険事業状況報告_J0016_要支援 As String = qFPDtheela(16)              '要支援　被保険者数　(第１号)　介護給付_延人数(人)
                    Dim work介護保険事業状況報告_J0016_要介護1 As String = qFPDtheela(26)            '要介護１　被保険者数　(第１号)　介護給付_延人数(人)
                    Dim work介護保険事業状況報告_J0016_要介護2 As String = qFPDtheela(36)            '要介護２　被保険者数　(第１号)　介護給付_延人数(人)
                    Dim work介護保険事業状況報告_J0016_要介護3 As String = qFPDtheela(46)            '要介護３　被保険者数　(第１号)　介護給付_延人数(人)
                    Dim work介護保険事業状況報告_J0016_要介護4And5 As String = qFPDtheela(56)        '要介護４・５　被保険者数　(第１号)　介護給付_延人数(人)
                    ' The J0017 variables come from slots that have no "0" default, so they hold
                    ' whatever the inner row supplied.
                    Dim work介護保険事業状況報告_J0017_集計欄 As String = qFPDtheela(7)               '集計欄　被保険者数　(第１号)　総数_平均給付額(円)
                    Dim work介護保険事業状況報告_J0017_要支援 As String = qFPDtheela(17)              '要支援　被保険者数　(第１号)　総数_平均給付額(円)
                    Dim work介護保険事業状況報告_J0017_要介護1 As String = qFPDtheela(27)            '要介護１　被保険者数　(第１号)　総数_平均給付額(円)
                    Dim work介護保険事業状況報告_J0017_要介護2 As String = qFPDtheela(37)            '要介護２　被保険者数　(第１号)　総数_平均給付額(円)
                    Dim work介護保険事業状況報告_J0017_要介護3 As String = qFPDtheela(47)            '要介護３　被保険者数　(第１号)　総数_平均給付額(円)
                    Dim work介護保険事業状況報告_J0017_要介護4And5 As String = qFPDtheela(57)        '要介護４・５　被保険者数　(第１号)　総数_平均給付額(円)
                    Dim work介護保険事業状況報告_J0018_集計欄 As String = qFPDtheela(8)               '集計欄　被保険者数　(第１号)　総数_給付費(千円)
                    Dim work介護保険事業状況報告_J0018_要支援 As String = qFPDtheela(18)              '要支援　被保険者数　(第１号)　総数_給付費(千円)
                    Dim work介護保険事業状況報告_J0018_要介護1 As String = qFPDtheela(28)            '要介護１　被保険者数　(第１号)　総数_給付費(千円)
                    Dim work介護保険事業状況報告_J0018_要介護2 As String = qFPDtheela(38)            '要介護２　被保険者数　(第１号)　総数_給付費(千円)
                    Dim work介護保険事業状況報告_J0018_要介護3 As String = qFPDtheela(48)            '要介護３　被保険者数　(第１号)　総数_給付費(千円)
                    Dim work介護保険事業状況報告_J0018_要介護4And5 As String = qFPDtheela(58)        '要介護４・５　被保険者数　(第１号)　総数_給付費(千円)
                    Dim work介護保険事業状況報告_J0019_集計欄 As String = qFPDtheela(9)               '集計欄　被保険者数　(第１号)　再掲：高額介護サービス費等に係る給付_高額給付費(千円)
                    Dim work介護保険事業状況報告_J0019_要支援 As String = qFPDtheela(19)              '要支援　被保険者数　(第１号)　再掲：高額介護サービス費等に係る給付_高額給付費(千円)
                    Dim work介護保険事業状況報告_J0019_要介護1 As String = qFPDtheela(29)            '要介護１　被保険者数　(第１号)　再掲：高額介護サービス費等に係る給付_高額給付費(千円)
                    Dim work介護保険事業状況報告_J0019_要介護2 As String = qFPDtheela(39)            '要介護２　被保険者数　(第１号)　再掲：高額介護サービス費等に係る給付_高額給付費(千円)
                    Dim work介護保険事業状況報告_J0019_要介護3 As String = qFPDtheela(49)            '要介護３　被保険者数　(第１号)　再掲：高額介護サービス費等に係る給付_高額給付費(千円)
                    Dim work介護保険事業状況報告_J0019_要介護4And5 As String = qFPDtheela(59)        '要介護４・５　被保険者数　(第１号)　再掲：高額介護サービス費等に係る給付_高額給付費(千円)

                    ' OUTCNT is raised before writing, so this record fills the new column OUTCNT
                    ' while earlier columns, including those from earlier calls, keep their
                    ' contents.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last bound, so the first bound stays 200
                    ' on every call and the second grows by one per outer record. That gives 201
                    ' field slots per record. This method fills 0 to 6, 47 to 53 and 77 to 139.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The last two digits of the outer record's year.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rdata1("tb1_NENDO")).ToString("yy")
                    ' Val turns TCD into a number and the 00 format pads it to two digits, so 1
                    ' becomes "01"; a value of 100 or more keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(rdata1("tb1_TCD")).ToString("00")
                    ' HCD is padded to three digits the same way, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(rdata1("tb1_HCD")).ToString("000")
                    ' The same literal for every record this method writes.
                    JISYFDW(3, OUTCNT) = "02" '　レコード種別
                    ' Taken from the clock at the moment of writing, not from the data.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") '　更新年月日　6	6	 	Y	作成時の年月日
                    ' Refer2 is given 保険者マスタ, the column DIV and a condition on this record's HCD
                    ' and TCD. Its result goes through Val, so an empty string becomes 0, and the
                    ' 0 format writes the number without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rdata1("tb1_HCD") & " and TCD=" & rdata1("tb1_TCD"))).ToString("0") '　地域住民区分　7	1	 	Y	"1：地域住民（一般被保険者／国民健康保険組合）　（｢保険者区分｣による）"
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' Slots 47 to 53 hold J0001 text: first the outer record's own value, then one
                    ' per report row below. A value whose LenB is under 10 gets spaces appended up
                    ' to 10, so LenB 6 gets 4 spaces. A value of 10 or more is written unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(rdata1("tb1_J0001")) < 10, rdata1("tb1_J0001") & Space(10 - LenB(rdata1("tb1_J0001"))), rdata1("tb1_J0001"))
                    ' Slots 77 to 85 hold the outer DIV=8 record's J0011 to J0019 as a sign
                    ' character plus 12 digits: "0" for zero or above and "-" below zero, followed
                    ' by the zero-padded absolute value. For example, 1234 gives "0000000001234"
                    ' and -56 gives "-000000000056". A value with more than 12 digits widens the
                    ' field rather than being cut.
                    JISYFDW(77, OUTCNT) = If(rdata1("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rdata1("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rdata1("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rdata1("tb1_J0014") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0014"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rdata1("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rdata1("tb1_J0016") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0016"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 alone is multiplied by 100000 before formatting, so 12.5 becomes
                    ' 1250000 and is written as "0000001250000". The sign test still uses the
                    ' unscaled value, which has the same sign.
                    JISYFDW(83, OUTCNT) = If(rdata1("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rdata1("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0018"))).ToString("000000000000"))
                    ' Slot 85 ends the outer record's part; the report rows from the inner query
                    ' follow.
                    JISYFDW(85, OUTCNT) = If(rdata1("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(rdata1("tb1_J0019"))).ToString("000000000000"))

                    ' From here the same layout repeats for each report row: one J0001 text slot
                    ' and nine signed numeric slots. 集計欄 (t1, DIV 9) goes to slot 48 and slots 86
                    ' to 94.
                    JISYFDW(48, OUTCNT) = If(LenB(work介護保険事業状況報告_J0001_集計欄) < 10, work介護保険事業状況報告_J0001_集計欄 & Space(10 - LenB(work介護保険事業状況報告_J0001_集計欄)), work介護保険事業状況報告_J0001_集計欄)
                    ' The work values are strings, so the >= 0 test converts each one to a number
                    ' first. Text that is not a number raises an error that ends the whole call
                    ' through the Catch below.
                    JISYFDW(86, OUTCNT) = If(work介護保険事業状況報告_J0011_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_集計欄)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_集計欄)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(work介護保険事業状況報告_J0012_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_集計欄)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_集計欄)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(work介護保険事業状況報告_J0013_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_集計欄)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_集計欄)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(work介護保険事業状況報告_J0014_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_集計欄)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_集計欄)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(work介護保険事業状況報告_J0015_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_集計欄)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_集計欄)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(work介護保険事業状況報告_J0016_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_集計欄)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_集計欄)).ToString("000000000000"))
                    ' The J0017 value is scaled by 100000 here as well, in the same way as for the
                    ' outer record.
                    JISYFDW(92, OUTCNT) = If(work介護保険事業状況報告_J0017_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_集計欄 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_集計欄 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(work介護保険事業状況報告_J0018_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_集計欄)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_集計欄)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(work介護保険事業状況報告_J0019_集計欄 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_集計欄)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_集計欄)).ToString("000000000000"))

                    ' 要支援 (t2, DIV 10) goes to slot 49 and slots 95 to 103. Each numeric block
                    ' starts nine slots after the previous one, at 86 + 9 × the block number
                    ' counted from 0.
                    JISYFDW(49, OUTCNT) = If(LenB(work介護保険事業状況報告_J0001_要支援) < 10, work介護保険事業状況報告_J0001_要支援 & Space(10 - LenB(work介護保険事業状況報告_J0001_要支援)), work介護保険事業状況報告_J0001_要支援)
                    JISYFDW(95, OUTCNT) = If(work介護保険事業状況報告_J0011_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要支援)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要支援)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(work介護保険事業状況報告_J0012_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要支援)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要支援)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(work介護保険事業状況報告_J0013_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要支援)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要支援)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(work介護保険事業状況報告_J0014_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要支援)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要支援)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(work介護保険事業状況報告_J0015_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要支援)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要支援)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(work介護保険事業状況報告_J0016_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要支援)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要支援)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(work介護保険事業状況報告_J0017_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要支援 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要支援 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(work介護保険事業状況報告_J0018_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要支援)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要支援)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(work介護保険事業状況報告_J0019_要支援 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要支援)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要支援)).ToString("000000000000"))

                    ' 要介護1 (t3, DIV 11) goes to slot 50 and slots 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(work介護保険事業状況報告_J0001_要介護1) < 10, work介護保険事業状況報告_J0001_要介護1 & Space(10 - LenB(work介護保険事業状況報告_J0001_要介護1)), work介護保険事業状況報告_J0001_要介護1)
                    JISYFDW(104, OUTCNT) = If(work介護保険事業状況報告_J0011_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要介護1)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要介護1)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(work介護保険事業状況報告_J0012_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要介護1)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要介護1)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(work介護保険事業状況報告_J0013_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要介護1)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要介護1)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(work介護保険事業状況報告_J0014_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要介護1)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要介護1)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(work介護保険事業状況報告_J0015_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要介護1)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要介護1)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(work介護保険事業状況報告_J0016_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要介護1)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要介護1)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(work介護保険事業状況報告_J0017_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要介護1 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要介護1 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(work介護保険事業状況報告_J0018_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要介護1)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要介護1)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(work介護保険事業状況報告_J0019_要介護1 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要介護1)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要介護1)).ToString("000000000000"))

                    ' 要介護2 (t4, DIV 12) goes to slot 51 and slots 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(work介護保険事業状況報告_J0001_要介護2) < 10, work介護保険事業状況報告_J0001_要介護2 & Space(10 - LenB(work介護保険事業状況報告_J0001_要介護2)), work介護保険事業状況報告_J0001_要介護2)
                    JISYFDW(113, OUTCNT) = If(work介護保険事業状況報告_J0011_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要介護2)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要介護2)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(work介護保険事業状況報告_J0012_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要介護2)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要介護2)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(work介護保険事業状況報告_J0013_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要介護2)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要介護2)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(work介護保険事業状況報告_J0014_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要介護2)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要介護2)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(work介護保険事業状況報告_J0015_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要介護2)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要介護2)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(work介護保険事業状況報告_J0016_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要介護2)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要介護2)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(work介護保険事業状況報告_J0017_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要介護2 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要介護2 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(work介護保険事業状況報告_J0018_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要介護2)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要介護2)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(work介護保険事業状況報告_J0019_要介護2 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要介護2)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要介護2)).ToString("000000000000"))

                    ' 要介護3 (t5, DIV 13) goes to slot 52 and slots 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(work介護保険事業状況報告_J0001_要介護3) < 10, work介護保険事業状況報告_J0001_要介護3 & Space(10 - LenB(work介護保険事業状況報告_J0001_要介護3)), work介護保険事業状況報告_J0001_要介護3)
                    JISYFDW(122, OUTCNT) = If(work介護保険事業状況報告_J0011_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要介護3)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要介護3)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(work介護保険事業状況報告_J0012_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要介護3)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要介護3)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(work介護保険事業状況報告_J0013_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要介護3)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要介護3)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(work介護保険事業状況報告_J0014_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要介護3)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要介護3)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(work介護保険事業状況報告_J0015_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要介護3)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要介護3)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(work介護保険事業状況報告_J0016_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要介護3)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要介護3)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(work介護保険事業状況報告_J0017_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要介護3 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要介護3 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(work介護保険事業状況報告_J0018_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要介護3)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要介護3)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(work介護保険事業状況報告_J0019_要介護3 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要介護3)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要介護3)).ToString("000000000000"))

                    ' 要介護4・5 (t6, DIV 14) goes to slot 53 and slots 131 to 139.
                    JISYFDW(53, OUTCNT) = If(LenB(work介護保険事業状況報告_J0001_要介護4And5) < 10, work介護保険事業状況報告_J0001_要介護4And5 & Space(10 - LenB(work介護保険事業状況報告_J0001_要介護4And5)), work介護保険事業状況報告_J0001_要介護4And5)
                    JISYFDW(131, OUTCNT) = If(work介護保険事業状況報告_J0011_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要介護4And5)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0011_要介護4And5)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(work介護保険事業状況報告_J0012_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要介護4And5)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0012_要介護4And5)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(work介護保険事業状況報告_J0013_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要介護4And5)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0013_要介護4And5)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(work介護保険事業状況報告_J0014_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要介護4And5)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0014_要介護4And5)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(work介護保険事業状況報告_J0015_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要介護4And5)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0015_要介護4And5)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(work介護保険事業状況報告_J0016_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要介護4And5)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0016_要介護4And5)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(work介護保険事業状況報告_J0017_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要介護4And5 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0017_要介護4And5 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(work介護保険事業状況報告_J0018_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要介護4And5)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0018_要介護4And5)).ToString("000000000000"))
                    ' Slot 139 is the last one this method writes. Slots 7 to 46, 54 to 76 and 140
                    ' to 200 of the new column are left as ReDim created them.
                    JISYFDW(139, OUTCNT) = If(work介護保険事業状況報告_J0019_要介護4And5 >= 0, "0" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要介護4And5)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(work介護保険事業状況報告_J0019_要介護4And5)).ToString("000000000000"))
                Loop

            End If

            ' Reached after the loop, whether or not any rows were read.
            DJOY070211F02 = True

        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as the
            ' inner exception. Any columns already written to JISYFDW, and the raised OUTCNT, stay
            ' as they are.
            Throw New Exception("DJOY070211F02 " & ex.Message, ex)

        Finally
            ' Both readers are disposed whether the loop ended normally or failed. rdata2 goes
            ' first because it was opened last.
            If rdata2 IsNot Nothing Then rdata2.Dispose()
            ' rdata1 is still Nothing here only when ExecuteSql2 failed before returning a reader.
            If rdata1 IsNot Nothing Then
                rdata1.Dispose()
            End If
        End Try

    End Function

End Class
