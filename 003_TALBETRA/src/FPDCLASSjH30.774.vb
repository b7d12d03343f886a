' Builds fixed-layout output rows from JISY09F41 and appends them to the shared array JISYFDW. One
' query picks summary rows with DIV 19 for a range of NENDO values, one prefecture (TCD) and
' optionally one insurer (HCD). For each summary row, a six-way self-join fetches the rows with
' DIV 20 to 25 that share the same NENDO, TCD and HCD. Each summary row fills one new column of
' JISYFDW and advances the shared counter OUTCNT, so repeated calls keep adding after the columns
' already stored. Amounts are written as a sign character followed by twelve zero-padded digits,
' with J0017 values multiplied by 100000 first. On success the function returns True; any failure
' is rethrown with the method name prefixed, after both readers are disposed.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds are compared as quoted text with BETWEEN, so both ends are inclusive. The
    ''' prefecture and insurer numbers pass through Val, so text such as "07" becomes 7 and
    ''' non-numeric text becomes 0. An empty insurer number selects every qualifying insurer of the
    ''' prefecture.
    ''' </summary>
    Public Function DJOY0804F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' READ_DR walks the summary rows. It stays open for the whole loop because its current row
        ' supplies the keys and totals for each output column.
        Dim READ_DR As OdbcDataReader = Nothing
        ' READ_DR2 holds the breakdown result for the current summary row only. It is disposed
        ' before each reuse and again in Finally, so at most one breakdown reader is open at a
        ' time.
        Dim READ_DR2 As OdbcDataReader = Nothing

        ' mySqlString is built once before the loop. mySqlString2 is rebuilt from scratch for
        ' every summary row.
        Dim mySqlString As String = ""
        Dim mySqlString2 As String = ""

        ' The select list carries the row's own totals: J0001 feeds field 47, and J0011 to J0015
        ' plus J0017 to J0019 feed fields 77 to 84 in that order. J0016 is not selected here.
        mySqlString = "Select "
        mySqlString &= " tb1.NENDO As tb1_NENDO"                           '年度

        mySqlString &= ", tb1.TCD As tb1_TCD"                              '都道府県番号
        mySqlString &= ", tb1.HCD As tb1_HCD"                              '保険者番号

        mySqlString &= ", tb1.J0001 As tb1_J0001"                          '支援給付費総額
        mySqlString &= ", tb1.J0011 As tb1_J0011"                          '施設入所支援費総額
        mySqlString &= ", tb1.J0012 As tb1_J0012"                          '療養介護費総額
        mySqlString &= ", tb1.J0013 As tb1_J0013"                          '自立生活援助費総額
        mySqlString &= ", tb1.J0014 As tb1_J0014"                          '共同生活援助費総額
        mySqlString &= ", tb1.J0015 As tb1_J0015"                          '訓練等給付費総額
        mySqlString &= ", tb1.J0017 As tb1_J0017"                          '特定相談支援費総額
        mySqlString &= ", tb1.J0018 As tb1_J0018"                          '障害児相談支援費総額
        mySqlString &= ", tb1.J0019 As tb1_J0019"                          '高額障害福祉サービス費等給付費総額

        ' These repeat the three key columns under the same aliases. Both copies come from the
        ' same tb1 column, so a lookup by alias such as tb1_NENDO gets the same value either way.
        mySqlString &= ", tb1.NENDO  As tb1_NENDO "                                    '年度
        mySqlString &= ", tb1.TCD  As tb1_TCD "                                        '都道府県番号
        mySqlString &= ", tb1.HCD  As tb1_HCD "                                        '保険者番号

        ' Only the summary side is read here; the breakdown rows come from the per-row join
        ' further down.
        mySqlString &= " from JISY09F41 As tb1 "

        '保険者番号の指定の有無をチェック
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A summary row qualifies only if all of the following hold: its NENDO is in range,
            ' its TCD matches, its DIV is 19, a 保険者マスタ row exists for the same HCD and TCD, 報告マスタ
            ' has J_FPD equal to 1 for that pair, and HCD is not one of the listed values 901 to
            ' 914. If the 報告マスタ subquery finds no row, it yields NULL, the comparison with 1 is
            ' not true, and the row is dropped. Single quotes in the year text are doubled so they
            ' stay inside the quoted literals.
            mySqlString &= " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & _
                "  and   tb1.DIV=19 and" & _
                "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and" & _
                "   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and" & _
                " tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and" & _
                " tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This is the same filter with one more condition: HCD must equal Val of the insurer
            ' number, inserted unquoted. For example, "012" becomes 12 here.
            mySqlString &= " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & _
                "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" & _
                "   and   tb1.DIV=19 and" & _
                "   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and" & _
                "   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and" & _
                " tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and" & _
                " tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result is preset to False, and True is assigned only after the Try block ends.
        ' Because every failure is rethrown from Catch, a caller either gets True or an exception.
        DJOY0804F05 = False
        Try

            ' dbj.ExecuteSql2 returns an OdbcDataReader over the summary query.
            READ_DR = dbj.ExecuteSql2(mySqlString)

            ' When no summary row matches, nothing is appended, OUTCNT is unchanged and the
            ' function still returns True.
            If READ_DR.HasRows Then

                While READ_DR.Read = True

                    ' NENDO is read as a Date so it can be written back as yyyy/MM/dd in the
                    ' breakdown query. A value that cannot convert to Date throws, and the
                    ' exception ends up in Catch.
                    Dim wID As Date = READ_DR("tb1_NENDO")

                    'SQL文の設定
                    mySqlString2 = ""
                    ' Each alias t1 to t6 contributes J0001 and J0011 to J0019, including J0016.
                    ' The aliases are prefixed by table so the ten columns of each alias stay
                    ' distinguishable.
                    mySqlString2 &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' All six aliases are the same table; the WHERE clause below turns the comma
                    ' list into a self-join.
                    mySqlString2 &= " FROM JISY09F41 As t1,JISY09F41 As t2,JISY09F41 As t3,JISY09F41 As t4,JISY09F41 As t5,JISY09F41 As t6"
                    ' Every alias is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current summary row. TCD and HCD are concatenated unquoted straight from the
                    ' reader.
                    mySqlString2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & " t1.NENDO='" & wID.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & READ_DR("tb1_TCD") & " AND t1.HCD=" & READ_DR("tb1_HCD")
                    ' SQL evaluates 01+19 through 06+19 to 20 through 25, so alias tN reads the
                    ' row whose DIV is 19+N. Because this is an inner join, a missing row for any
                    ' one of the six DIV values gives no result row at all.
                    mySqlString2 &= " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    'クエリーの実行
                    If READ_DR2 IsNot Nothing Then READ_DR2.Dispose()
                    ' This runs while READ_DR is still open on its current row, so the connection
                    ' behind dbj has to allow the second reader alongside the first.
                    READ_DR2 = dbj.ExecuteSql2(mySqlString2)

                    ' Dim A(60) gives indices 0 to 60. Index (alias - 1) * 10 + position holds one
                    ' breakdown column, so indices 0 to 59 are filled from the query.
                    Dim A(60) As String
                    ' Only positions 1 to 5, 8 and 9 of each group of ten are preset to "0".
                    ' Positions 0 (J0001), 6 (J0016) and 7 (J0017) start as Nothing. For the J0017
                    ' slots this still formats as zero, because VB's CDbl turns a Nothing string
                    ' into 0.
                    For Each k As Integer In {1, 2, 3, 4, 5, 8, 9, 11, 12, 13, 14, 15, 18, 19, 21, 22, 23, 24, 25, 28, 29, 31, 32, 33, 34, 35, 38, 39, 41, 42, 43, 44, 45, 48, 49, 51, 52, 53, 54, 55, 58, 59}
                        A(k) = "0"
                    Next
                    ' When the join returns no row, every slot of A keeps its start value.
                    If READ_DR2.HasRows = True Then '読み込みデータ有り

                        ' Only the first joined row is read. If duplicate key rows make the join
                        ' return more than one row, the rest are ignored.
                        READ_DR2.Read()

                        '取得データから得出力項目を切り離し
                        If (IsDBNull(READ_DR2("t1_J0001")) = False) Then A(0) = CStr(READ_DR2("t1_J0001"))
                        ' Slot numbering is (alias - 1) * 10 + position, where position is 0 for
                        ' J0001 and 1 to 9 for J0011 to J0019. For example, t3_J0017 lands in 2 *
                        ' 10 + 7 = 27. A DBNull column leaves its slot at its start value.
                        If (IsDBNull(READ_DR2("t1_J0011")) = False) Then A(1) = CStr(READ_DR2("t1_J0011"))
                        If (IsDBNull(READ_DR2("t1_J0012")) = False) Then A(2) = CStr(READ_DR2("t1_J0012"))
                        If (IsDBNull(READ_DR2("t1_J0013")) = False) Then A(3) = CStr(READ_DR2("t1_J0013"))
                        If (IsDBNull(READ_DR2("t1_J0014")) = False) Then A(4) = CStr(READ_DR2("t1_J0014"))
                        If (IsDBNull(READ_DR2("t1_J0015")) = False) Then A(5) = CStr(READ_DR2("t1_J0015"))
                        If (IsDBNull(READ_DR2("t1_J0016")) = False) Then A(6) = CStr(READ_DR2("t1_J0016"))
                        If (IsDBNull(READ_DR2("t1_J0017")) = False) Then A(7) = CStr(READ_DR2("t1_J0017"))
                        If (IsDBNull(READ_DR2("t1_J0018")) = False) Then A(8) = CStr(READ_DR2("t1_J0018"))
                        If (IsDBNull(READ_DR2("t1_J0019")) = False) Then A(9) = CStr(READ_DR2("t1_J0019"))

                        ' Alias t2 (DIV 21) fills slots 10 to 19.
                        If (IsDBNull(READ_DR2("t2_J0001")) = False) Then A(10) = CStr(READ_DR2("t2_J0001"))
                        If (IsDBNull(READ_DR2("t2_J0011")) = False) Then A(11) = CStr(READ_DR2("t2_J0011"))
                        If (IsDBNull(READ_DR2("t2_J0012")) = False) Then A(12) = CStr(READ_DR2("t2_J0012"))
                        If (IsDBNull(READ_DR2("t2_J0013")) = False) Then A(13) = CStr(READ_DR2("t2_J0013"))
                        If (IsDBNull(READ_DR2("t2_J0014")) = False) Then A(14) = CStr(READ_DR2("t2_J0014"))
                        If (IsDBNull(READ_DR2("t2_J0015")) = False) Then A(15) = CStr(READ_DR2("t2_J0015"))
                        If (IsDBNull(READ_DR2("t2_J0016")) = False) Then A(16) = CStr(READ_DR2("t2_J0016"))
                        If (IsDBNull(READ_DR2("t2_J0017")) = False) Then A(17) = CStr(READ_DR2("t2_J0017"))
                        If (IsDBNull(READ_DR2("t2_J0018")) = False) Then A(18) = CStr(READ_DR2("t2_J0018"))
                        If (IsDBNull(READ_DR2("t2_J0019")) = False) Then A(19) = CStr(READ_DR2("t2_J0019"))

                        ' Alias t3 (DIV 22) fills slots 20 to 29.
                        If (IsDBNull(READ_DR2("t3_J0001")) = False) Then A(20) = CStr(READ_DR2("t3_J0001"))
                        If (IsDBNull(READ_DR2("t3_J0011")) = False) Then A(21) = CStr(READ_DR2("t3_J0011"))
                        If (IsDBNull(READ_DR2("t3_J0012")) = False) Then A(22) = CStr(READ_DR2("t3_J0012"))
                        If (IsDBNull(READ_DR2("t3_J0013")) = False) Then A(23) = CStr(READ_DR2("t3_J0013"))
                        If (IsDBNull(READ_DR2("t3_J0014")) = False) Then A(24) = CStr(READ_DR2("t3_J0014"))
                        If (IsDBNull(READ_DR2("t3_J0015")) = False) Then A(25) = CStr(READ_DR2("t3_J0015"))
                        If (IsDBNull(READ_DR2("t3_J0016")) = False) Then A(26) = CStr(READ_DR2("t3_J0016"))
                        If (IsDBNull(READ_DR2("t3_J0017")) = False) Then A(27) = CStr(READ_DR2("t3_J0017"))
                        If (IsDBNull(READ_DR2("t3_J0018")) = False) Then A(28) = CStr(READ_DR2("t3_J0018"))
                        If (IsDBNull(READ_DR2("t3_J0019")) = False) Then A(29) = CStr(READ_DR2("t3_J0019"))

                        ' Alias t4 (DIV 23) fills slots 30 to 39.
                        If (IsDBNull(READ_DR2("t4_J0001")) = False) Then A(30) = CStr(READ_DR2("t4_J0001"))
                        If (IsDBNull(READ_DR2("t4_J0011")) = False) Then A(31) = CStr(READ_DR2("t4_J0011"))
                        If (IsDBNull(READ_DR2("t4_J0012")) = False) Then A(32) = CStr(READ_DR2("t4_J0012"))
                        If (IsDBNull(READ_DR2("t4_J0013")) = False) Then A(33) = CStr(READ_DR2("t4_J0013"))
                        If (IsDBNull(READ_DR2("t4_J0014")) = False) Then A(34) = CStr(READ_DR2("t4_J0014"))
                        If (IsDBNull(READ_DR2("t4_J0015")) = False) Then A(35) = CStr(READ_DR2("t4_J0015"))
                        If (IsDBNull(READ_DR2("t4_J0016")) = False) Then A(36) = CStr(READ_DR2("t4_J0016"))
                        If (IsDBNull(READ_DR2("t4_J0017")) = False) Then A(37) = CStr(READ_DR2("t4_J0017"))
                        If (IsDBNull(READ_DR2("t4_J0018")) = False) Then A(38) = CStr(READ_DR2("t4_J0018"))
                        If (IsDBNull(READ_DR2("t4_J0019")) = False) Then A(39) = CStr(READ_DR2("t4_J0019"))

                        ' Alias t5 (DIV 24) fills slots 40 to 49.
                        If (IsDBNull(READ_DR2("t5_J0001")) = False) Then A(40) = CStr(READ_DR2("t5_J0001"))
                        If (IsDBNull(READ_DR2("t5_J0011")) = False) Then A(41) = CStr(READ_DR2("t5_J0011"))
                        If (IsDBNull(READ_DR2("t5_J0012")) = False) Then A(42) = CStr(READ_DR2("t5_J0012"))
                        If (IsDBNull(READ_DR2("t5_J0013")) = False) Then A(43) = CStr(READ_DR2("t5_J0013"))
                        If (IsDBNull(READ_DR2("t5_J0014")) = False) Then A(44) = CStr(READ_DR2("t5_J0014"))
                        If (IsDBNull(READ_DR2("t5_J0015")) = False) Then A(45) = CStr(READ_DR2("t5_J0015"))
                        If (IsDBNull(READ_DR2("t5_J0016")) = False) Then A(46) = CStr(READ_DR2("t5_J0016"))
                        If (IsDBNull(READ_DR2("t5_J0017")) = False) Then A(47) = CStr(READ_DR2("t5_J0017"))
                        If (IsDBNull(READ_DR2("t5_J0018")) = False) Then A(48) = CStr(READ_DR2("t5_J0018"))
                        If (IsDBNull(READ_DR2("t5_J0019")) = False) Then A(49) = CStr(READ_DR2("t5_J0019"))

                        ' Alias t6 (DIV 25) fills slots 50 to 59.
                        If (IsDBNull(READ_DR2("t6_J0001")) = False) Then A(50) = CStr(READ_DR2("t6_J0001"))
                        If (IsDBNull(READ_DR2("t6_J0011")) = False) Then A(51) = CStr(READ_DR2("t6_J0011"))
                        If (IsDBNull(READ_DR2("t6_J0012")) = False) Then A(52) = CStr(READ_DR2("t6_J0012"))
                        If (IsDBNull(READ_DR2("t6_J0013")) = False) Then A(53) = CStr(READ_DR2("t6_J0013"))
                        If (IsDBNull(READ_DR2("t6_J0014")) = False) Then A(54) = CStr(READ_DR2("t6_J0014"))
                        If (IsDBNull(READ_DR2("t6_J0015")) = False) Then A(55) = CStr(READ_DR2("t6_J0015"))
                        If (IsDBNull(READ_DR2("t6_J0016")) = False) Then A(56) = CStr(READ_DR2("t6_J0016"))
                        If (IsDBNull(READ_DR2("t6_J0017")) = False) Then A(57) = CStr(READ_DR2("t6_J0017"))
                        If (IsDBNull(READ_DR2("t6_J0018")) = False) Then A(58) = CStr(READ_DR2("t6_J0018"))
                        If (IsDBNull(READ_DR2("t6_J0019")) = False) Then A(59) = CStr(READ_DR2("t6_J0019"))


                    End If

                    '取得データを項目ごとに振り分け
                    Dim wJ0001_1 As String = A(0)
                    ' In each wJxxxx_n name, n is the alias number and xxxx the column. For
                    ' example, wJ0013_4 is A(33): alias 4 gives (4 - 1) * 10 = 30, and position 3
                    ' gives 33.
                    Dim wJ0001_2 As String = A(10)
                    Dim wJ0001_3 As String = A(20)
                    Dim wJ0001_4 As String = A(30)
                    Dim wJ0001_5 As String = A(40)
                    Dim wJ0001_6 As String = A(50)

                    ' The J0011 column from each alias sits at position 1 of its group of ten.
                    Dim wJ0011_1 As String = A(1)
                    Dim wJ0011_2 As String = A(11)
                    Dim wJ0011_3 As String = A(21)
                    Dim wJ0011_4 As String = A(31)
                    Dim wJ0011_5 As String = A(41)
                    Dim wJ0011_6 As String = A(51)

                    Dim wJ0012_1 As String = A(2)
                    Dim wJ0012_2 As String = A(12)
                    Dim wJ0012_3 As String = A(22)
                    Dim wJ0012_4 As String = A(32)
                    Dim wJ0012_5 As String = A(42)
                    Dim wJ0012_6 As String = A(52)

                    Dim wJ0013_1 As String = A(3)
                    Dim wJ0013_2 As String = A(13)
                    Dim wJ0013_3 As String = A(23)
                    Dim wJ0013_4 As String = A(33)
                    Dim wJ0013_5 As String = A(43)
                    Dim wJ0013_6 As String = A(53)

                    Dim wJ0014_1 As String = A(4)
                    Dim wJ0014_2 As String = A(14)
                    Dim wJ0014_3 As String = A(24)
                    Dim wJ0014_4 As String = A(34)
                    Dim wJ0014_5 As String = A(44)
                    Dim wJ0014_6 As String = A(54)

                    Dim wJ0015_1 As String = A(5)
                    Dim wJ0015_2 As String = A(15)
                    Dim wJ0015_3 As String = A(25)
                    Dim wJ0015_4 As String = A(35)
                    Dim wJ0015_5 As String = A(45)
                    Dim wJ0015_6 As String = A(55)

                    Dim wJ0016_1 As String = A(6)
                    Dim wJ0016_2 As String = A(16)
                    Dim wJ0016_3 As String = A(26)
                    Dim wJ0016_4 As String = A(36)
                    Dim wJ0016_5 As String = A(46)
                    Dim wJ0016_6 As String = A(56)

                    Dim wJ0017_1 As String = A(7)
                    Dim wJ0017_2 As String = A(17)
                    Dim wJ0017_3 As String = A(27)
                    Dim wJ0017_4 As String = A(37)
                    Dim wJ0017_5 As String = A(47)
                    Dim wJ0017_6 As String = A(57)

                    Dim wJ0018_1 As String = A(8)
                    Dim wJ0018_2 As String = A(18)
                    Dim wJ0018_3 As String = A(28)
                    Dim wJ0018_4 As String = A(38)
                    Dim wJ0018_5 As String = A(48)
                    Dim wJ0018_6 As String = A(58)

                    Dim wJ0019_1 As String = A(9)
                    Dim wJ0019_2 As String = A(19)
                    Dim wJ0019_3 As String = A(29)
                    Dim wJ0019_4 As String = A(39)
                    Dim wJ0019_5 As String = A(49)
                    Dim wJ0019_6 As String = A(59)

                    ' OUTCNT is incremented before use, so this row is written into column OUTCNT
                    ' after the increment. The columns filled by earlier rows and earlier calls
                    ' stay in place.
                    OUTCNT += 1

                    'データ配列の列数を１つ増やす
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '西暦年度（下２ケタ）
                    JISYFDW(0, OUTCNT) = Date.Parse(READ_DR!tb1_NENDO).ToString("yy")

                    '都道府県番号
                    JISYFDW(1, OUTCNT) = (Val(READ_DR!tb1_TCD)).ToString("00")

                    '保険者番号
                    JISYFDW(2, OUTCNT) = (Val(READ_DR!tb1_HCD)).ToString("000")

                    '帳票種類
                    JISYFDW(3, OUTCNT) = "05"
                    'データ作成年月日（yymmdd）
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '作成区分
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & READ_DR!tb1_HCD & " and TCD=" & READ_DR!tb1_TCD))).ToString("0")
                    '８４バイト　予備
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)

                    ' Field 47 is the summary row's J0001, padded on the right with spaces up to
                    ' 10 when LenB reports less. For example, a value with LenB 6 gets 4 spaces.
                    ' Values with LenB of 10 or more pass through unchanged. Before this point,
                    ' fields 0 to 6 hold the NENDO year as two digits, TCD as two digits, HCD as
                    ' three digits, the fixed form type "05", today's date, the Refer2 result and
                    ' 84 spaces. ReDim Preserve can only grow the last dimension, so JISYFDW must
                    ' be Nothing or already have 201 fields (0 to 200) in its first dimension;
                    ' fields of the new column that this method does not write stay Nothing.
                    JISYFDW(47, OUTCNT) = If(
                        LenB(READ_DR!tb1_J0001) < 10,
                        READ_DR!tb1_J0001 & New String(" ", 10 - LenB(READ_DR!tb1_J0001)),
                        READ_DR!tb1_J0001
                    )

                    '金額はマイナスの場合は１バイト目にマイナス記号
                    JISYFDW(77, OUTCNT) = If(
                        READ_DR!tb1_J0011 >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0011))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0011))).ToString("000000000000")
                    )
                    ' Fields 77 to 84 all use one signed layout. A value of zero or more gets "0"
                    ' plus the absolute value in twelve digits; a negative value gets "-" plus the
                    ' same. For example, 4500 becomes "0000000004500" and -4500 becomes
                    ' "-000000004500". Any fractional part is rounded away by the digit-only
                    ' format.
                    JISYFDW(78, OUTCNT) = If(
                        READ_DR!tb1_J0012 >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0012))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0012))).ToString("000000000000")
                    )
                    JISYFDW(79, OUTCNT) = If(
                        READ_DR!tb1_J0013 >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0013))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0013))).ToString("000000000000")
                    )
                    ' The sign test compares the raw reader value with 0, while the digits come
                    ' from Decimal.Parse of its string form. Both read the same column, so the
                    ' sign character always matches the digits.
                    JISYFDW(80, OUTCNT) = If(
                        READ_DR!tb1_J0014 >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0014))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0014))).ToString("000000000000")
                    )
                    JISYFDW(81, OUTCNT) = If(
                        READ_DR!tb1_J0015 >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0015))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0015))).ToString("000000000000")
                    )
                    ' J0017 is multiplied by 100000 before formatting. For example, 0.25 becomes
                    ' 25000 and is written as "0000000025000". The sign test uses the unscaled
                    ' value, which has the same sign.
                    JISYFDW(82, OUTCNT) = If(
                        READ_DR!tb1_J0017 >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0017 * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0017 * 100000))).ToString("000000000000")
                    )
                    ' Field 83 takes J0018 of the summary row, using the same signed
                    ' thirteen-character layout as the fields before it.
                    JISYFDW(83, OUTCNT) = If(
                        READ_DR!tb1_J0018 >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0018))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0018))).ToString("000000000000")
                    )
                    ' Field 84 takes J0019 and closes the block of summary totals. From here on,
                    ' every field comes from the breakdown aliases.
                    JISYFDW(84, OUTCNT) = If(
                        READ_DR!tb1_J0019 >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0019))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(READ_DR!tb1_J0019))).ToString("000000000000")
                    )

                    ' From here each alias n writes its J0001 text to field 47+n and its eight
                    ' amounts to fields 77+8n to 84+8n. For example, alias 1 writes field 48 and
                    ' fields 85 to 92, and alias 6 writes field 53 and fields 125 to 132. The
                    ' amount order within each alias matches the summary block: J0011 to J0015,
                    ' then J0017, J0018 and J0019.
                    JISYFDW(48, OUTCNT) = If(
                        LenB(wJ0001_1) < 10,
                        wJ0001_1 & New String(" ", 10 - LenB(wJ0001_1)),
                        wJ0001_1
                    )
                    ' A breakdown amount from a DBNull column or a missing breakdown row is still
                    ' "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(
                        CDbl(wJ0011_1) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0011_1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0011_1)).ToString("000000000000")
                    )
                    ' Breakdown amounts are already strings, so CDbl decides the sign and
                    ' Decimal.Parse produces the digits from the same text. A string that neither
                    ' can parse throws, and the exception is rethrown from Catch.
                    JISYFDW(86, OUTCNT) = If(
                        CDbl(wJ0012_1) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0012_1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0012_1)).ToString("000000000000")
                    )
                    JISYFDW(87, OUTCNT) = If(
                        CDbl(wJ0013_1) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0013_1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0013_1)).ToString("000000000000")
                    )
                    JISYFDW(88, OUTCNT) = If(
                        CDbl(wJ0014_1) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0014_1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0014_1)).ToString("000000000000")
                    )
                    JISYFDW(89, OUTCNT) = If(
                        CDbl(wJ0015_1) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0015_1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0015_1)).ToString("000000000000")
                    )
                    ' For the J0017 breakdown the text goes through CDbl, is multiplied by 100000,
                    ' turned back into text with CStr, and then parsed by Decimal.Parse. For
                    ' example, "0.3" gives 30000, written as "0000000030000".
                    JISYFDW(90, OUTCNT) = If(
                        CDbl(wJ0017_1) >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_1) * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_1) * 100000))).ToString("000000000000")
                    )
                    JISYFDW(91, OUTCNT) = If(
                        CDbl(wJ0018_1) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0018_1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0018_1)).ToString("000000000000")
                    )
                    JISYFDW(92, OUTCNT) = If(
                        CDbl(wJ0019_1) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0019_1)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0019_1)).ToString("000000000000")
                    )
                    ' Alias 2 (DIV 21) writes field 49 and amounts 93 to 100.
                    JISYFDW(49, OUTCNT) = If(
                        LenB(wJ0001_2) < 10,
                        wJ0001_2 & New String(" ", 10 - LenB(wJ0001_2)),
                        wJ0001_2
                    )
                    JISYFDW(93, OUTCNT) = If(
                        CDbl(wJ0011_2) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0011_2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0011_2)).ToString("000000000000")
                    )
                    JISYFDW(94, OUTCNT) = If(
                        CDbl(wJ0012_2) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0012_2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0012_2)).ToString("000000000000")
                    )
                    JISYFDW(95, OUTCNT) = If(
                        CDbl(wJ0013_2) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0013_2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0013_2)).ToString("000000000000")
                    )
                    JISYFDW(96, OUTCNT) = If(
                        CDbl(wJ0014_2) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0014_2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0014_2)).ToString("000000000000")
                    )
                    JISYFDW(97, OUTCNT) = If(
                        CDbl(wJ0015_2) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0015_2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0015_2)).ToString("000000000000")
                    )
                    ' This is alias 2's J0017, scaled by 100000 like the other J0017 fields.
                    JISYFDW(98, OUTCNT) = If(
                        CDbl(wJ0017_2) >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_2) * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_2) * 100000))).ToString("000000000000")
                    )
                    JISYFDW(99, OUTCNT) = If(
                        CDbl(wJ0018_2) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0018_2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0018_2)).ToString("000000000000")
                    )
                    JISYFDW(100, OUTCNT) = If(
                        CDbl(wJ0019_2) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0019_2)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0019_2)).ToString("000000000000")
                    )
                    ' Alias 3 (DIV 22) writes field 50 and amounts 101 to 108.
                    JISYFDW(50, OUTCNT) = If(
                        LenB(wJ0001_3) < 10,
                        wJ0001_3 & New String(" ", 10 - LenB(wJ0001_3)),
                        wJ0001_3
                    )
                    JISYFDW(101, OUTCNT) = If(
                        CDbl(wJ0011_3) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0011_3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0011_3)).ToString("000000000000")
                    )
                    JISYFDW(102, OUTCNT) = If(
                        CDbl(wJ0012_3) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0012_3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0012_3)).ToString("000000000000")
                    )
                    JISYFDW(103, OUTCNT) = If(
                        CDbl(wJ0013_3) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0013_3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0013_3)).ToString("000000000000")
                    )
                    JISYFDW(104, OUTCNT) = If(
                        CDbl(wJ0014_3) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0014_3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0014_3)).ToString("000000000000")
                    )
                    JISYFDW(105, OUTCNT) = If(
                        CDbl(wJ0015_3) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0015_3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0015_3)).ToString("000000000000")
                    )
                    ' This is alias 3's J0017, scaled by 100000 before formatting.
                    JISYFDW(106, OUTCNT) = If(
                        CDbl(wJ0017_3) >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_3) * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_3) * 100000))).ToString("000000000000")
                    )
                    JISYFDW(107, OUTCNT) = If(
                        CDbl(wJ0018_3) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0018_3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0018_3)).ToString("000000000000")
                    )
                    JISYFDW(108, OUTCNT) = If(
                        CDbl(wJ0019_3) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0019_3)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0019_3)).ToString("000000000000")
                    )
                    ' Alias 4 (DIV 23) writes field 51 and amounts 109 to 116.
                    JISYFDW(51, OUTCNT) = If(
                        LenB(wJ0001_4) < 10,
                        wJ0001_4 & New String(" ", 10 - LenB(wJ0001_4)),
                        wJ0001_4
                    )
                    JISYFDW(109, OUTCNT) = If(
                        CDbl(wJ0011_4) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0011_4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0011_4)).ToString("000000000000")
                    )
                    JISYFDW(110, OUTCNT) = If(
                        CDbl(wJ0012_4) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0012_4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0012_4)).ToString("000000000000")
                    )
                    JISYFDW(111, OUTCNT) = If(
                        CDbl(wJ0013_4) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0013_4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0013_4)).ToString("000000000000")
                    )
                    JISYFDW(112, OUTCNT) = If(
                        CDbl(wJ0014_4) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0014_4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0014_4)).ToString("000000000000")
                    )
                    JISYFDW(113, OUTCNT) = If(
                        CDbl(wJ0015_4) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0015_4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0015_4)).ToString("000000000000")
                    )
                    ' This is alias 4's J0017, scaled by 100000 before formatting.
                    JISYFDW(114, OUTCNT) = If(
                        CDbl(wJ0017_4) >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_4) * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_4) * 100000))).ToString("000000000000")
                    )
                    JISYFDW(115, OUTCNT) = If(
                        CDbl(wJ0018_4) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0018_4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0018_4)).ToString("000000000000")
                    )
                    JISYFDW(116, OUTCNT) = If(
                        CDbl(wJ0019_4) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0019_4)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0019_4)).ToString("000000000000")
                    )
                    ' Alias 5 (DIV 24) writes field 52 and amounts 117 to 124.
                    JISYFDW(52, OUTCNT) = If(
                        LenB(wJ0001_5) < 10,
                        wJ0001_5 & New String(" ", 10 - LenB(wJ0001_5)),
                        wJ0001_5
                    )
                    JISYFDW(117, OUTCNT) = If(
                        CDbl(wJ0011_5) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0011_5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0011_5)).ToString("000000000000")
                    )
                    JISYFDW(118, OUTCNT) = If(
                        CDbl(wJ0012_5) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0012_5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0012_5)).ToString("000000000000")
                    )
                    JISYFDW(119, OUTCNT) = If(
                        CDbl(wJ0013_5) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0013_5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0013_5)).ToString("000000000000")
                    )
                    JISYFDW(120, OUTCNT) = If(
                        CDbl(wJ0014_5) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0014_5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0014_5)).ToString("000000000000")
                    )
                    JISYFDW(121, OUTCNT) = If(
                        CDbl(wJ0015_5) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0015_5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0015_5)).ToString("000000000000")
                    )
                    ' This is alias 5's J0017, scaled by 100000 before formatting.
                    JISYFDW(122, OUTCNT) = If(
                        CDbl(wJ0017_5) >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_5) * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_5) * 100000))).ToString("000000000000")
                    )
                    JISYFDW(123, OUTCNT) = If(
                        CDbl(wJ0018_5) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0018_5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0018_5)).ToString("000000000000")
                    )
                    JISYFDW(124, OUTCNT) = If(
                        CDbl(wJ0019_5) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0019_5)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0019_5)).ToString("000000000000")
                    )
                    ' Alias 6 (DIV 25) writes field 53 and amounts 125 to 132, the highest field
                    ' this method fills.
                    JISYFDW(53, OUTCNT) = If(
                        LenB(wJ0001_6) < 10,
                        wJ0001_6 & New String(" ", 10 - LenB(wJ0001_6)),
                        wJ0001_6
                    )
                    JISYFDW(125, OUTCNT) = If(
                        CDbl(wJ0011_6) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0011_6)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0011_6)).ToString("000000000000")
                    )
                    JISYFDW(126, OUTCNT) = If(
                        CDbl(wJ0012_6) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0012_6)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0012_6)).ToString("000000000000")
                    )
                    JISYFDW(127, OUTCNT) = If(
                        CDbl(wJ0013_6) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0013_6)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0013_6)).ToString("000000000000")
                    )
                    JISYFDW(128, OUTCNT) = If(
                        CDbl(wJ0014_6) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0014_6)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0014_6)).ToString("000000000000")
                    )
                    JISYFDW(129, OUTCNT) = If(
                        CDbl(wJ0015_6) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0015_6)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0015_6)).ToString("000000000000")
                    )
                    ' This is alias 6's J0017, scaled by 100000 before formatting.
                    JISYFDW(130, OUTCNT) = If(
                        CDbl(wJ0017_6) >= 0,
                        "0" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_6) * 100000))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(CStr(CDbl(wJ0017_6) * 100000))).ToString("000000000000")
                    )
                    JISYFDW(131, OUTCNT) = If(
                        CDbl(wJ0018_6) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0018_6)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0018_6)).ToString("000000000000")
                    )
                    ' Field 132 is the last one written for this column; the loop then moves on to
                    ' the next summary row.
                    JISYFDW(132, OUTCNT) = If(
                        CDbl(wJ0019_6) >= 0,
                        "0" & Math.Abs(Decimal.Parse(wJ0019_6)).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(wJ0019_6)).ToString("000000000000")
                    )

                End While

            End If

        Catch ex As Exception
            ' The message gets the method name as a prefix, and the original exception is kept as
            ' the inner exception. Columns already appended to JISYFDW before the failure, and the
            ' OUTCNT increments that came with them, are not rolled back.
            Throw New Exception("DJOY0804F05 " & ex.Message, ex)
        Finally
            ' Finally runs on both success and failure. The breakdown reader is closed before the
            ' summary reader it was opened alongside.
            If READ_DR2 IsNot Nothing Then READ_DR2.Dispose()
            If READ_DR IsNot Nothing Then READ_DR.Dispose()
        End Try

        '終了
        DJOY0804F05 = True

    End Function

End Class
