' Builds one fixed-width output record in the shared two-dimensional string array JISYFDW for each
' matching DIV 1 row of JISY08KF721, and counts the records in OUTCNT. DJOY070211F01 first selects
' rows for a year range, a prefecture code (TCD), a KBN value and, optionally, one insurer (HCD).
' For each row it then runs a six-way self-join that fetches the DIV 2 to DIV 7 rows with the same
' NENDO, TCD, HCD and KBN, and a separate lookup of J0151 in JISY08KF722. Amounts are written as a
' sign character plus twelve zero-padded digits, and J0001 texts are space-padded toward ten.
' JISYFDW and OUTCNT are reset at the start of each call, so after a call they describe only that
' call's data.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The method has two outcomes: it returns True once every selected row has been turned into a
    ''' record, or it throws. When it throws, JISYFDW still holds any records built before the
    ''' failing row, and OUTCNT counts them. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ widens the selection to every
    ''' qualifying insurer of the prefecture. Any other value restricts the selection to that one
    ''' HCD.
    ''' </summary>
    Public Function DJOY070211F01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' exitGyousu holds only the return value. It is set to False before the queries run and
        ' set to True after the Try block finishes without an exception.
        Dim exitGyousu As Boolean
        ' OdbcSelect1 reads the outer DIV 1 rows and stays open for the whole loop, because every
        ' record also reads key and amount columns from it. OdbcSelect2 is reused for both inner
        ' queries of each row.
        Dim OdbcSelect1 As Odbc.OdbcDataReader = Nothing
        Dim OdbcSelect2 As Odbc.OdbcDataReader = Nothing

        ' stSQL holds the single outer query. stARRAYSQL is rebuilt twice for each outer row:
        ' first for the self-join, then for the JISY08KF722 lookup.
        Dim stSQL As String = ""
        Dim stARRAYSQL As String = ""

        ' OUTCNT starts at -1 so that the first increment gives record index 0. The number of
        ' records built is OUTCNT + 1, so a value of -1 means none.
        OUTCNT = -1     ' カウンター初期化
        ' ReDim without Preserve discards the records of any earlier call. The first dimension
        ' gives 201 field slots (0 to 200), and the second is the record index. The array starts
        ' with one empty record column, so its upper bound alone does not show whether any record
        ' was built; OUTCNT does.
        ReDim JISYFDW(200, 0)   ' 次元数再定義

        ' 選択集団は無視

        ' ＳＱＬ
        stSQL = "Select "
        ' The loop reads these columns by their tb1_ alias names. NENDO, TCD, HCD and KBN go into
        ' the header fields and into the keys of both inner queries. J0001 feeds field 47, and
        ' J0011 to J0019 feed fields 77 to 85.
        stSQL = stSQL & " tb1.NENDO As tb1_NENDO"
        stSQL = stSQL & ", tb1.TCD As tb1_TCD"
        stSQL = stSQL & ", tb1.HCD As tb1_HCD"
        stSQL = stSQL & ", tb1.NENDO  As tb1_NENDO "
        stSQL = stSQL & ", tb1.TCD  As tb1_TCD "
        stSQL = stSQL & ", tb1.HCD  As tb1_HCD "
        stSQL = stSQL & ", tb1.KBN As tb1_KBN"
        stSQL = stSQL & ", tb1.J0001 As tb1_J0001"
        stSQL = stSQL & ", tb1.J0011 As tb1_J0011"
        stSQL = stSQL & ", tb1.J0012 As tb1_J0012"
        stSQL = stSQL & ", tb1.J0013 As tb1_J0013"
        stSQL = stSQL & ", tb1.J0014 As tb1_J0014"
        stSQL = stSQL & ", tb1.J0015 As tb1_J0015"
        stSQL = stSQL & ", tb1.J0016 As tb1_J0016"
        stSQL = stSQL & ", tb1.J0017 As tb1_J0017"
        stSQL = stSQL & ", tb1.J0018 As tb1_J0018"
        stSQL = stSQL & ", tb1.J0019 As tb1_J0019"
        stSQL = stSQL & ", tb1.KBN  As tb1_KBN "
        ' The WHERE clause below keeps only the DIV 1 rows of this table. Rows of other DIV values
        ' with the same key are fetched later by the self-join.
        stSQL = stSQL & " from JISY08KF721 As tb1 "

        ' 単独保険者
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' This branch runs when no insurer is given, so every insurer of the prefecture that
            ' passes the filters is included. Single quotes in text values are doubled. TCD goes
            ' through Val, so "13" becomes 13 and empty or non-numeric text becomes 0. A row must
            ' have a matching 保険者マスタ entry and a 報告マスタ J_FPD equal to 1; when 報告マスタ has no row,
            ' the subquery yields NULL and the row is dropped. HCD codes 901 to 914 are excluded.
            stSQL = stSQL & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                        " and   tb1.DIV=1" &
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ " &
                                        "WHERE HCD =  tb1.HCD" &
                                        " and TCD=tb1.TCD) " &
                        " and   (select J_FPD from 報告マスタ" &
                                " where TCD=tb1.TCD " &
                                "  and   HCD=tb1.HCD)=1" &
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                        "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        Else
            ' The conditions match the other branch, with one addition: HCD must equal Val of the
            ' given insurer number, so "012" is compared as 12. The two branches repeat the same
            ' filters, so a change to one must also be made in the other or the two selections
            ' will drift apart.
            stSQL = stSQL & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                        "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                        "  and   tb1.DIV=1" &
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ " &
                                        "WHERE HCD =  tb1.HCD" &
                                        " and TCD=tb1.TCD) " &
                        " and   (select J_FPD from 報告マスタ" &
                                " where TCD=tb1.TCD " &
                                "  and   HCD=tb1.HCD)=1" &
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                        "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If

        ' exitGyousu is reset here. It changes to True only on the path that leaves the Try block
        ' normally.
        exitGyousu = False

        ' The Try block covers the outer query and the whole loop. As a result, the Finally block
        ' disposes both readers even when a conversion or query fails partway through the records.
        Try

            ' The returned object is used as a forward-only data reader. Its rows are consumed
            ' once by the loop below.
            OdbcSelect1 = dbj.ExecuteSql2(stSQL)

            ' When the outer query returns nothing, the loop is skipped, OUTCNT stays -1, and the
            ' method still returns True with no records.
            If OdbcSelect1.HasRows = True Then

                ' Each Read yields exactly one output record. The outer query has no ORDER BY, so
                ' the record order is whatever order the database returns.
                Do While OdbcSelect1.Read

                    ' NENDO is taken as a DateTime so that it can be formatted as a "yyyy/MM/dd"
                    ' literal in both inner queries. Those queries then match the same year row
                    ' the outer reader is on.
                    Dim dtj年度 As DateTime = OdbcSelect1("tb1_NENDO")

                    '========================
                    '   ＳＱＬ集計関数編集
                    '========================
                    ' 横持ちデータを抽出する為の関数をＳＱＬに置き換えて編集


                    stARRAYSQL = ""

                    ' The six aliases each contribute J0001 followed by J0011 to J0019. This order
                    ' gives vardata its layout: index = (alias - 1) × 10 + position, where
                    ' position 0 is J0001 and positions 1 to 9 are J0011 to J0019.
                    stARRAYSQL = stARRAYSQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' This is a comma join of the same table six times. All join and key
                    ' conditions are in the WHERE clause that follows.
                    stARRAYSQL = stARRAYSQL & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"

                    ' Every alias is tied to t1's four key columns, and t1 is pinned to the
                    ' current outer row. TCD and HCD are inserted unquoted as numbers, while NENDO
                    ' and KBN are quoted literals.
                    stARRAYSQL = stARRAYSQL & " WHERE t1.NENDO = t2.NENDO" & _
                                                    " AND t1.TCD   = t2.TCD" & _
                                                    " AND t1.HCD   = t2.HCD" & _
                                                    " AND t1.KBN = t2.KBN" & _
                                                    " AND t1.NENDO = t3.NENDO" & _
                                                    " AND t1.TCD   = t3.TCD" & _
                                                    " AND t1.HCD   = t3.HCD" & _
                                                    " AND t1.KBN = t3.KBN" & _
                                                    " AND t1.NENDO = t4.NENDO" & _
                                                    " AND t1.TCD   = t4.TCD" & _
                                                    " AND t1.HCD   = t4.HCD" & _
                                                    " AND t1.KBN = t4.KBN" & _
                                                    " AND t1.NENDO = t5.NENDO" & _
                                                    " AND t1.TCD   = t5.TCD" & _
                                                    " AND t1.HCD   = t5.HCD" & _
                                                    " AND t1.KBN = t5.KBN" & _
                                                    " AND t1.NENDO = t6.NENDO" & _
                                                    " AND t1.TCD   = t6.TCD" & _
                                                    " AND t1.HCD   = t6.HCD" & _
                                                    " AND t1.KBN = t6.KBN" & _
                                                    " AND  t1.NENDO='" & dtj年度.ToString("yyyy/MM/dd") & "'" & _
                                                    " AND t1.TCD=" & OdbcSelect1("tb1_TCD") & _
                                                    " AND t1.HCD=" & OdbcSelect1("tb1_HCD") & _
                                                    " AND t1.KBN   = '" & OdbcSelect1("tb1_KBN") & "'"

                    ' Each alias is pinned to one DIV. 01+1 evaluates to 2, so t1 reads DIV 2, t2
                    ' reads DIV 3, and so on up to t6 reading DIV 7. These are inner joins, so if
                    ' any one DIV row is missing for the key, no result row comes back and every
                    ' vardata amount slot keeps "0".
                    stARRAYSQL = stARRAYSQL & " AND t1.DIV=01+1 AND t2.DIV=02+1 AND t3.DIV=03+1 AND t4.DIV=04+1 AND t5.DIV=05+1 AND t6.DIV=06+1"

                    ' The reader from the previous query is released before the variable is
                    ' overwritten, so only one inner reader is open at a time. The Finally block
                    ' then needs to dispose only the last one.
                    If OdbcSelect2 IsNot Nothing Then OdbcSelect2.Dispose()
                    ' The six-way join runs once per outer row. The work therefore grows with the
                    ' number of selected rows.
                    OdbcSelect2 = dbj.ExecuteSql2(stARRAYSQL)

                    ' 横持ち用データ格納変数
                    Dim vardata(60) As String
                    ' vardata has indices 0 to 60. This loop sets "0" in the 54 amount slots,
                    ' where k is not a multiple of ten. Slots 0, 10, 20, 30, 40 and 50 hold the
                    ' J0001 texts and stay Nothing unless a row fills them. Index 60 is never
                    ' used.
                    For k As Integer = 0 To 59
                        ' Pre-filling "0" means a missing join row or a NULL column still gives a
                        ' parseable number later.
                        If k Mod 10 <> 0 Then vardata(k) = "0"
                    Next
                    ' データが存在していれば配列に格納
                    If OdbcSelect2.HasRows = True AndAlso OdbcSelect2.Read() Then

                        ' 各欄の数値をCHRに格納
                        If Not IsDBNull(OdbcSelect2("t1_J0001")) Then vardata(0) = OdbcSelect2("t1_J0001")
                        ' A NULL column leaves the pre-filled "0" in place. As a worked case,
                        ' t3_J0014 goes to slot 2 × 10 + 4 = 24. That slot becomes fifth3 and then
                        ' field 107.
                        If Not IsDBNull(OdbcSelect2("t1_J0011")) Then vardata(1) = OdbcSelect2("t1_J0011")
                        If Not IsDBNull(OdbcSelect2("t1_J0012")) Then vardata(2) = OdbcSelect2("t1_J0012")
                        If Not IsDBNull(OdbcSelect2("t1_J0013")) Then vardata(3) = OdbcSelect2("t1_J0013")
                        If Not IsDBNull(OdbcSelect2("t1_J0014")) Then vardata(4) = OdbcSelect2("t1_J0014")
                        If Not IsDBNull(OdbcSelect2("t1_J0015")) Then vardata(5) = OdbcSelect2("t1_J0015")
                        If Not IsDBNull(OdbcSelect2("t1_J0016")) Then vardata(6) = OdbcSelect2("t1_J0016")
                        If Not IsDBNull(OdbcSelect2("t1_J0017")) Then vardata(7) = OdbcSelect2("t1_J0017")
                        If Not IsDBNull(OdbcSelect2("t1_J0018")) Then vardata(8) = OdbcSelect2("t1_J0018")
                        If Not IsDBNull(OdbcSelect2("t1_J0019")) Then vardata(9) = OdbcSelect2("t1_J0019")
                        ' The t2 block starts at slot 10. Each later alias is offset by a further
                        ' ten, up to t6 at slots 50 to 59.
                        If Not IsDBNull(OdbcSelect2("t2_J0001")) Then vardata(10) = OdbcSelect2("t2_J0001")
                        If Not IsDBNull(OdbcSelect2("t2_J0011")) Then vardata(11) = OdbcSelect2("t2_J0011")
                        If Not IsDBNull(OdbcSelect2("t2_J0012")) Then vardata(12) = OdbcSelect2("t2_J0012")
                        If Not IsDBNull(OdbcSelect2("t2_J0013")) Then vardata(13) = OdbcSelect2("t2_J0013")
                        If Not IsDBNull(OdbcSelect2("t2_J0014")) Then vardata(14) = OdbcSelect2("t2_J0014")
                        If Not IsDBNull(OdbcSelect2("t2_J0015")) Then vardata(15) = OdbcSelect2("t2_J0015")
                        If Not IsDBNull(OdbcSelect2("t2_J0016")) Then vardata(16) = OdbcSelect2("t2_J0016")
                        If Not IsDBNull(OdbcSelect2("t2_J0017")) Then vardata(17) = OdbcSelect2("t2_J0017")
                        If Not IsDBNull(OdbcSelect2("t2_J0018")) Then vardata(18) = OdbcSelect2("t2_J0018")
                        If Not IsDBNull(OdbcSelect2("t2_J0019")) Then vardata(19) = OdbcSelect2("t2_J0019")
                        If Not IsDBNull(OdbcSelect2("t3_J0001")) Then vardata(20) = OdbcSelect2("t3_J0001")
                        If Not IsDBNull(OdbcSelect2("t3_J0011")) Then vardata(21) = OdbcSelect2("t3_J0011")
                        If Not IsDBNull(OdbcSelect2("t3_J0012")) Then vardata(22) = OdbcSelect2("t3_J0012")
                        If Not IsDBNull(OdbcSelect2("t3_J0013")) Then vardata(23) = OdbcSelect2("t3_J0013")
                        If Not IsDBNull(OdbcSelect2("t3_J0014")) Then vardata(24) = OdbcSelect2("t3_J0014")
                        If Not IsDBNull(OdbcSelect2("t3_J0015")) Then vardata(25) = OdbcSelect2("t3_J0015")
                        If Not IsDBNull(OdbcSelect2("t3_J0016")) Then vardata(26) = OdbcSelect2("t3_J0016")
                        If Not IsDBNull(OdbcSelect2("t3_J0017")) Then vardata(27) = OdbcSelect2("t3_J0017")
                        If Not IsDBNull(OdbcSelect2("t3_J0018")) Then vardata(28) = OdbcSelect2("t3_J0018")
                        If Not IsDBNull(OdbcSelect2("t3_J0019")) Then vardata(29) = OdbcSelect2("t3_J0019")
                        If Not IsDBNull(OdbcSelect2("t4_J0001")) Then vardata(30) = OdbcSelect2("t4_J0001")
                        If Not IsDBNull(OdbcSelect2("t4_J0011")) Then vardata(31) = OdbcSelect2("t4_J0011")
                        If Not IsDBNull(OdbcSelect2("t4_J0012")) Then vardata(32) = OdbcSelect2("t4_J0012")
                        If Not IsDBNull(OdbcSelect2("t4_J0013")) Then vardata(33) = OdbcSelect2("t4_J0013")
                        If Not IsDBNull(OdbcSelect2("t4_J0014")) Then vardata(34) = OdbcSelect2("t4_J0014")
                        If Not IsDBNull(OdbcSelect2("t4_J0015")) Then vardata(35) = OdbcSelect2("t4_J0015")
                        If Not IsDBNull(OdbcSelect2("t4_J0016")) Then vardata(36) = OdbcSelect2("t4_J0016")
                        If Not IsDBNull(OdbcSelect2("t4_J0017")) Then vardata(37) = OdbcSelect2("t4_J0017")
                        If Not IsDBNull(OdbcSelect2("t4_J0018")) Then vardata(38) = OdbcSelect2("t4_J0018")
                        If Not IsDBNull(OdbcSelect2("t4_J0019")) Then vardata(39) = OdbcSelect2("t4_J0019")
                        If Not IsDBNull(OdbcSelect2("t5_J0001")) Then vardata(40) = OdbcSelect2("t5_J0001")
                        If Not IsDBNull(OdbcSelect2("t5_J0011")) Then vardata(41) = OdbcSelect2("t5_J0011")
                        If Not IsDBNull(OdbcSelect2("t5_J0012")) Then vardata(42) = OdbcSelect2("t5_J0012")
                        If Not IsDBNull(OdbcSelect2("t5_J0013")) Then vardata(43) = OdbcSelect2("t5_J0013")
                        If Not IsDBNull(OdbcSelect2("t5_J0014")) Then vardata(44) = OdbcSelect2("t5_J0014")
                        If Not IsDBNull(OdbcSelect2("t5_J0015")) Then vardata(45) = OdbcSelect2("t5_J0015")
                        If Not IsDBNull(OdbcSelect2("t5_J0016")) Then vardata(46) = OdbcSelect2("t5_J0016")
                        If Not IsDBNull(OdbcSelect2("t5_J0017")) Then vardata(47) = OdbcSelect2("t5_J0017")
                        If Not IsDBNull(OdbcSelect2("t5_J0018")) Then vardata(48) = OdbcSelect2("t5_J0018")
                        If Not IsDBNull(OdbcSelect2("t5_J0019")) Then vardata(49) = OdbcSelect2("t5_J0019")
                        If Not IsDBNull(OdbcSelect2("t6_J0001")) Then vardata(50) = OdbcSelect2("t6_J0001")
                        If Not IsDBNull(OdbcSelect2("t6_J0011")) Then vardata(51) = OdbcSelect2("t6_J0011")
                        If Not IsDBNull(OdbcSelect2("t6_J0012")) Then vardata(52) = OdbcSelect2("t6_J0012")
                        If Not IsDBNull(OdbcSelect2("t6_J0013")) Then vardata(53) = OdbcSelect2("t6_J0013")
                        If Not IsDBNull(OdbcSelect2("t6_J0014")) Then vardata(54) = OdbcSelect2("t6_J0014")
                        If Not IsDBNull(OdbcSelect2("t6_J0015")) Then vardata(55) = OdbcSelect2("t6_J0015")
                        If Not IsDBNull(OdbcSelect2("t6_J0016")) Then vardata(56) = OdbcSelect2("t6_J0016")
                        If Not IsDBNull(OdbcSelect2("t6_J0017")) Then vardata(57) = OdbcSelect2("t6_J0017")
                        If Not IsDBNull(OdbcSelect2("t6_J0018")) Then vardata(58) = OdbcSelect2("t6_J0018")
                        If Not IsDBNull(OdbcSelect2("t6_J0019")) Then vardata(59) = OdbcSelect2("t6_J0019")

                    End If

                    ' The second inner query reuses the same key, but reads a different table for
                    ' a single extra amount.
                    stARRAYSQL = ""

                    ' Only J0151 is read from JISY08KF722. It becomes field 140, the last numeric
                    ' field of the record.
                    stARRAYSQL = stARRAYSQL & "SELECT t1.J0151 As t1_J0151"
                    stARRAYSQL = stARRAYSQL & " FROM JISY08KF722 As t1"

                    ' This is a plain single-table lookup with the same NENDO, TCD, HCD and KBN
                    ' literals as the self-join.
                    stARRAYSQL = stARRAYSQL & " WHERE " & _
                                                    " t1.NENDO='" & dtj年度.ToString("yyyy/MM/dd") & "'" & _
                                                    " AND t1.TCD=" & OdbcSelect1("tb1_TCD") & _
                                                    " AND t1.HCD=" & OdbcSelect1("tb1_HCD") & _
                                                    " AND t1.KBN   = '" & OdbcSelect1("tb1_KBN") & "'"

                    ' The join reader is released before the lookup reader replaces it.
                    If OdbcSelect2 IsNot Nothing Then OdbcSelect2.Dispose()
                    OdbcSelect2 = dbj.ExecuteSql2(stARRAYSQL)

                    ' 横持ち用データ格納変数
                    Dim vardata2(1) As String
                    ' vardata2 has two slots, but only slot 0 is used. It defaults to "0" so that
                    ' the sign test and parse below always get a number.
                    vardata2(0) = "0"
                    ' データが存在していれば配列に格納
                    If OdbcSelect2.HasRows = True AndAlso OdbcSelect2.Read() Then

                        ' 各欄の数値をCHRに格納
                        If Not IsDBNull(OdbcSelect2("t1_J0151")) Then vardata2(0) = OdbcSelect2("t1_J0151")

                    End If

                    ' Stays "0" when JISY08KF722 has no row or J0151 is NULL.
                    Dim zero As String = vardata2(0)

                    ' Each group of names below follows one pattern. The ordinal gives the column
                    ' position (first is J0001, second is J0011, up to tenth is J0019). The
                    ' trailing digit gives the alias 1 to 6, which is DIV 2 to DIV 7.
                    Dim first1 As String = vardata(0)
                    Dim first2 As String = vardata(10)
                    Dim first3 As String = vardata(20)
                    Dim first4 As String = vardata(30)
                    Dim first5 As String = vardata(40)
                    Dim first6 As String = vardata(50)

                    ' second1 to second6 come from slots 1, 11, 21, 31, 41 and 51. Each slot holds
                    ' J0011 of one alias.
                    Dim second1 As String = vardata(1)
                    Dim second2 As String = vardata(11)
                    Dim second3 As String = vardata(21)
                    Dim second4 As String = vardata(31)
                    Dim second5 As String = vardata(41)
                    Dim second6 As String = vardata(51)

                    Dim third1 As String = vardata(2)
                    Dim third2 As String = vardata(12)
                    Dim third3 As String = vardata(22)
                    Dim third4 As String = vardata(32)
                    Dim third5 As String = vardata(42)
                    Dim third6 As String = vardata(52)

                    Dim fourth1 As String = vardata(3)
                    Dim fourth2 As String = vardata(13)
                    Dim fourth3 As String = vardata(23)
                    Dim fourth4 As String = vardata(33)
                    Dim fourth5 As String = vardata(43)
                    Dim fourth6 As String = vardata(53)

                    Dim fifth1 As String = vardata(4)
                    Dim fifth2 As String = vardata(14)
                    Dim fifth3 As String = vardata(24)
                    Dim fifth4 As String = vardata(34)
                    Dim fifth5 As String = vardata(44)
                    Dim fifth6 As String = vardata(54)

                    Dim sixth1 As String = vardata(5)
                    Dim sixth2 As String = vardata(15)
                    Dim sixth3 As String = vardata(25)
                    Dim sixth4 As String = vardata(35)
                    Dim sixth5 As String = vardata(45)
                    Dim sixth6 As String = vardata(55)

                    Dim seventh1 As String = vardata(6)
                    Dim seventh2 As String = vardata(16)
                    Dim seventh3 As String = vardata(26)
                    Dim seventh4 As String = vardata(36)
                    Dim seventh5 As String = vardata(46)
                    Dim seventh6 As String = vardata(56)

                    ' eighth1 to eighth6 carry J0017. Like the outer J0017, these are scaled by
                    ' 100000 before formatting.
                    Dim eighth1 As String = vardata(7)
                    Dim eighth2 As String = vardata(17)
                    Dim eighth3 As String = vardata(27)
                    Dim eighth4 As String = vardata(37)
                    Dim eighth5 As String = vardata(47)
                    Dim eighth6 As String = vardata(57)

                    Dim ninth1 As String = vardata(8)
                    Dim ninth2 As String = vardata(18)
                    Dim ninth3 As String = vardata(28)
                    Dim ninth4 As String = vardata(38)
                    Dim ninth5 As String = vardata(48)
                    Dim ninth6 As String = vardata(58)

                    Dim tenth1 As String = vardata(9)
                    Dim tenth2 As String = vardata(19)
                    Dim tenth3 As String = vardata(29)
                    Dim tenth4 As String = vardata(39)
                    Dim tenth5 As String = vardata(49)
                    Dim tenth6 As String = vardata(59)

                    ' 各テーブルの行数を取得
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension. Records are therefore
                    ' columns, and each new record column starts as Nothing in every field until
                    ' assigned.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' CSV作成変数に値を格納
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcSelect1("tb1_NENDO")).ToString("yy")
                    ' TCD is reduced to its numeric value and formatted to at least two digits, so
                    ' 5 becomes "05". HCD is formatted to at least three digits, so 12 becomes
                    ' "012". Wider values are not cut.
                    JISYFDW(1, OUTCNT) = Val(OdbcSelect1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(OdbcSelect1("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "01" for every record built here.
                    JISYFDW(3, OUTCNT) = "01"
                    ' Field 4 is the run date as yyMMdd. The same data therefore produce a
                    ' different field 4 on different days.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer's DIV is looked up in 保険者マスタ by HCD and TCD. Val turns a
                    ' non-numeric result into 0, and format "0" gives at least one digit without
                    ' cutting wider values.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcSelect1("tb1_HCD") & " and TCD=" & OdbcSelect1("tb1_TCD"))).ToString("0")
                    ' Field 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' zero is a String compared with a number. Visual Basic converts it to a
                    ' numeric value for the test, so "0" and positive values take the "0" prefix
                    ' and negative values take "-".
                    If zero >= 0 Then
                        ' The product is a Double that is turned back into text for Decimal.Parse.
                        ' For example, "0.5" gives 50000000, which formats as "000050000000", so
                        ' the field is "0000050000000". A value of "-0.5" gives "-000050000000".
                        ' Magnitudes wider than twelve digits produce longer text, because this
                        ' format does not truncate.
                        JISYFDW(140, OUTCNT) = "0" & Math.Abs(Decimal.Parse(zero * 100000000)).ToString("000000000000")
                    Else
                        JISYFDW(140, OUTCNT) = "-" & Math.Abs(Decimal.Parse(zero * 100000000)).ToString("000000000000")
                    End If

                    ' When LenB reports less than 10 for J0001, spaces are appended to make up the
                    ' difference to 10. Otherwise the text is stored unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(OdbcSelect1("tb1_J0001")) < 10, OdbcSelect1("tb1_J0001") & New String(" ", 10 - LenB(OdbcSelect1("tb1_J0001"))), OdbcSelect1("tb1_J0001"))
                    ' 高額介護（異なる高額を合算医療＋１ヶ月未満＋世帯）
                    If OdbcSelect1("tb1_J0011") >= 0 Then
                        ' This field uses the same sign-plus-twelve-digits scheme as all the
                        ' amounts below, without scaling. For example, "-1234" becomes
                        ' "-000000001234" and "1234" becomes "0000000001234".
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0011"))).ToString("000000000000")
                    Else
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0011"))).ToString("000000000000")
                    End If
                    ' 高額療養費（（１ヶ月未満＋世帯))
                    If OdbcSelect1("tb1_J0012") >= 0 Then
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0012"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0012"))).ToString("000000000000")
                    End If
                    ' 高額療養費（合算１ヶ月未満＋世帯))
                    If OdbcSelect1("tb1_J0013") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0013"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0013"))).ToString("000000000000")
                    End If
                    ' 高額療養費（家計（１ヶ月未満＋世帯))
                    If OdbcSelect1("tb1_J0014") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0014"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0014"))).ToString("000000000000")
                    End If
                    ' 高額療養費（外来年間合算)
                    If OdbcSelect1("tb1_J0015") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0015"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0015"))).ToString("000000000000")
                    End If
                    ' 健康保険 被保険者数（（１ヶ月未満＋世帯))
                    If OdbcSelect1("tb1_J0016") >= 0 Then
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0016"))).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0016"))).ToString("000000000000")
                    End If
                    ' 一部負担金等（5)
                    If OdbcSelect1("tb1_J0017") >= 0 Then
                        ' J0017 is scaled by 100000 before formatting. For example, "1.5" becomes
                        ' 150000, which gives "0000000150000". The format shows no decimals, so
                        ' any fraction left after scaling is rounded into the twelve digits.
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0017") * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0017") * 100000)).ToString("000000000000")
                    End If
                    ' 被保険者数（高齢２割負担)
                    If OdbcSelect1("tb1_J0018") >= 0 Then
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0018"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0018"))).ToString("000000000000")
                    End If
                    ' 被保険者数（高齢２割負担)
                    If OdbcSelect1("tb1_J0019") >= 0 Then
                        ' J0019 ends the outer row's block. The outer J0011 to J0019 fill fields
                        ' 77 to 85.
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0019"))).ToString("000000000000")
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(OdbcSelect1("tb1_J0019"))).ToString("000000000000")
                    End If

                    ' The alias 1 (DIV 2) block starts here: J0001 text goes to field 48 and J0011
                    ' to J0019 go to fields 86 to 94. For any alias n, the text field is 47 + n
                    ' and the amounts start at 86 + (n - 1) × 9.
                    JISYFDW(48, OUTCNT) = If(LenB(first1) < 10, first1 & New String(" ", 10 - LenB(first1)), first1)
                    If second1 >= 0 Then
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(second1)).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(second1)).ToString("000000000000")
                    End If
                    If third1 >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(third1)).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(third1)).ToString("000000000000")
                    End If
                    If fourth1 >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fourth1)).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fourth1)).ToString("000000000000")
                    End If
                    If fifth1 >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fifth1)).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fifth1)).ToString("000000000000")
                    End If
                    If sixth1 >= 0 Then
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(sixth1)).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(sixth1)).ToString("000000000000")
                    End If
                    If seventh1 >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(seventh1)).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(seventh1)).ToString("000000000000")
                    End If
                    If eighth1 >= 0 Then
                        ' eighth1 (J0017 of DIV 2) is scaled by 100000, exactly like field 83 of
                        ' the outer row.
                        JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(eighth1 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(eighth1 * 100000)).ToString("000000000000")
                    End If
                    If ninth1 >= 0 Then
                        JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ninth1)).ToString("000000000000")
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ninth1)).ToString("000000000000")
                    End If
                    If tenth1 >= 0 Then
                        JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tenth1)).ToString("000000000000")
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tenth1)).ToString("000000000000")
                    End If

                    ' The alias 2 (DIV 3) block: text goes to field 49 and amounts to fields 95 to
                    ' 103. Per the formula, 86 + 1 × 9 = 95.
                    JISYFDW(49, OUTCNT) = If(LenB(first2) < 10, first2 & New String(" ", 10 - LenB(first2)), first2)
                    If second2 >= 0 Then
                        JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(second2)).ToString("000000000000")
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(second2)).ToString("000000000000")
                    End If
                    If third2 >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(third2)).ToString("000000000000")
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(third2)).ToString("000000000000")
                    End If
                    If fourth2 >= 0 Then
                        JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fourth2)).ToString("000000000000")
                    Else
                        JISYFDW(97, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fourth2)).ToString("000000000000")
                    End If
                    If fifth2 >= 0 Then
                        JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fifth2)).ToString("000000000000")
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fifth2)).ToString("000000000000")
                    End If
                    If sixth2 >= 0 Then
                        JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(sixth2)).ToString("000000000000")
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(sixth2)).ToString("000000000000")
                    End If
                    If seventh2 >= 0 Then
                        JISYFDW(100, OUTCNT) = "0" & Math.Abs(Decimal.Parse(seventh2)).ToString("000000000000")
                    Else
                        JISYFDW(100, OUTCNT) = "-" & Math.Abs(Decimal.Parse(seventh2)).ToString("000000000000")
                    End If
                    If eighth2 >= 0 Then
                        ' eighth2 gets the same scaling by 100000 as the other J0017 fields.
                        JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(eighth2 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(101, OUTCNT) = "-" & Math.Abs(Decimal.Parse(eighth2 * 100000)).ToString("000000000000")
                    End If
                    If ninth2 >= 0 Then
                        JISYFDW(102, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ninth2)).ToString("000000000000")
                    Else
                        JISYFDW(102, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ninth2)).ToString("000000000000")
                    End If
                    If tenth2 >= 0 Then
                        JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tenth2)).ToString("000000000000")
                    Else
                        JISYFDW(103, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tenth2)).ToString("000000000000")
                    End If

                    ' The alias 3 (DIV 4) block: text goes to field 50 and amounts to fields 104
                    ' to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(first3) < 10, first3 & New String(" ", 10 - LenB(first3)), first3)
                    If second3 >= 0 Then
                        JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(second3)).ToString("000000000000")
                    Else
                        JISYFDW(104, OUTCNT) = "-" & Math.Abs(Decimal.Parse(second3)).ToString("000000000000")
                    End If
                    If third3 >= 0 Then
                        JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(third3)).ToString("000000000000")
                    Else
                        JISYFDW(105, OUTCNT) = "-" & Math.Abs(Decimal.Parse(third3)).ToString("000000000000")
                    End If
                    If fourth3 >= 0 Then
                        JISYFDW(106, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fourth3)).ToString("000000000000")
                    Else
                        JISYFDW(106, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fourth3)).ToString("000000000000")
                    End If
                    If fifth3 >= 0 Then
                        JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fifth3)).ToString("000000000000")
                    Else
                        JISYFDW(107, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fifth3)).ToString("000000000000")
                    End If
                    If sixth3 >= 0 Then
                        JISYFDW(108, OUTCNT) = "0" & Math.Abs(Decimal.Parse(sixth3)).ToString("000000000000")
                    Else
                        JISYFDW(108, OUTCNT) = "-" & Math.Abs(Decimal.Parse(sixth3)).ToString("000000000000")
                    End If
                    If seventh3 >= 0 Then
                        JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(seventh3)).ToString("000000000000")
                    Else
                        JISYFDW(109, OUTCNT) = "-" & Math.Abs(Decimal.Parse(seventh3)).ToString("000000000000")
                    End If
                    If eighth3 >= 0 Then
                        ' eighth3 is scaled by 100000 before the twelve-digit format.
                        JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(eighth3 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(110, OUTCNT) = "-" & Math.Abs(Decimal.Parse(eighth3 * 100000)).ToString("000000000000")
                    End If
                    If ninth3 >= 0 Then
                        JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ninth3)).ToString("000000000000")
                    Else
                        JISYFDW(111, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ninth3)).ToString("000000000000")
                    End If
                    If tenth3 >= 0 Then
                        JISYFDW(112, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tenth3)).ToString("000000000000")
                    Else
                        JISYFDW(112, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tenth3)).ToString("000000000000")
                    End If

                    ' The alias 4 (DIV 5) block: text goes to field 51 and amounts to fields 113
                    ' to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(first4) < 10, first4 & New String(" ", 10 - LenB(first4)), first4)
                    If second4 >= 0 Then
                        JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(second4)).ToString("000000000000")
                    Else
                        JISYFDW(113, OUTCNT) = "-" & Math.Abs(Decimal.Parse(second4)).ToString("000000000000")
                    End If
                    If third4 >= 0 Then
                        JISYFDW(114, OUTCNT) = "0" & Math.Abs(Decimal.Parse(third4)).ToString("000000000000")
                    Else
                        JISYFDW(114, OUTCNT) = "-" & Math.Abs(Decimal.Parse(third4)).ToString("000000000000")
                    End If
                    If fourth4 >= 0 Then
                        JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fourth4)).ToString("000000000000")
                    Else
                        JISYFDW(115, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fourth4)).ToString("000000000000")
                    End If
                    If fifth4 >= 0 Then
                        JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fifth4)).ToString("000000000000")
                    Else
                        JISYFDW(116, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fifth4)).ToString("000000000000")
                    End If
                    If sixth4 >= 0 Then
                        JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(sixth4)).ToString("000000000000")
                    Else
                        JISYFDW(117, OUTCNT) = "-" & Math.Abs(Decimal.Parse(sixth4)).ToString("000000000000")
                    End If
                    If seventh4 >= 0 Then
                        JISYFDW(118, OUTCNT) = "0" & Math.Abs(Decimal.Parse(seventh4)).ToString("000000000000")
                    Else
                        JISYFDW(118, OUTCNT) = "-" & Math.Abs(Decimal.Parse(seventh4)).ToString("000000000000")
                    End If
                    If eighth4 >= 0 Then
                        ' eighth4 is scaled by 100000 before the twelve-digit format.
                        JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(eighth4 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(119, OUTCNT) = "-" & Math.Abs(Decimal.Parse(eighth4 * 100000)).ToString("000000000000")
                    End If
                    If ninth4 >= 0 Then
                        JISYFDW(120, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ninth4)).ToString("000000000000")
                    Else
                        JISYFDW(120, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ninth4)).ToString("000000000000")
                    End If
                    If tenth4 >= 0 Then
                        JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tenth4)).ToString("000000000000")
                    Else
                        JISYFDW(121, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tenth4)).ToString("000000000000")
                    End If

                    ' The alias 5 (DIV 6) block: text goes to field 52 and amounts to fields 122
                    ' to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(first5) < 10, first5 & New String(" ", 10 - LenB(first5)), first5)
                    If second5 >= 0 Then
                        JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(second5)).ToString("000000000000")
                    Else
                        JISYFDW(122, OUTCNT) = "-" & Math.Abs(Decimal.Parse(second5)).ToString("000000000000")
                    End If
                    If third5 >= 0 Then
                        JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(third5)).ToString("000000000000")
                    Else
                        JISYFDW(123, OUTCNT) = "-" & Math.Abs(Decimal.Parse(third5)).ToString("000000000000")
                    End If
                    If fourth5 >= 0 Then
                        JISYFDW(124, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fourth5)).ToString("000000000000")
                    Else
                        JISYFDW(124, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fourth5)).ToString("000000000000")
                    End If
                    If fifth5 >= 0 Then
                        JISYFDW(125, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fifth5)).ToString("000000000000")
                    Else
                        JISYFDW(125, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fifth5)).ToString("000000000000")
                    End If
                    If sixth5 >= 0 Then
                        JISYFDW(126, OUTCNT) = "0" & Math.Abs(Decimal.Parse(sixth5)).ToString("000000000000")
                    Else
                        JISYFDW(126, OUTCNT) = "-" & Math.Abs(Decimal.Parse(sixth5)).ToString("000000000000")
                    End If
                    If seventh5 >= 0 Then
                        JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(seventh5)).ToString("000000000000")
                    Else
                        JISYFDW(127, OUTCNT) = "-" & Math.Abs(Decimal.Parse(seventh5)).ToString("000000000000")
                    End If
                    If eighth5 >= 0 Then
                        ' eighth5 is scaled by 100000 before the twelve-digit format.
                        JISYFDW(128, OUTCNT) = "0" & Math.Abs(Decimal.Parse(eighth5 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(128, OUTCNT) = "-" & Math.Abs(Decimal.Parse(eighth5 * 100000)).ToString("000000000000")
                    End If
                    If ninth5 >= 0 Then
                        JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ninth5)).ToString("000000000000")
                    Else
                        JISYFDW(129, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ninth5)).ToString("000000000000")
                    End If
                    If tenth5 >= 0 Then
                        JISYFDW(130, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tenth5)).ToString("000000000000")
                    Else
                        JISYFDW(130, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tenth5)).ToString("000000000000")
                    End If

                    ' The alias 6 (DIV 7) block: text goes to field 53 and amounts to fields 131
                    ' to 139. Together with field 140 from JISY08KF722, the numeric fields run
                    ' without a gap from 77 to 140. Fields 7 to 46, 54 to 76 and 141 to 200 are
                    ' not assigned here and stay Nothing.
                    JISYFDW(53, OUTCNT) = If(LenB(first6) < 10, first6 & New String(" ", 10 - LenB(first6)), first6)
                    If second6 >= 0 Then
                        JISYFDW(131, OUTCNT) = "0" & Math.Abs(Decimal.Parse(second6)).ToString("000000000000")
                    Else
                        JISYFDW(131, OUTCNT) = "-" & Math.Abs(Decimal.Parse(second6)).ToString("000000000000")
                    End If
                    If third6 >= 0 Then
                        JISYFDW(132, OUTCNT) = "0" & Math.Abs(Decimal.Parse(third6)).ToString("000000000000")
                    Else
                        JISYFDW(132, OUTCNT) = "-" & Math.Abs(Decimal.Parse(third6)).ToString("000000000000")
                    End If
                    If fourth6 >= 0 Then
                        JISYFDW(133, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fourth6)).ToString("000000000000")
                    Else
                        JISYFDW(133, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fourth6)).ToString("000000000000")
                    End If
                    If fifth6 >= 0 Then
                        JISYFDW(134, OUTCNT) = "0" & Math.Abs(Decimal.Parse(fifth6)).ToString("000000000000")
                    Else
                        JISYFDW(134, OUTCNT) = "-" & Math.Abs(Decimal.Parse(fifth6)).ToString("000000000000")
                    End If
                    If sixth6 >= 0 Then
                        JISYFDW(135, OUTCNT) = "0" & Math.Abs(Decimal.Parse(sixth6)).ToString("000000000000")
                    Else
                        JISYFDW(135, OUTCNT) = "-" & Math.Abs(Decimal.Parse(sixth6)).ToString("000000000000")
                    End If
                    If seventh6 >= 0 Then
                        JISYFDW(136, OUTCNT) = "0" & Math.Abs(Decimal.Parse(seventh6)).ToString("000000000000")
                    Else
                        JISYFDW(136, OUTCNT) = "-" & Math.Abs(Decimal.Parse(seventh6)).ToString("000000000000")
                    End If
                    If eighth6 >= 0 Then
                        ' eighth6 is scaled by 100000, which is the last J0017 scaling in the
                        ' record.
                        JISYFDW(137, OUTCNT) = "0" & Math.Abs(Decimal.Parse(eighth6 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(137, OUTCNT) = "-" & Math.Abs(Decimal.Parse(eighth6 * 100000)).ToString("000000000000")
                    End If
                    If ninth6 >= 0 Then
                        JISYFDW(138, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ninth6)).ToString("000000000000")
                    Else
                        JISYFDW(138, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ninth6)).ToString("000000000000")
                    End If
                    If tenth6 >= 0 Then
                        ' tenth6 (J0019 of DIV 7) fills field 139, which is the last field built
                        ' from the self-join.
                        JISYFDW(139, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tenth6)).ToString("000000000000")
                    Else
                        JISYFDW(139, OUTCNT) = "-" & Math.Abs(Decimal.Parse(tenth6)).ToString("000000000000")
                    End If

                Loop

            End If

        Catch ex As Exception
            ' The original message is prefixed with the method name, and the original exception is
            ' kept as the inner exception. Because the exception is rethrown, no path returns
            ' False.
            Throw New Exception("DJOY070211F01 " & ex.Message, ex)

        Finally
            ' Only the last inner reader can still be open here, because each earlier one was
            ' disposed before being replaced.
            If OdbcSelect2 IsNot Nothing Then OdbcSelect2.Dispose()
            ' The outer reader is disposed last. It is Nothing only when the outer query itself
            ' failed to run.
            If OdbcSelect1 Is Nothing = False Then
                OdbcSelect1.Dispose()
            End If
        End Try

        ' This line is reached only when the Try block completed. At that point JISYFDW holds
        ' OUTCNT + 1 finished records.
        exitGyousu = True

        '正常終了
        Return exitGyousu
    End Function

End Class
