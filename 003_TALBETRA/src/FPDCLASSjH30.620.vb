' Builds fixed-width report records, one per insurer and fiscal year, for the caller's year range,
' prefecture and optional insurer, and stores them in the shared JISYFDW table with OUTCNT as the
' last record index. An outer ODBC reader walks the DIV 1 rows of JISY08F111. For each row, two
' follow-up queries fetch the DIV 2 to 7 rows of the same key in one six-way self-join, and a
' single J0151 value from JISY08F112. Every value becomes text: J0001 columns are space-padded to
' ten, and amounts become a sign character plus twelve digits. JISYFDW and OUTCNT are reset at the
' start of each call, so a new call discards earlier output.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '
    '  ***************************************************   事業状況報告（年報Ｊ補填状況集計）    32
    '
    Function DJOY07032F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
    ) As Boolean
        '
        ' JISY08F111:REAR
        ' JISY08F112:REAR2
        '

        '
        Dim w_RD As OdbcDataReader = Nothing                 'READ Work
        ' Second reader, reused for every follow-up query inside the loop. The previous one is
        ' disposed before each reuse, and the last one is disposed in Finally.
        Dim w_RD2 As OdbcDataReader = Nothing                'READ Work
        Dim w_STRSQL As String = ""                          'SQL STR 
        ' Cleared and rebuilt for each outer row and again for each of the two follow-up queries.
        Dim w_STRSQL2 As String = ""                         'SQL STR 
        '
        OUTCNT = -1
        ' JISYFDW is indexed (field, record) because ReDim Preserve can only grow the last
        ' dimension. Starting with one empty column and OUTCNT at -1 means that when no row
        ' matches, OUTCNT stays -1 and that column stays unfilled.
        ReDim JISYFDW(200, 0)
        '
        w_STRSQL = "Select "

        ' NENDO, TCD and HCD are selected again further down under the same aliases. Both copies
        ' come from the same column, so whichever one a lookup by name finds holds the same value.
        w_STRSQL += " tb1.NENDO As tb1_NENDO"
        w_STRSQL += ", tb1.TCD As tb1_TCD"
        w_STRSQL += ", tb1.HCD As tb1_HCD"


        '***年度***
        w_STRSQL += ", tb1.NENDO  As tb1_NENDO "
        '***都道府県番号***
        w_STRSQL += ", tb1.TCD  As tb1_TCD "
        ' These DIV 1 values are written straight from this reader into the first block of the
        ' record (field 47 for J0001, fields 77 to 85 for J0011 to J0019), without going through
        ' the six-way join used for DIV 2 to 7.
        w_STRSQL += ", tb1.J0001 As tb1_J0001"
        w_STRSQL += ", tb1.J0011 As tb1_J0011"
        w_STRSQL += ", tb1.J0012 As tb1_J0012"
        w_STRSQL += ", tb1.J0013 As tb1_J0013"
        w_STRSQL += ", tb1.J0014 As tb1_J0014"
        w_STRSQL += ", tb1.J0015 As tb1_J0015"
        w_STRSQL += ", tb1.J0016 As tb1_J0016"
        w_STRSQL += ", tb1.J0017 As tb1_J0017"
        w_STRSQL += ", tb1.J0018 As tb1_J0018"
        w_STRSQL += ", tb1.J0019 As tb1_J0019"

        '***保険者コード***
        w_STRSQL += ", tb1.HCD  As tb1_HCD "
        w_STRSQL += " from JISY08F111 As tb1 "

        '
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then        '抽出条件（保険者指定なしならば）
            ' No insurer given, so every qualifying insurer of the prefecture is taken. Year
            ' bounds are quoted text with single quotes doubled to stay inside the literal. The
            ' prefecture passes through Val, so "013" becomes 13 and empty or non-numeric text
            ' becomes 0. A row passes only if its insurer exists in 保険者マスタ for that prefecture,
            ' its 報告マスタ J_FPD is 1, and HCD is not 901 to 914. A missing 報告マスタ row gives NULL,
            ' which fails the "=1" test.
            w_STRSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  and   tb1.DIV=1 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else                             '抽出条件（保険者指定あり）
            ' Same filter narrowed to one insurer. The insurer number also passes through Val, so
            ' "0123" is compared as 123. Empty input never reaches this branch.
            w_STRSQL += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.DIV=1 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        '
        DJOY07032F01 = False

        ' The Try covers both the reads and the formatting. Any exception, including CDbl or
        ' Decimal.Parse failing on non-numeric text, leaves through Catch and Finally. The
        ' function therefore either returns True or throws, and never returns False.
        Try

            ' w_RD stays open for the whole loop, while w_RD2 runs the follow-up queries for the
            ' current row.
            w_RD = dbj.ExecuteSql2(w_STRSQL)
            '
            If w_RD.HasRows = True Then
                ' One output record per DIV 1 row, in the order the database returns them, since
                ' the query has no ORDER BY.
                Do Until w_RD.Read() = False
                    '
                    Dim w_TMP_NENDO As Date = w_RD("tb1_NENDO")
                    '
                    w_STRSQL2 = ""
                    ' Sixty columns, ten per copy in the order J0001, J0011 to J0019. This
                    ' copy-then-column order fixes which REC_TOTAL slot each value lands in below.
                    w_STRSQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    w_STRSQL2 += " FROM JISY08F111 As t1,JISY08F111 As t2,JISY08F111 As t3,JISY08F111 As t4,JISY08F111 As t5,JISY08F111 As t6"
                    ' All six copies are inner-joined on year, prefecture and insurer. If any one
                    ' of DIV 2 to 7 is missing, no row comes back and every REC_TOTAL amount slot
                    ' keeps "0". The "/" in the date format is the current culture's date separator,
                    ' so this literal follows the thread culture.
                    w_STRSQL2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & w_TMP_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & w_RD("tb1_TCD") & " AND t1.HCD=" & w_RD("tb1_HCD")
                    ' "01+1" to "06+1" evaluate to 2 through 7, so t1 is the DIV 2 row and t6 the
                    ' DIV 7 row. Changing one offset moves that copy to another DIV and shifts its
                    ' whole block of output fields.
                    w_STRSQL2 += " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"
                    '
                    If w_RD2 IsNot Nothing Then w_RD2.Dispose()
                    ' The previous reader is disposed before the next query runs, so only one
                    ' follow-up result is held at a time.
                    w_RD2 = dbj.ExecuteSql2(w_STRSQL2)
                    '
                    Dim REC_TOTAL As String() = New String(60) {}
                    ' REC_TOTAL has 61 slots. The loop presets "0" only where k0 Mod 10 is not 0,
                    ' so slots 0, 10, 20, 30, 40 and 50 (the J0001 columns) stay Nothing unless
                    ' the join returns a non-null value. Those slots feed the space-padded text
                    ' fields, not the signed amounts.
                    For k0 As Integer = 0 To 59
                        If k0 Mod 10 <> 0 Then REC_TOTAL(k0) = "0"
                    Next
                    ' With no row, every amount slot keeps "0", so an insurer-year without a full
                    ' set of DIV rows writes zeros.
                    If w_RD2.HasRows = True AndAlso w_RD2.Read() Then
                        '
                        If IsDBNull(w_RD2("t1_J0001")) = False Then REC_TOTAL(0) = w_RD2("t1_J0001")
                        ' Each non-null column replaces its preset. The assignment converts the
                        ' database value to String, and the formatting below turns it back into a
                        ' number with CDbl and Decimal.Parse. Only the first row of the join is
                        ' read.
                        If IsDBNull(w_RD2("t1_J0011")) = False Then REC_TOTAL(1) = w_RD2("t1_J0011")
                        If IsDBNull(w_RD2("t1_J0012")) = False Then REC_TOTAL(2) = w_RD2("t1_J0012")
                        If IsDBNull(w_RD2("t1_J0013")) = False Then REC_TOTAL(3) = w_RD2("t1_J0013")
                        If IsDBNull(w_RD2("t1_J0014")) = False Then REC_TOTAL(4) = w_RD2("t1_J0014")
                        If IsDBNull(w_RD2("t1_J0015")) = False Then REC_TOTAL(5) = w_RD2("t1_J0015")
                        If IsDBNull(w_RD2("t1_J0016")) = False Then REC_TOTAL(6) = w_RD2("t1_J0016")
                        If IsDBNull(w_RD2("t1_J0017")) = False Then REC_TOTAL(7) = w_RD2("t1_J0017")
                        If IsDBNull(w_RD2("t1_J0018")) = False Then REC_TOTAL(8) = w_RD2("t1_J0018")
                        If IsDBNull(w_RD2("t1_J0019")) = False Then REC_TOTAL(9) = w_RD2("t1_J0019")
                        If IsDBNull(w_RD2("t2_J0001")) = False Then REC_TOTAL(10) = w_RD2("t2_J0001")
                        If IsDBNull(w_RD2("t2_J0011")) = False Then REC_TOTAL(11) = w_RD2("t2_J0011")
                        If IsDBNull(w_RD2("t2_J0012")) = False Then REC_TOTAL(12) = w_RD2("t2_J0012")
                        If IsDBNull(w_RD2("t2_J0013")) = False Then REC_TOTAL(13) = w_RD2("t2_J0013")
                        If IsDBNull(w_RD2("t2_J0014")) = False Then REC_TOTAL(14) = w_RD2("t2_J0014")
                        If IsDBNull(w_RD2("t2_J0015")) = False Then REC_TOTAL(15) = w_RD2("t2_J0015")
                        If IsDBNull(w_RD2("t2_J0016")) = False Then REC_TOTAL(16) = w_RD2("t2_J0016")
                        If IsDBNull(w_RD2("t2_J0017")) = False Then REC_TOTAL(17) = w_RD2("t2_J0017")
                        If IsDBNull(w_RD2("t2_J0018")) = False Then REC_TOTAL(18) = w_RD2("t2_J0018")
                        If IsDBNull(w_RD2("t2_J0019")) = False Then REC_TOTAL(19) = w_RD2("t2_J0019")
                        If IsDBNull(w_RD2("t3_J0001")) = False Then REC_TOTAL(20) = w_RD2("t3_J0001")
                        If IsDBNull(w_RD2("t3_J0011")) = False Then REC_TOTAL(21) = w_RD2("t3_J0011")
                        If IsDBNull(w_RD2("t3_J0012")) = False Then REC_TOTAL(22) = w_RD2("t3_J0012")
                        If IsDBNull(w_RD2("t3_J0013")) = False Then REC_TOTAL(23) = w_RD2("t3_J0013")
                        If IsDBNull(w_RD2("t3_J0014")) = False Then REC_TOTAL(24) = w_RD2("t3_J0014")
                        If IsDBNull(w_RD2("t3_J0015")) = False Then REC_TOTAL(25) = w_RD2("t3_J0015")
                        If IsDBNull(w_RD2("t3_J0016")) = False Then REC_TOTAL(26) = w_RD2("t3_J0016")
                        If IsDBNull(w_RD2("t3_J0017")) = False Then REC_TOTAL(27) = w_RD2("t3_J0017")
                        If IsDBNull(w_RD2("t3_J0018")) = False Then REC_TOTAL(28) = w_RD2("t3_J0018")
                        If IsDBNull(w_RD2("t3_J0019")) = False Then REC_TOTAL(29) = w_RD2("t3_J0019")
                        If IsDBNull(w_RD2("t4_J0001")) = False Then REC_TOTAL(30) = w_RD2("t4_J0001")
                        If IsDBNull(w_RD2("t4_J0011")) = False Then REC_TOTAL(31) = w_RD2("t4_J0011")
                        If IsDBNull(w_RD2("t4_J0012")) = False Then REC_TOTAL(32) = w_RD2("t4_J0012")
                        If IsDBNull(w_RD2("t4_J0013")) = False Then REC_TOTAL(33) = w_RD2("t4_J0013")
                        If IsDBNull(w_RD2("t4_J0014")) = False Then REC_TOTAL(34) = w_RD2("t4_J0014")
                        If IsDBNull(w_RD2("t4_J0015")) = False Then REC_TOTAL(35) = w_RD2("t4_J0015")
                        If IsDBNull(w_RD2("t4_J0016")) = False Then REC_TOTAL(36) = w_RD2("t4_J0016")
                        If IsDBNull(w_RD2("t4_J0017")) = False Then REC_TOTAL(37) = w_RD2("t4_J0017")
                        If IsDBNull(w_RD2("t4_J0018")) = False Then REC_TOTAL(38) = w_RD2("t4_J0018")
                        If IsDBNull(w_RD2("t4_J0019")) = False Then REC_TOTAL(39) = w_RD2("t4_J0019")
                        If IsDBNull(w_RD2("t5_J0001")) = False Then REC_TOTAL(40) = w_RD2("t5_J0001")
                        If IsDBNull(w_RD2("t5_J0011")) = False Then REC_TOTAL(41) = w_RD2("t5_J0011")
                        If IsDBNull(w_RD2("t5_J0012")) = False Then REC_TOTAL(42) = w_RD2("t5_J0012")
                        If IsDBNull(w_RD2("t5_J0013")) = False Then REC_TOTAL(43) = w_RD2("t5_J0013")
                        If IsDBNull(w_RD2("t5_J0014")) = False Then REC_TOTAL(44) = w_RD2("t5_J0014")
                        If IsDBNull(w_RD2("t5_J0015")) = False Then REC_TOTAL(45) = w_RD2("t5_J0015")
                        If IsDBNull(w_RD2("t5_J0016")) = False Then REC_TOTAL(46) = w_RD2("t5_J0016")
                        If IsDBNull(w_RD2("t5_J0017")) = False Then REC_TOTAL(47) = w_RD2("t5_J0017")
                        If IsDBNull(w_RD2("t5_J0018")) = False Then REC_TOTAL(48) = w_RD2("t5_J0018")
                        If IsDBNull(w_RD2("t5_J0019")) = False Then REC_TOTAL(49) = w_RD2("t5_J0019")
                        If IsDBNull(w_RD2("t6_J0001")) = False Then REC_TOTAL(50) = w_RD2("t6_J0001")
                        If IsDBNull(w_RD2("t6_J0011")) = False Then REC_TOTAL(51) = w_RD2("t6_J0011")
                        If IsDBNull(w_RD2("t6_J0012")) = False Then REC_TOTAL(52) = w_RD2("t6_J0012")
                        If IsDBNull(w_RD2("t6_J0013")) = False Then REC_TOTAL(53) = w_RD2("t6_J0013")
                        If IsDBNull(w_RD2("t6_J0014")) = False Then REC_TOTAL(54) = w_RD2("t6_J0014")
                        If IsDBNull(w_RD2("t6_J0015")) = False Then REC_TOTAL(55) = w_RD2("t6_J0015")
                        If IsDBNull(w_RD2("t6_J0016")) = False Then REC_TOTAL(56) = w_RD2("t6_J0016")
                        If IsDBNull(w_RD2("t6_J0017")) = False Then REC_TOTAL(57) = w_RD2("t6_J0017")
                        If IsDBNull(w_RD2("t6_J0018")) = False Then REC_TOTAL(58) = w_RD2("t6_J0018")
                        If IsDBNull(w_RD2("t6_J0019")) = False Then REC_TOTAL(59) = w_RD2("t6_J0019")
                        '
                    End If
                    '
                    w_STRSQL2 = ""
                    ' J0151 for the same year, prefecture and insurer. After scaling it becomes
                    ' field 140.
                    w_STRSQL2 += "SELECT t1.J0151 As t1_J0151"
                    w_STRSQL2 += " FROM JISY08F112 As t1"
                    ' The year literal is built exactly as in the join query, so both follow-up
                    ' queries match NENDO the same way.
                    w_STRSQL2 += " WHERE  t1.NENDO='" & w_TMP_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & w_RD("tb1_TCD") & " AND t1.HCD=" & w_RD("tb1_HCD")
                    '
                    If w_RD2 IsNot Nothing Then w_RD2.Dispose()
                    ' The join reader is disposed just before this, so w_RD2 now holds only the
                    ' J0151 result.
                    w_RD2 = dbj.ExecuteSql2(w_STRSQL2)
                    '
                    Dim REC_TOTAL_2(1) As String
                    ' The "0" default means a missing JISY08F112 row or a null J0151 writes zero
                    ' to field 140 instead of failing in CDbl.
                    REC_TOTAL_2(0) = "0"
                    ' Only the first matching row is read; any further rows are ignored.
                    If w_RD2.HasRows = True AndAlso w_RD2.Read() Then
                        '
                        If IsDBNull(w_RD2("t1_J0151")) = False Then REC_TOTAL_2(0) = w_RD2("t1_J0151")
                        '
                    End If
                    '
                    Dim TMPJ0001 As String = REC_TOTAL_2(0)

                    ' REC_TOTAL holds ten columns per joined table. Table tn at position p in the
                    ' order J0001, J0011 to J0019 sits at index 10*(n-1)+p, so REC_TOTAL(23) is
                    ' t3.J0013. Adding 10 to an index moves to the next DIV in the same column.
                    ' Any amount slot not filled keeps "0".
                    Dim KK0_J0001 As String = REC_TOTAL(0)     'Ｋ０　保険者数
                    ' Each KK name is only an alias for one REC_TOTAL slot, and the slot decides
                    ' where the value goes. KK0_J0001 and KK1_J0001 to KK1_J0014 are slots 0 to 50
                    ' in steps of 10, the J0001 text of DIV 2 to 7, written to fields 48 to 53.
                    Dim KK1_J0001 As String = REC_TOTAL(10)     'Ｋ１　被保険者数（総数）
                    Dim KK1_J0011 As String = REC_TOTAL(20)     'Ｋ１　被保険者数（～39歳）
                    Dim KK1_J0012 As String = REC_TOTAL(30)     'Ｋ１　被保険者数（40～64歳）
                    Dim KK1_J0013 As String = REC_TOTAL(40)     'Ｋ１　被保険者数（65～74歳）
                    Dim KK1_J0014 As String = REC_TOTAL(50)     'Ｋ１　被保険者数（75歳以上）
                    ' KK2 names cover positions 1 to 3 (J0011, J0012, J0013) of all six DIVs. For
                    ' example, KK2_J0025 is slot 33, the J0013 of t4 (DIV 5), and it is written to
                    ' field 115.
                    Dim KK2_J0001 As String = REC_TOTAL(1)     'Ｋ２　医療費（総数）
                    Dim KK2_J0011 As String = REC_TOTAL(11)     'Ｋ２　医療費（～39歳）
                    Dim KK2_J0012 As String = REC_TOTAL(21)     'Ｋ２　医療費（40～64歳）
                    Dim KK2_J0013 As String = REC_TOTAL(31)     'Ｋ２　医療費（65～74歳）
                    Dim KK2_J0014 As String = REC_TOTAL(41)     'Ｋ２　医療費（75歳以上）
                    Dim KK2_J0015 As String = REC_TOTAL(51)     'Ｋ２　療養費（総数）
                    Dim KK2_J0016 As String = REC_TOTAL(2)     'Ｋ２　高額療養費（総数）
                    Dim KK2_J0017 As String = REC_TOTAL(12)     'Ｋ２　高額療養費（～39歳）
                    Dim KK2_J0018 As String = REC_TOTAL(22)     'Ｋ２　高額療養費（40～64歳）
                    Dim KK2_J0019 As String = REC_TOTAL(32)     'Ｋ２　高額療養費（65～74歳）
                    Dim KK2_J0020 As String = REC_TOTAL(42)     'Ｋ２　高額療養費（75歳以上）
                    Dim KK2_J0021 As String = REC_TOTAL(52)     'Ｋ２　出産育児一時金（総数）
                    Dim KK2_J0022 As String = REC_TOTAL(3)     'Ｋ２　移送費（総数）
                    Dim KK2_J0023 As String = REC_TOTAL(13)     'Ｋ２　移送費（～39歳）
                    Dim KK2_J0024 As String = REC_TOTAL(23)     'Ｋ２　移送費（40～64歳）
                    Dim KK2_J0025 As String = REC_TOTAL(33)     'Ｋ２　移送費（65～74歳）
                    Dim KK2_J0026 As String = REC_TOTAL(43)     'Ｋ２　移送費（75歳以上）
                    Dim KK2_J0027 As String = REC_TOTAL(53)
                    '
                    Dim KK3_J0001 As String = REC_TOTAL(4)     'Ｋ３　レセプト件数（総数）
                    ' KK3 names cover J0014 of DIV 2 to 7: slots 4, 14, 24, 34, 44 and 54.
                    Dim KK3_J0011 As String = REC_TOTAL(14)     'Ｋ３　レセプト件数（歯科）
                    Dim KK3_J0012 As String = REC_TOTAL(24)     'Ｋ３　レセプト件数（一般・調剤）
                    Dim KK3_J0013 As String = REC_TOTAL(34)     'Ｋ３　訪問看護レセプト件数（全数）
                    Dim KK3_J0014 As String = REC_TOTAL(44)     'Ｋ３　訪問看護レセプト件数（再掲1：特例療養費を除く)
                    Dim KK3_J0015 As String = REC_TOTAL(54)
                    '
                    Dim KK4_J0001 As String = REC_TOTAL(5)     'Ｋ４　日数（総数）
                    ' KK4 names cover J0015 of DIV 2 to 7: slots 5 to 55 in steps of 10.
                    Dim KK4_J0011 As String = REC_TOTAL(15)     'Ｋ４　日数（歯科）
                    Dim KK4_J0012 As String = REC_TOTAL(25)     'Ｋ４　日数（一般・調剤）
                    Dim KK4_J0013 As String = REC_TOTAL(35)     'Ｋ４　療養日数（総数）
                    Dim KK4_J0014 As String = REC_TOTAL(45)     'Ｋ４　療養日数（再掲１）
                    Dim KK4_J0015 As String = REC_TOTAL(55)
                    '
                    Dim KK5_J0001 As String = REC_TOTAL(6)     'Ｋ５　入院日数（総数）
                    ' KK5 names cover J0016 of DIV 2 to 7: slots 6 to 56 in steps of 10.
                    Dim KK5_J0011 As String = REC_TOTAL(16)     'Ｋ５　入院日数（25歳～）
                    Dim KK5_J0012 As String = REC_TOTAL(26)     'Ｋ５　入院日数（25歳以上再掲10：79歳）
                    Dim KK5_J0013 As String = REC_TOTAL(36)     'Ｋ５　入院日数（25歳以上再掲11：長期入院）
                    Dim KK5_J0014 As String = REC_TOTAL(46)     'Ｋ５　入院以外日数
                    Dim KK5_J0015 As String = REC_TOTAL(56)
                    '
                    Dim KK6_J0001 As String = REC_TOTAL(7)     'Ｋ６　費用額
                    ' KK6_J0001 to KK6_J0015 are J0017 (slots 7 to 57), the amounts scaled by 10^5
                    ' below. KK6_J0016 to KK6_J0021 are J0018 (slots 8 to 58).
                    Dim KK6_J0011 As String = REC_TOTAL(17)     'Ｋ６　入院費用額（計）（　　　歳～　　　  ）
                    Dim KK6_J0012 As String = REC_TOTAL(27)     'Ｋ６　入院費用額（70～74歳）
                    Dim KK6_J0013 As String = REC_TOTAL(37)     'Ｋ６　入院費用額（75歳以上）
                    Dim KK6_J0014 As String = REC_TOTAL(47)     'Ｋ６　入院外費用額（計）（　　　歳～    　　）
                    Dim KK6_J0015 As String = REC_TOTAL(57)     'Ｋ６　入院外費用額（70～74歳）
                    Dim KK6_J0016 As String = REC_TOTAL(8)     'Ｋ６　入院外費用額（75歳以上）
                    Dim KK6_J0017 As String = REC_TOTAL(18)     'Ｋ６　件数
                    Dim KK6_J0018 As String = REC_TOTAL(28)     'Ｋ６　費用額
                    Dim KK6_J0019 As String = REC_TOTAL(38)     'Ｋ６　食事療養・生活療養に係る食事代の基準額
                    Dim KK6_J0020 As String = REC_TOTAL(48)
                    Dim KK6_J0021 As String = REC_TOTAL(58)
                    '
                    Dim KK7_J0001 As String = REC_TOTAL(9)     'Ｋ７　費用額（歯科）
                    ' KK7 names cover J0019 of DIV 2 to 6 (slots 9 to 49). The DIV 7 J0019, slot
                    ' 59, is KK8_J0001 just below.
                    Dim KK7_J0011 As String = REC_TOTAL(19)     'Ｋ７　費用額（医科）
                    Dim KK7_J0012 As String = REC_TOTAL(29)     'Ｋ７　費用額（調剤）
                    Dim KK7_J0013 As String = REC_TOTAL(39)     'Ｋ７　費用額（その他）
                    Dim KK7_J0014 As String = REC_TOTAL(49)     'Ｋ７　費用額（訪問看護療養費・再掲）
                    '
                    Dim KK8_J0001 As String = REC_TOTAL(59)     'Ｋ８　費用額 

                    ' OUTCNT is the index of the newest record, so after the loop it equals the
                    ' record count minus one.
                    OUTCNT += 1
                    ' Preserve keeps the records already written by copying the array, so each new
                    ' record costs a copy of all earlier ones. Fields not assigned below (7 to 46,
                    ' 54 to 76, 141 to 200) stay Nothing in every record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '　１行目
                    JISYFDW(0, OUTCNT) = Date.Parse(w_RD("tb1_NENDO")).ToString("yy") '年度"11"
                    ' Val then "00": a prefecture of 7 becomes "07", and a value of three or more
                    ' digits keeps all its digits.
                    JISYFDW(1, OUTCNT) = Val(w_RD("tb1_TCD")).ToString("00") '都道府県番号"014"  kirisute
                    ' Same pattern with three digits: an insurer of 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(w_RD("tb1_HCD")).ToString("000") '保険者番号"123"  kirisute
                    ' Fixed value; this field does not vary with the data.
                    JISYFDW(3, OUTCNT) = "01"                                           '事業対象月"01"
                    ' Two digits each for the year, month and day on which the function runs, not
                    ' the data year.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                           '報告年月日"YY MM DD"
                    ' Refer2 receives the table, the column DIV and a condition on this row's HCD
                    ' and TCD. Its result passes through Val and "0", so an empty or non-numeric
                    ' result writes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & w_RD("tb1_HCD") & " and TCD=" & w_RD("tb1_TCD"))).ToString("0")           '組合コード
                    ' Field 6 is 84 spaces. Field 140, set next, is J0151 times 10^8 in the signed
                    ' amount layout: J0151 of 1.5 gives 150000000, written "0000150000000".
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                            '空白&訂正記号"       "
                    '
                    '
                    'Ｋ０　保険者数
                    '
                    JISYFDW(140, OUTCNT) = If(CDbl(TMPJ0001) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(TMPJ0001) * 10 ^ 8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(TMPJ0001) * 10 ^ 8)).ToString("000000000000"))            '保険組合数
                    '
                    'Ｋ１　被保険者数（総数）
                    '
                    JISYFDW(47, OUTCNT) = If(LenB(w_RD("tb1_J0001")) < 10, w_RD("tb1_J0001") & New String(" ", 10 - LenB(w_RD("tb1_J0001"))), w_RD("tb1_J0001"))                           'Ｊ０００１
                    ' Every amount uses this layout: "0" for zero or positive, "-" for negative,
                    ' then the absolute value in twelve digits, thirteen characters in all. For
                    ' example, 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' format rounds any fraction, and a value of thirteen or more digits is
                    ' written in full, making the field longer. J0001 text fields are padded with
                    ' spaces to ten as measured by LenB; a longer value is written unchanged.
                    JISYFDW(77, OUTCNT) = If(w_RD("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0011"))).ToString("000000000000"))            'Ｊ００１１
                    JISYFDW(78, OUTCNT) = If(w_RD("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0012"))).ToString("000000000000"))            'Ｊ００１２
                    JISYFDW(79, OUTCNT) = If(w_RD("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0013"))).ToString("000000000000"))            'Ｊ００１３
                    JISYFDW(80, OUTCNT) = If(w_RD("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0014"))).ToString("000000000000"))            'Ｊ００１４
                    JISYFDW(81, OUTCNT) = If(w_RD("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0015"))).ToString("000000000000"))            'Ｊ００１５
                    JISYFDW(82, OUTCNT) = If(w_RD("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0016"))).ToString("000000000000"))            'Ｊ００１６
                    ' J0017 is multiplied by 100000 before formatting, turning five decimal places
                    ' into integer digits. For example, 12.5 becomes 1250000, written
                    ' "0000001250000".
                    JISYFDW(83, OUTCNT) = If(w_RD("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0017") * 100000)).ToString("000000000000"))            'Ｊ００１７
                    JISYFDW(84, OUTCNT) = If(w_RD("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0018"))).ToString("000000000000"))            'Ｊ００１８
                    JISYFDW(85, OUTCNT) = If(w_RD("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(w_RD("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_RD("tb1_J0019"))).ToString("000000000000"))            'Ｊ００１９
                    '
                    'Ｋ２　医療費（総数）
                    '
                    JISYFDW(48, OUTCNT) = If(LenB(KK0_J0001) < 10, KK0_J0001 & New String(" ", 10 - LenB(KK0_J0001)), KK0_J0001)                           'Ｊ０００１
                    ' DIV d fills field 46+d with its J0001 and fields 77+9*(d-1) to 85+9*(d-1)
                    ' with J0011 to J0019. This DIV 2 block therefore uses slots 0 to 9 and fields
                    ' 48 and 86 to 94. A slot still holding the preset "0" passes CDbl and
                    ' Decimal.Parse as zero.
                    JISYFDW(86, OUTCNT) = If(CDbl(KK2_J0001) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0001)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0001)).ToString("000000000000"))           'Ｊ００１１$
                    JISYFDW(87, OUTCNT) = If(CDbl(KK2_J0016) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0016)).ToString("000000000000"))           'Ｊ００１２$
                    JISYFDW(88, OUTCNT) = If(CDbl(KK2_J0022) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0022)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0022)).ToString("000000000000"))           'Ｊ００１３$
                    JISYFDW(89, OUTCNT) = If(CDbl(KK3_J0001) >= 0, "0" & Math.Abs(Decimal.Parse(KK3_J0001)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK3_J0001)).ToString("000000000000"))           'Ｊ００１４$
                    JISYFDW(90, OUTCNT) = If(CDbl(KK4_J0001) >= 0, "0" & Math.Abs(Decimal.Parse(KK4_J0001)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK4_J0001)).ToString("000000000000"))           'Ｊ００１５$
                    JISYFDW(91, OUTCNT) = If(CDbl(KK5_J0001) >= 0, "0" & Math.Abs(Decimal.Parse(KK5_J0001)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK5_J0001)).ToString("000000000000"))           'Ｊ００１６$
                    ' The same 10^5 scaling as DIV 1's J0017 applies to the seventh column of
                    ' every DIV block: fields 92, 101, 110, 119, 128 and 137.
                    JISYFDW(92, OUTCNT) = If(CDbl(KK6_J0001) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(KK6_J0001) * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(KK6_J0001) * 10 ^ 5)).ToString("000000000000"))            'Ｊ００１７$
                    JISYFDW(93, OUTCNT) = If(CDbl(KK6_J0016) >= 0, "0" & Math.Abs(Decimal.Parse(KK6_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK6_J0016)).ToString("000000000000"))           'Ｊ００１８$
                    JISYFDW(94, OUTCNT) = If(CDbl(KK7_J0001) >= 0, "0" & Math.Abs(Decimal.Parse(KK7_J0001)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK7_J0001)).ToString("000000000000"))           'Ｊ００１９$
                    '
                    JISYFDW(49, OUTCNT) = If(LenB(KK1_J0001) < 10, KK1_J0001 & New String(" ", 10 - LenB(KK1_J0001)), KK1_J0001)                           'Ｊ０００１
                    ' DIV 3 block: slots 10 to 19 go to fields 49 and 95 to 103.
                    JISYFDW(95, OUTCNT) = If(CDbl(KK2_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0011)).ToString("000000000000"))     'Ｊ００１１
                    JISYFDW(96, OUTCNT) = If(CDbl(KK2_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0017)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0017)).ToString("000000000000"))     'Ｊ００１２
                    JISYFDW(97, OUTCNT) = If(CDbl(KK2_J0023) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0023)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0023)).ToString("000000000000"))     'Ｊ００１３
                    JISYFDW(98, OUTCNT) = If(CDbl(KK3_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(KK3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK3_J0011)).ToString("000000000000"))     'Ｊ００１４
                    JISYFDW(99, OUTCNT) = If(CDbl(KK4_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(KK4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK4_J0011)).ToString("000000000000"))     'Ｊ００１５
                    JISYFDW(100, OUTCNT) = If(CDbl(KK5_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(KK5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK5_J0011)).ToString("000000000000"))    'Ｊ００１６
                    JISYFDW(101, OUTCNT) = If(CDbl(KK6_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(KK6_J0011) * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(KK6_J0011) * 10 ^ 5)).ToString("000000000000"))     'Ｊ００１７
                    JISYFDW(102, OUTCNT) = If(CDbl(KK6_J0017) >= 0, "0" & Math.Abs(Decimal.Parse(KK6_J0017)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK6_J0017)).ToString("000000000000"))     'Ｊ００１８
                    JISYFDW(103, OUTCNT) = If(CDbl(KK7_J0011) >= 0, "0" & Math.Abs(Decimal.Parse(KK7_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK7_J0011)).ToString("000000000000"))     'Ｊ００１９
                    '
                    JISYFDW(50, OUTCNT) = If(LenB(KK1_J0011) < 10, KK1_J0011 & New String(" ", 10 - LenB(KK1_J0011)), KK1_J0011)                           'Ｊ０００１
                    ' DIV 4 block: slots 20 to 29 go to fields 50 and 104 to 112.
                    JISYFDW(104, OUTCNT) = If(CDbl(KK2_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0012)).ToString("000000000000"))   'Ｊ００１１
                    JISYFDW(105, OUTCNT) = If(CDbl(KK2_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0018)).ToString("000000000000"))   'Ｊ００１２
                    JISYFDW(106, OUTCNT) = If(CDbl(KK2_J0024) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0024)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0024)).ToString("000000000000"))   'Ｊ００１３
                    JISYFDW(107, OUTCNT) = If(CDbl(KK3_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(KK3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK3_J0012)).ToString("000000000000"))   'Ｊ００１４
                    JISYFDW(108, OUTCNT) = If(CDbl(KK4_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(KK4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK4_J0012)).ToString("000000000000"))   'Ｊ００１５
                    JISYFDW(109, OUTCNT) = If(CDbl(KK5_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(KK5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK5_J0012)).ToString("000000000000"))   'Ｊ００１６
                    JISYFDW(110, OUTCNT) = If(CDbl(KK6_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(KK6_J0012) * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(KK6_J0012) * 10 ^ 5)).ToString("000000000000"))  'Ｊ００１７
                    JISYFDW(111, OUTCNT) = If(CDbl(KK6_J0018) >= 0, "0" & Math.Abs(Decimal.Parse(KK6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK6_J0018)).ToString("000000000000"))  'Ｊ００１８
                    JISYFDW(112, OUTCNT) = If(CDbl(KK7_J0012) >= 0, "0" & Math.Abs(Decimal.Parse(KK7_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK7_J0012)).ToString("000000000000"))  'Ｊ００１９
                    '
                    JISYFDW(51, OUTCNT) = If(LenB(KK1_J0012) < 10, KK1_J0012 & New String(" ", 10 - LenB(KK1_J0012)), KK1_J0012)                           'Ｊ０００１
                    ' DIV 5 block: slots 30 to 39 go to fields 51 and 113 to 121.
                    JISYFDW(113, OUTCNT) = If(CDbl(KK2_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0013)).ToString("000000000000"))  'Ｊ００１１
                    JISYFDW(114, OUTCNT) = If(CDbl(KK2_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0019)).ToString("000000000000"))  'Ｊ００１２
                    JISYFDW(115, OUTCNT) = If(CDbl(KK2_J0025) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0025)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0025)).ToString("000000000000"))  'Ｊ００１３
                    JISYFDW(116, OUTCNT) = If(CDbl(KK3_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(KK3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK3_J0013)).ToString("000000000000"))  'Ｊ００１４
                    JISYFDW(117, OUTCNT) = If(CDbl(KK4_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(KK4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK4_J0013)).ToString("000000000000"))  'Ｊ００１５
                    JISYFDW(118, OUTCNT) = If(CDbl(KK5_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(KK5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK5_J0013)).ToString("000000000000"))  'Ｊ００１６
                    JISYFDW(119, OUTCNT) = If(CDbl(KK6_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(KK6_J0013) * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(KK6_J0013) * 10 ^ 5)).ToString("000000000000")) 'Ｊ００１７
                    JISYFDW(120, OUTCNT) = If(CDbl(KK6_J0019) >= 0, "0" & Math.Abs(Decimal.Parse(KK6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK6_J0019)).ToString("000000000000"))  'Ｊ００１８
                    JISYFDW(121, OUTCNT) = If(CDbl(KK7_J0013) >= 0, "0" & Math.Abs(Decimal.Parse(KK7_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK7_J0013)).ToString("000000000000"))  'Ｊ００１９
                    '
                    JISYFDW(52, OUTCNT) = If(LenB(KK1_J0013) < 10, KK1_J0013 & New String(" ", 10 - LenB(KK1_J0013)), KK1_J0013)                           'Ｊ０００１
                    ' DIV 6 block: slots 40 to 49 go to fields 52 and 122 to 130.
                    JISYFDW(122, OUTCNT) = If(CDbl(KK2_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0014)).ToString("000000000000"))    'Ｊ００１１
                    JISYFDW(123, OUTCNT) = If(CDbl(KK2_J0020) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0020)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0020)).ToString("000000000000"))    'Ｊ００１２
                    JISYFDW(124, OUTCNT) = If(CDbl(KK2_J0026) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0026)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0026)).ToString("000000000000"))    'Ｊ００１３
                    JISYFDW(125, OUTCNT) = If(CDbl(KK3_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(KK3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK3_J0014)).ToString("000000000000"))    'Ｊ００１４
                    JISYFDW(126, OUTCNT) = If(CDbl(KK4_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(KK4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK4_J0014)).ToString("000000000000"))    'Ｊ００１５
                    JISYFDW(127, OUTCNT) = If(CDbl(KK5_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(KK5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK5_J0014)).ToString("000000000000"))    'Ｊ００１６
                    JISYFDW(128, OUTCNT) = If(CDbl(KK6_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(KK6_J0014) * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(KK6_J0014) * 10 ^ 5)).ToString("000000000000"))   'Ｊ００１７
                    JISYFDW(129, OUTCNT) = If(CDbl(KK6_J0020) >= 0, "0" & Math.Abs(Decimal.Parse(KK6_J0020)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK6_J0020)).ToString("000000000000"))    'Ｊ００１８
                    JISYFDW(130, OUTCNT) = If(CDbl(KK7_J0014) >= 0, "0" & Math.Abs(Decimal.Parse(KK7_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK7_J0014)).ToString("000000000000"))    'Ｊ００１９
                    '
                    JISYFDW(53, OUTCNT) = If(LenB(KK1_J0014) < 10, KK1_J0014 & New String(" ", 10 - LenB(KK1_J0014)), KK1_J0014)                           'Ｊ０００１
                    ' DIV 7 block: slots 50 to 59 go to fields 53 and 131 to 139. The last field
                    ' reads slot 59 through KK8_J0001.
                    JISYFDW(131, OUTCNT) = If(CDbl(KK2_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0015)).ToString("000000000000"))    'Ｊ００１１
                    JISYFDW(132, OUTCNT) = If(CDbl(KK2_J0021) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0021)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0021)).ToString("000000000000"))    'Ｊ００１２
                    JISYFDW(133, OUTCNT) = If(CDbl(KK2_J0027) >= 0, "0" & Math.Abs(Decimal.Parse(KK2_J0027)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK2_J0027)).ToString("000000000000"))    'Ｊ００１３
                    JISYFDW(134, OUTCNT) = If(CDbl(KK3_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(KK3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK3_J0015)).ToString("000000000000"))    'Ｊ００１４
                    JISYFDW(135, OUTCNT) = If(CDbl(KK4_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(KK4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK4_J0015)).ToString("000000000000"))    'Ｊ００１５
                    JISYFDW(136, OUTCNT) = If(CDbl(KK5_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(KK5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK5_J0015)).ToString("000000000000"))    'Ｊ００１６
                    JISYFDW(137, OUTCNT) = If(CDbl(KK6_J0015) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(KK6_J0015) * 10 ^ 5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(KK6_J0015) * 10 ^ 5)).ToString("000000000000"))    'Ｊ００１７
                    JISYFDW(138, OUTCNT) = If(CDbl(KK6_J0021) >= 0, "0" & Math.Abs(Decimal.Parse(KK6_J0021)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK6_J0021)).ToString("000000000000"))    'Ｊ００１８
                    JISYFDW(139, OUTCNT) = If(CDbl(KK8_J0001) >= 0, "0" & Math.Abs(Decimal.Parse(KK8_J0001)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(KK8_J0001)).ToString("000000000000"))    'Ｊ００１９

                Loop
            End If
            '
            GoTo RTN
            '
        Catch e As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception. Finally still runs before it propagates.
            Throw New Exception("DJOY07032F01 " & e.Message, e)
        Finally
            ' Finally runs on success and on failure, so both readers are released even when
            ' formatting throws partway through the loop. Records already written to JISYFDW stay
            ' in place.
            If w_RD2 IsNot Nothing Then w_RD2.Dispose()
            If w_RD IsNot Nothing Then
                w_RD.Dispose()
            End If
        End Try
' Reached only through GoTo RTN once the Try has completed normally and Finally has run.
RTN:

        ' True means the loop finished. A call that matches no rows still returns True, with
        ' OUTCNT left at -1.
        DJOY07032F01 = True
        Exit Function

    End Function

End Class
