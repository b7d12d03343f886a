' Builds fixed-width claim records for one category of dental figures and appends them to the
' class-level two-dimensional buffer JISYFDW, one record per matching summary row. An outer ODBC
' query run through dbj selects DIV 23 rows of JISY08F121Z inside a NENDO range for one
' prefecture, and optionally one insurer. For each of those rows, an inner query self-joins the
' six rows with DIV 24 to 29 that share the same NENDO, TCD and HCD. The outer row supplies the
' first block of figures and the joined row supplies the next six, each written as padded text.
' OUTCNT, also a class-level value, is raised once per record and picks that record's column in
' JISYFDW, so records from this method follow any already stored.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '*******************************************************************************
    '        (ﾌﾟﾛｸﾞﾗﾑ名)  予防給付費請求ディスク作成 歯科口腔機能管理指導料（Ｊ－０５）
    '*******************************************************************************
    Public Function DJOY07011FZ05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Both readers start as Nothing so the Finally block can tell which of them were actually
        ' opened before a failure.
        Dim jIDO As OdbcDataReader = Nothing
        Dim jDAT As OdbcDataReader = Nothing
        ' SQL holds the single outer query; wSQL is rebuilt for every outer row to fetch that
        ' row's six companion rows.
        Dim SQL As String = ""
        Dim wSQL As String = ""

        ' Holds the current outer row's NENDO as a Date so it can be written back into the inner
        ' query in a fixed yyyy/MM/dd text form.
        Dim wNENDO As Date

        ' Every outer column is aliased with a tb1_ prefix, and the loop reads the row only
        ' through these aliases, so renaming an alias means changing each matching jIDO(...)
        ' lookup below.
        SQL = "Select "
        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ", tb1.TCD As tb1_TCD"
        SQL &= ", tb1.HCD As tb1_HCD"
        SQL &= ", tb1.J0001 As tb1_J0001"
        SQL &= ", tb1.J0011 As tb1_J0011"
        SQL &= ", tb1.J0012 As tb1_J0012"
        SQL &= ", tb1.J0013 As tb1_J0013"
        SQL &= ", tb1.J0014 As tb1_J0014"
        SQL &= ", tb1.J0015 As tb1_J0015"
        SQL &= ", tb1.J0016 As tb1_J0016"
        SQL &= ", tb1.J0017 As tb1_J0017"
        SQL &= ", tb1.J0018 As tb1_J0018"
        SQL &= ", tb1.J0019 As tb1_J0019"

        SQL &= ", tb1.NENDO  As tb1_NENDO "
        SQL &= ", tb1.TCD  As tb1_TCD "
        SQL &= ", tb1.HCD  As tb1_HCD "

        SQL &= " from JISY08F121Z As tb1 "

        ' An empty insurer number searches every insurer in the prefecture; otherwise an extra
        ' tb1.HCD test is added. Both branches keep the same other filters: NENDO between the two
        ' bounds inclusive, DIV 23, an HCD/TCD pair present in 保険者マスタ, J_FPD equal to 1 in 報告マスタ
        ' for that pair, and HCD outside the listed values 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds go in as quoted text with any single quote doubled, so a bound
            ' containing O'x is sent as O''x. TCD is written without quotes, so the prefecture
            ' argument's text becomes part of the condition exactly as given.
            SQL = SQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " tb1.DIV=23 and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and  " & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" & " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" & " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" & " and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same as the branch above plus tb1.HCD equal to the insurer argument, which is also
            ' written without quotes.
            SQL = SQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & " and  " & " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  " & " and  " & " tb1.DIV=23 and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and  " & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903'" & " and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906'" & " and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909'" & " and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912'" & " and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The result starts as False, but the Catch below rethrows every failure, so a caller
        ' receives either True from the end of the method or an exception.
        DJOY07011FZ05 = False
        Try
            ' The object returned by ExecuteSql2 is cast to OdbcDataReader; if it is some other
            ' type, the cast throws and the Catch wraps that error like any other.
            jIDO = CType(dbj.ExecuteSql2(SQL), OdbcDataReader)

            ' With no matching rows nothing is appended to JISYFDW and OUTCNT is left unchanged,
            ' yet the method still reaches the end and returns True.
            If jIDO.HasRows = True Then
                Do While jIDO.Read

                    ' CDate accepts either a stored date or date text the current culture can
                    ' parse; text it cannot parse throws and ends the whole run through the Catch.
                    wNENDO = CDate(jIDO("tb1_NENDO"))
                    wSQL = ""
                    ' Reads the ten figure columns from each of six aliases of the same table,
                    ' renamed tN_column, so one result row carries all sixty values needed for
                    ' blocks two to seven.
                    wSQL = wSQL & "SELECT " & " t1.J0001 As t1_J0001" & ",t1.J0011 As t1_J0011" & ",t1.J0012 As t1_J0012" & ",t1.J0013 As t1_J0013" & ",t1.J0014 As t1_J0014" & ",t1.J0015 As t1_J0015" & ",t1.J0016 As t1_J0016" & ",t1.J0017 As t1_J0017" & ",t1.J0018 As t1_J0018" & ",t1.J0019 As t1_J0019" & ",t2.J0001 As t2_J0001" & ",t2.J0011 As t2_J0011" & ",t2.J0012 As t2_J0012" & ",t2.J0013 As t2_J0013" & ",t2.J0014 As t2_J0014" & ",t2.J0015 As t2_J0015" & ",t2.J0016 As t2_J0016" & ",t2.J0017 As t2_J0017" & ",t2.J0018 As t2_J0018" & ",t2.J0019 As t2_J0019" & ",t3.J0001 As t3_J0001" & ",t3.J0011 As t3_J0011" & ",t3.J0012 As t3_J0012" & ",t3.J0013 As t3_J0013" & ",t3.J0014 As t3_J0014" & ",t3.J0015 As t3_J0015" & ",t3.J0016 As t3_J0016" & ",t3.J0017 As t3_J0017" & ",t3.J0018 As t3_J0018" & ",t3.J0019 As t3_J0019" & ",t4.J0001 As t4_J0001" & ",t4.J0011 As t4_J0011" & ",t4.J0012 As t4_J0012" & ",t4.J0013 As t4_J0013" & ",t4.J0014 As t4_J0014" & ",t4.J0015 As t4_J0015" & ",t4.J0016 As t4_J0016" & ",t4.J0017 As t4_J0017" & ",t4.J0018 As t4_J0018" & ",t4.J0019 As t4_J0019" & ",t5.J0001 As t5_J0001" & ",t5.J0011 As t5_J0011" & ",t5.J0012 As t5_J0012" & ",t5.J0013 As t5_J0013" & ",t5.J0014 As t5_J0014" & ",t5.J0015 As t5_J0015" & ",t5.J0016 As t5_J0016" & ",t5.J0017 As t5_J0017" & ",t5.J0018 As t5_J0018" & ",t5.J0019 As t5_J0019" & ",t6.J0001 As t6_J0001" & ",t6.J0011 As t6_J0011" & ",t6.J0012 As t6_J0012" & ",t6.J0013 As t6_J0013" & ",t6.J0014 As t6_J0014" & ",t6.J0015 As t6_J0015" & ",t6.J0016 As t6_J0016" & ",t6.J0017 As t6_J0017" & ",t6.J0018 As t6_J0018" & ",t6.J0019 As t6_J0019"
                    wSQL = wSQL & " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6"

                    ' Each alias is tied to t1's NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer row. In the yyyy/MM/dd custom format the slash is replaced by
                    ' the current culture's date separator.
                    wSQL = wSQL & " WHERE t1.NENDO = t2.NENDO" & " AND t1.TCD   = t2.TCD" & " AND t1.HCD   = t2.HCD" & " AND t1.NENDO = t3.NENDO" & " AND t1.TCD   = t3.TCD" & " AND t1.HCD   = t3.HCD" & " AND t1.NENDO = t4.NENDO" & " AND t1.TCD   = t4.TCD" & " AND t1.HCD   = t4.HCD" & " AND t1.NENDO = t5.NENDO" & " AND t1.TCD   = t5.TCD" & " AND t1.HCD   = t5.HCD" & " AND t1.NENDO = t6.NENDO" & " AND t1.TCD   = t6.TCD" & " AND t1.HCD   = t6.HCD" & " AND " & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jIDO("tb1_TCD") & " AND t1.HCD=" & jIDO("tb1_HCD")
                    ' The sums give DIV 24 for t1 up to DIV 29 for t6, each one step above the
                    ' outer row's 23. Because these are plain inner joins, a row comes back only
                    ' when all six DIV values exist for the key; if even one is missing the result
                    ' is empty and all six blocks keep their defaults.
                    wSQL = wSQL & " AND t1.DIV=01+23 AND t2.DIV=02+23 AND t3.DIV=03+23 AND t4.DIV=04+23 AND t5.DIV=05+23" & " AND t6.DIV=06+23"

                    ' Releases the reader left from the previous outer row before a new one is
                    ' assigned; the last one is released in Finally. The inner query runs while
                    ' jIDO is still open and being read.
                    If jDAT IsNot Nothing Then jDAT.Dispose()
                    jDAT = CType(dbj.ExecuteSql2(wSQL), OdbcDataReader)

                    ' wS_J holds the joined row in blocks of ten: alias tN uses slots 10*(N-1) to
                    ' 10*(N-1)+9, with J0001 at offset 0 and J0011 to J0019 at offsets 1 to 9. For
                    ' example t3_J0014 lands in slot 20+4 = 24. The array is declared inside the
                    ' loop, so each outer row starts with a fresh one.
                    Dim wS_J(60) As String
                    ' Pre-fills "0" into every slot except offsets 0 and 7 of each block (0, 7,
                    ' 10, 17, and so on up to 57), the 件数 and 国保負担金 slots; those stay Nothing
                    ' unless the joined row supplies a non-null value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        wS_J(k) = "0"
                    Next

                    ' Only the first joined row is read; any further rows that match the same key
                    ' and DIV values are ignored.
                    If jDAT.HasRows = True AndAlso jDAT.Read() Then
                        '主な歯科疾患の治療が必要なもの(2)
                        If IsDBNull(jDAT("t1_J0001")) = False Then wS_J(0) = CType(jDAT("t1_J0001"), String) '件数
                        ' A DBNull column leaves its slot at the default from the pre-fill loop
                        ' instead of overwriting it. Values are taken as text through CType, so a
                        ' numeric column value of 1500 is stored as "1500".
                        If IsDBNull(jDAT("t1_J0011")) = False Then wS_J(1) = CType(jDAT("t1_J0011"), String) '点数
                        If IsDBNull(jDAT("t1_J0012")) = False Then wS_J(2) = CType(jDAT("t1_J0012"), String) '費用額
                        If IsDBNull(jDAT("t1_J0013")) = False Then wS_J(3) = CType(jDAT("t1_J0013"), String) '決定点数
                        If IsDBNull(jDAT("t1_J0014")) = False Then wS_J(4) = CType(jDAT("t1_J0014"), String) '決定金額
                        If IsDBNull(jDAT("t1_J0015")) = False Then wS_J(5) = CType(jDAT("t1_J0015"), String) '連合会負担金
                        If IsDBNull(jDAT("t1_J0016")) = False Then wS_J(6) = CType(jDAT("t1_J0016"), String) '社保負担金
                        ' Slot 7 is one of those not pre-filled, so it holds a value only when
                        ' this column is non-null in the joined row.
                        If IsDBNull(jDAT("t1_J0017")) = False Then wS_J(7) = CType(jDAT("t1_J0017"), String) '国保負担金
                        If IsDBNull(jDAT("t1_J0018")) = False Then wS_J(8) = CType(jDAT("t1_J0018"), String) '食事負担額
                        If IsDBNull(jDAT("t1_J0019")) = False Then wS_J(9) = CType(jDAT("t1_J0019"), String) '生活負担額
                        '主な歯科疾患の治療が必要なもの(3)
                        If IsDBNull(jDAT("t2_J0001")) = False Then wS_J(10) = CType(jDAT("t2_J0001"), String) '件数
                        ' Alias t2 (DIV 25) fills slots 10 to 19 in the same column order as t1.
                        If IsDBNull(jDAT("t2_J0011")) = False Then wS_J(11) = CType(jDAT("t2_J0011"), String) '点数
                        If IsDBNull(jDAT("t2_J0012")) = False Then wS_J(12) = CType(jDAT("t2_J0012"), String) '費用額
                        If IsDBNull(jDAT("t2_J0013")) = False Then wS_J(13) = CType(jDAT("t2_J0013"), String) '決定点数
                        If IsDBNull(jDAT("t2_J0014")) = False Then wS_J(14) = CType(jDAT("t2_J0014"), String) '決定金額
                        If IsDBNull(jDAT("t2_J0015")) = False Then wS_J(15) = CType(jDAT("t2_J0015"), String) '連合会負担金
                        If IsDBNull(jDAT("t2_J0016")) = False Then wS_J(16) = CType(jDAT("t2_J0016"), String) '社保負担金
                        If IsDBNull(jDAT("t2_J0017")) = False Then wS_J(17) = CType(jDAT("t2_J0017"), String) '国保負担金
                        If IsDBNull(jDAT("t2_J0018")) = False Then wS_J(18) = CType(jDAT("t2_J0018"), String) '食事負担額
                        If IsDBNull(jDAT("t2_J0019")) = False Then wS_J(19) = CType(jDAT("t2_J0019"), String) '生活負担額
                        '口腔内の状態に関する所見あり
                        If IsDBNull(jDAT("t3_J0001")) = False Then wS_J(20) = CType(jDAT("t3_J0001"), String) '件数
                        ' Alias t3 (DIV 26) fills slots 20 to 29.
                        If IsDBNull(jDAT("t3_J0011")) = False Then wS_J(21) = CType(jDAT("t3_J0011"), String) '点数
                        If IsDBNull(jDAT("t3_J0012")) = False Then wS_J(22) = CType(jDAT("t3_J0012"), String) '費用額
                        If IsDBNull(jDAT("t3_J0013")) = False Then wS_J(23) = CType(jDAT("t3_J0013"), String) '決定点数
                        If IsDBNull(jDAT("t3_J0014")) = False Then wS_J(24) = CType(jDAT("t3_J0014"), String) '決定金額
                        If IsDBNull(jDAT("t3_J0015")) = False Then wS_J(25) = CType(jDAT("t3_J0015"), String) '連合会負担金
                        If IsDBNull(jDAT("t3_J0016")) = False Then wS_J(26) = CType(jDAT("t3_J0016"), String) '社保負担金
                        If IsDBNull(jDAT("t3_J0017")) = False Then wS_J(27) = CType(jDAT("t3_J0017"), String) '国保負担金
                        If IsDBNull(jDAT("t3_J0018")) = False Then wS_J(28) = CType(jDAT("t3_J0018"), String) '食事負担額
                        If IsDBNull(jDAT("t3_J0019")) = False Then wS_J(29) = CType(jDAT("t3_J0019"), String) '生活負担額
                        '初診料
                        If IsDBNull(jDAT("t4_J0001")) = False Then wS_J(30) = CType(jDAT("t4_J0001"), String) '件数
                        ' Alias t4 (DIV 27) fills slots 30 to 39.
                        If IsDBNull(jDAT("t4_J0011")) = False Then wS_J(31) = CType(jDAT("t4_J0011"), String) '点数
                        If IsDBNull(jDAT("t4_J0012")) = False Then wS_J(32) = CType(jDAT("t4_J0012"), String) '費用額
                        If IsDBNull(jDAT("t4_J0013")) = False Then wS_J(33) = CType(jDAT("t4_J0013"), String) '決定点数
                        If IsDBNull(jDAT("t4_J0014")) = False Then wS_J(34) = CType(jDAT("t4_J0014"), String) '決定金額
                        If IsDBNull(jDAT("t4_J0015")) = False Then wS_J(35) = CType(jDAT("t4_J0015"), String) '連合会負担金
                        If IsDBNull(jDAT("t4_J0016")) = False Then wS_J(36) = CType(jDAT("t4_J0016"), String) '社保負担金
                        If IsDBNull(jDAT("t4_J0017")) = False Then wS_J(37) = CType(jDAT("t4_J0017"), String) '国保負担金
                        If IsDBNull(jDAT("t4_J0018")) = False Then wS_J(38) = CType(jDAT("t4_J0018"), String) '食事負担額
                        If IsDBNull(jDAT("t4_J0019")) = False Then wS_J(39) = CType(jDAT("t4_J0019"), String) '生活負担額
                        '再診料
                        If IsDBNull(jDAT("t5_J0001")) = False Then wS_J(40) = CType(jDAT("t5_J0001"), String) '件数
                        ' Alias t5 (DIV 28) fills slots 40 to 49.
                        If IsDBNull(jDAT("t5_J0011")) = False Then wS_J(41) = CType(jDAT("t5_J0011"), String) '点数
                        If IsDBNull(jDAT("t5_J0012")) = False Then wS_J(42) = CType(jDAT("t5_J0012"), String) '費用額
                        If IsDBNull(jDAT("t5_J0013")) = False Then wS_J(43) = CType(jDAT("t5_J0013"), String) '決定点数
                        If IsDBNull(jDAT("t5_J0014")) = False Then wS_J(44) = CType(jDAT("t5_J0014"), String) '決定金額
                        If IsDBNull(jDAT("t5_J0015")) = False Then wS_J(45) = CType(jDAT("t5_J0015"), String) '連合会負担金
                        If IsDBNull(jDAT("t5_J0016")) = False Then wS_J(46) = CType(jDAT("t5_J0016"), String) '社保負担金
                        If IsDBNull(jDAT("t5_J0017")) = False Then wS_J(47) = CType(jDAT("t5_J0017"), String) '国保負担金
                        If IsDBNull(jDAT("t5_J0018")) = False Then wS_J(48) = CType(jDAT("t5_J0018"), String) '食事負担額
                        If IsDBNull(jDAT("t5_J0019")) = False Then wS_J(49) = CType(jDAT("t5_J0019"), String) '生活負担額
                        '初診時歯科処置
                        If IsDBNull(jDAT("t6_J0001")) = False Then wS_J(50) = CType(jDAT("t6_J0001"), String) '件数
                        ' Alias t6 (DIV 29) fills slots 50 to 59.
                        If IsDBNull(jDAT("t6_J0011")) = False Then wS_J(51) = CType(jDAT("t6_J0011"), String) '点数
                        If IsDBNull(jDAT("t6_J0012")) = False Then wS_J(52) = CType(jDAT("t6_J0012"), String) '費用額
                        If IsDBNull(jDAT("t6_J0013")) = False Then wS_J(53) = CType(jDAT("t6_J0013"), String) '決定点数
                        If IsDBNull(jDAT("t6_J0014")) = False Then wS_J(54) = CType(jDAT("t6_J0014"), String) '決定金額
                        If IsDBNull(jDAT("t6_J0015")) = False Then wS_J(55) = CType(jDAT("t6_J0015"), String) '連合会負担金
                        If IsDBNull(jDAT("t6_J0016")) = False Then wS_J(56) = CType(jDAT("t6_J0016"), String) '社保負担金
                        If IsDBNull(jDAT("t6_J0017")) = False Then wS_J(57) = CType(jDAT("t6_J0017"), String) '国保負担金
                        If IsDBNull(jDAT("t6_J0018")) = False Then wS_J(58) = CType(jDAT("t6_J0018"), String) '食事負担額
                        If IsDBNull(jDAT("t6_J0019")) = False Then wS_J(59) = CType(jDAT("t6_J0019"), String) '生活負担額
                    End If

                    '件数
                    Dim wT1_J0001 As String = wS_J(0)
                    ' These locals only copy slots out by name: wTn_J00xx reads slot 10*(n-1) plus
                    ' the column's offset, so wT5_J0013 reads slot 40+3 = 43.
                    Dim wT2_J0001 As String = wS_J(10)
                    Dim wT3_J0001 As String = wS_J(20)
                    Dim wT4_J0001 As String = wS_J(30)
                    Dim wT5_J0001 As String = wS_J(40)
                    Dim wT6_J0001 As String = wS_J(50)
                    '点数
                    Dim wT1_J0011 As String = wS_J(1)
                    Dim wT2_J0011 As String = wS_J(11)
                    Dim wT3_J0011 As String = wS_J(21)
                    Dim wT4_J0011 As String = wS_J(31)
                    Dim wT5_J0011 As String = wS_J(41)
                    Dim wT6_J0011 As String = wS_J(51)
                    '費用額
                    Dim wT1_J0012 As String = wS_J(2)
                    Dim wT2_J0012 As String = wS_J(12)
                    Dim wT3_J0012 As String = wS_J(22)
                    Dim wT4_J0012 As String = wS_J(32)
                    Dim wT5_J0012 As String = wS_J(42)
                    Dim wT6_J0012 As String = wS_J(52)
                    '決定点数
                    Dim wT1_J0013 As String = wS_J(3)
                    Dim wT2_J0013 As String = wS_J(13)
                    Dim wT3_J0013 As String = wS_J(23)
                    Dim wT4_J0013 As String = wS_J(33)
                    Dim wT5_J0013 As String = wS_J(43)
                    Dim wT6_J0013 As String = wS_J(53)
                    '決定金額
                    Dim wT1_J0014 As String = wS_J(4)
                    Dim wT2_J0014 As String = wS_J(14)
                    Dim wT3_J0014 As String = wS_J(24)
                    Dim wT4_J0014 As String = wS_J(34)
                    Dim wT5_J0014 As String = wS_J(44)
                    Dim wT6_J0014 As String = wS_J(54)
                    '連合会負担金
                    Dim wT1_J0015 As String = wS_J(5)
                    Dim wT2_J0015 As String = wS_J(15)
                    Dim wT3_J0015 As String = wS_J(25)
                    Dim wT4_J0015 As String = wS_J(35)
                    Dim wT5_J0015 As String = wS_J(45)
                    Dim wT6_J0015 As String = wS_J(55)
                    '社保負担金
                    Dim wT1_J0016 As String = wS_J(6)
                    Dim wT2_J0016 As String = wS_J(16)
                    Dim wT3_J0016 As String = wS_J(26)
                    Dim wT4_J0016 As String = wS_J(36)
                    Dim wT5_J0016 As String = wS_J(46)
                    Dim wT6_J0016 As String = wS_J(56)
                    '国保負担金
                    Dim wT1_J0017 As String = wS_J(7)
                    Dim wT2_J0017 As String = wS_J(17)
                    Dim wT3_J0017 As String = wS_J(27)
                    Dim wT4_J0017 As String = wS_J(37)
                    Dim wT5_J0017 As String = wS_J(47)
                    Dim wT6_J0017 As String = wS_J(57)
                    '食事負担額
                    Dim wT1_J0018 As String = wS_J(8)
                    Dim wT2_J0018 As String = wS_J(18)
                    Dim wT3_J0018 As String = wS_J(28)
                    Dim wT4_J0018 As String = wS_J(38)
                    Dim wT5_J0018 As String = wS_J(48)
                    Dim wT6_J0018 As String = wS_J(58)
                    '生活負担額
                    Dim wT1_J0019 As String = wS_J(9)
                    Dim wT2_J0019 As String = wS_J(19)
                    Dim wT3_J0019 As String = wS_J(29)
                    Dim wT4_J0019 As String = wS_J(39)
                    Dim wT5_J0019 As String = wS_J(49)
                    Dim wT6_J0019 As String = wS_J(59)

                    ' OUTCNT is class-level and is not reset here; the new record's column is its
                    ' value after the increment, so if OUTCNT was 0 on entry the first record goes
                    ' to column 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can resize only the last dimension, which is why records are
                    ' columns (second index) and fields are rows 0 to 200; each call copies the
                    ' existing buffer into a new one that is one column wider.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the year in two digits: a NENDO of 2019/04/01 gives "19". It is
                    ' parsed again from the row's text rather than reused from wNENDO.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CType(jIDO("tb1_NENDO"), String)).ToString("yy") '0.年度
                    ' Val keeps the leading number, and the "00" format pads it to two digits, so
                    ' a TCD of "7" becomes "07" and "13" stays "13".
                    JISYFDW(1, OUTCNT) = Val(jIDO("tb1_TCD")).ToString("00") '1.都道府県
                    ' The insurer code is padded to three digits the same way, so "5" becomes
                    ' "005".
                    JISYFDW(2, OUTCNT) = Val(jIDO("tb1_HCD")).ToString("000") '2.保険者
                    ' Field 3 is the same fixed "05" for every record this method writes.
                    JISYFDW(3, OUTCNT) = "05" '3.診療年月(手入力)
                    ' Creation date as six digits (year, month, day) from the local clock when the
                    ' record is built, not from NENDO.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd") '4.作成年月日
                    ' Refer2 receives the table name, the DIV column and a condition built from
                    ' this row's HCD and TCD; Val turns what comes back into a number and the "0"
                    ' format prints it without padding, so empty returned text becomes "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jIDO("tb1_HCD") & " and TCD=" & jIDO("tb1_TCD"))).ToString("0") '5.入外適用区分
                    ' Field 6 is filled with 84 spaces, keeping that area blank in every record.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84) '6.レセプト枚数＋給付担当者内訳（空白）

                    '主な歯科疾患の治療が必要なもの(1)
                    JISYFDW(47, OUTCNT) = If(LenB(CType(jIDO("tb1_J0001"), String)) < 10, jIDO("tb1_J0001") & New String(CChar(" "), (10 - LenB(CType(jIDO("tb1_J0001"), String)))), jIDO("tb1_J0001")) '件数
                    ' The 件数 field just above is padded on the right with spaces up to a width of
                    ' 10 as LenB measures it, so "12" with a width of 2 gets 8 spaces; longer
                    ' values are kept as is. Each amount becomes a signed field: "0" plus twelve
                    ' zero-padded digits of the absolute value when zero or more, "-" plus the
                    ' same digits below zero, so 150 gives "0000000000150" and -150 gives
                    ' "-000000000150". A value over twelve digits prints all its digits and makes
                    ' the field longer.
                    JISYFDW(77, OUTCNT) = If(jIDO("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0011"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0011"), String))).ToString("000000000000")) '点数
                    JISYFDW(78, OUTCNT) = If(jIDO("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0012"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0012"), String))).ToString("000000000000")) '費用額
                    JISYFDW(79, OUTCNT) = If(jIDO("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0013"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0013"), String))).ToString("000000000000")) '決定点数
                    JISYFDW(80, OUTCNT) = If(jIDO("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0014"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0014"), String))).ToString("000000000000")) '決定金額
                    JISYFDW(81, OUTCNT) = If(jIDO("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0015"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0015"), String))).ToString("000000000000")) '連合会負担金
                    JISYFDW(82, OUTCNT) = If(jIDO("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0016"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0016"), String))).ToString("000000000000")) '社保負担金
                    ' 国保負担金 is scaled by 100000 before formatting: a stored 3 becomes 300000 and
                    ' is written "0000000300000". The same scaling appears in every block below.
                    JISYFDW(83, OUTCNT) = If(jIDO("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0017") * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0017") * 100000, String))).ToString("000000000000")) '国保負担金
                    JISYFDW(84, OUTCNT) = If(jIDO("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0018"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0018"), String))).ToString("000000000000")) '食事負担額
                    JISYFDW(85, OUTCNT) = If(jIDO("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0019"), String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(jIDO("tb1_J0019"), String))).ToString("000000000000")) '生活負担額

                    '主な歯科疾患の治療が必要なもの(2)
                    JISYFDW(48, OUTCNT) = If(LenB(wT1_J0001) < 10, wT1_J0001 & New String(CChar(" "), (10 - LenB(wT1_J0001))), wT1_J0001) '件数
                    ' From this block on, values come from the wS_J text: CType to Double decides
                    ' the sign and Decimal.Parse of the same text supplies the digits, so each
                    ' slot must hold numeric text; a pre-filled "0" yields thirteen zeros. Block k
                    ' (0 for the outer row up to 6 for t6) writes 件数 to field 47+k and its nine
                    ' amounts to fields 77+9k to 85+9k; for k = 1 that is field 48 and fields 86
                    ' to 94.
                    JISYFDW(86, OUTCNT) = If(CType(wT1_J0011, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT1_J0011)).ToString("000000000000")) '点数
                    JISYFDW(87, OUTCNT) = If(CType(wT1_J0012, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT1_J0012)).ToString("000000000000")) '費用額
                    JISYFDW(88, OUTCNT) = If(CType(wT1_J0013, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT1_J0013)).ToString("000000000000")) '決定点数
                    JISYFDW(89, OUTCNT) = If(CType(wT1_J0014, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT1_J0014)).ToString("000000000000")) '決定金額
                    JISYFDW(90, OUTCNT) = If(CType(wT1_J0015, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT1_J0015)).ToString("000000000000")) '連合会負担金
                    JISYFDW(91, OUTCNT) = If(CType(wT1_J0016, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT1_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT1_J0016)).ToString("000000000000")) '社保負担金
                    ' The multiplication here is applied to text: VB converts wT1_J0017 to a
                    ' number, multiplies, and the product is converted back to text for
                    ' Decimal.Parse, so "2" gives 200000 and then "0000000200000".
                    JISYFDW(92, OUTCNT) = If(CType(wT1_J0017, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(wT1_J0017 * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(wT1_J0017 * 100000, String))).ToString("000000000000")) '国保負担金
                    JISYFDW(93, OUTCNT) = If(CType(wT1_J0018, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT1_J0018)).ToString("000000000000")) '食事負担額
                    JISYFDW(94, OUTCNT) = If(CType(wT1_J0019, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT1_J0019)).ToString("000000000000")) '生活負担額

                    '主な歯科疾患の治療が必要なもの(3)
                    JISYFDW(49, OUTCNT) = If(LenB(wT2_J0001) < 10, wT2_J0001 & New String(CChar(" "), (10 - LenB(wT2_J0001))), wT2_J0001) '件数
                    ' For k = 2 the layout gives 件数 at field 49 and amounts at fields 95 to 103,
                    ' all taken from the t2 slots.
                    JISYFDW(95, OUTCNT) = If(CType(wT2_J0011, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT2_J0011)).ToString("000000000000")) '点数
                    JISYFDW(96, OUTCNT) = If(CType(wT2_J0012, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT2_J0012)).ToString("000000000000")) '費用額
                    JISYFDW(97, OUTCNT) = If(CType(wT2_J0013, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT2_J0013)).ToString("000000000000")) '決定点数
                    JISYFDW(98, OUTCNT) = If(CType(wT2_J0014, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT2_J0014)).ToString("000000000000")) '決定金額
                    JISYFDW(99, OUTCNT) = If(CType(wT2_J0015, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT2_J0015)).ToString("000000000000")) '連合会負担金
                    JISYFDW(100, OUTCNT) = If(CType(wT2_J0016, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT2_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT2_J0016)).ToString("000000000000")) '社保負担金
                    JISYFDW(101, OUTCNT) = If(CType(wT2_J0017, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(wT2_J0017 * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(wT2_J0017 * 100000, String))).ToString("000000000000")) '国保負担金
                    JISYFDW(102, OUTCNT) = If(CType(wT2_J0018, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT2_J0018)).ToString("000000000000")) '食事負担額
                    JISYFDW(103, OUTCNT) = If(CType(wT2_J0019, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT2_J0019)).ToString("000000000000")) '生活負担額

                    '口腔内の状態に関する所見あり
                    JISYFDW(50, OUTCNT) = If(LenB(wT3_J0001) < 10, wT3_J0001 & New String(CChar(" "), (10 - LenB(wT3_J0001))), wT3_J0001) '件数
                    ' For k = 3 the layout gives field 50 and fields 104 to 112, from the t3
                    ' slots.
                    JISYFDW(104, OUTCNT) = If(CType(wT3_J0011, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT3_J0011)).ToString("000000000000")) '点数
                    JISYFDW(105, OUTCNT) = If(CType(wT3_J0012, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT3_J0012)).ToString("000000000000")) '費用額
                    JISYFDW(106, OUTCNT) = If(CType(wT3_J0013, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT3_J0013)).ToString("000000000000")) '決定点数
                    JISYFDW(107, OUTCNT) = If(CType(wT3_J0014, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT3_J0014)).ToString("000000000000")) '決定金額
                    JISYFDW(108, OUTCNT) = If(CType(wT3_J0015, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT3_J0015)).ToString("000000000000")) '連合会負担金
                    JISYFDW(109, OUTCNT) = If(CType(wT3_J0016, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT3_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT3_J0016)).ToString("000000000000")) '社保負担金
                    JISYFDW(110, OUTCNT) = If(CType(wT3_J0017, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(wT3_J0017 * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(wT3_J0017 * 100000, String))).ToString("000000000000")) '国保負担金
                    JISYFDW(111, OUTCNT) = If(CType(wT3_J0018, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT3_J0018)).ToString("000000000000")) '食事負担額
                    JISYFDW(112, OUTCNT) = If(CType(wT3_J0019, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT3_J0019)).ToString("000000000000")) '生活負担額

                    '初診料
                    JISYFDW(51, OUTCNT) = If(LenB(wT4_J0001) < 10, wT4_J0001 & New String(CChar(" "), (10 - LenB(wT4_J0001))), wT4_J0001) '件数
                    ' For k = 4 the layout gives field 51 and fields 113 to 121, from the t4
                    ' slots.
                    JISYFDW(113, OUTCNT) = If(CType(wT4_J0011, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT4_J0011)).ToString("000000000000")) '点数
                    JISYFDW(114, OUTCNT) = If(CType(wT4_J0012, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT4_J0012)).ToString("000000000000")) '費用額
                    JISYFDW(115, OUTCNT) = If(CType(wT4_J0013, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT4_J0013)).ToString("000000000000")) '決定点数
                    JISYFDW(116, OUTCNT) = If(CType(wT4_J0014, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT4_J0014)).ToString("000000000000")) '決定金額
                    JISYFDW(117, OUTCNT) = If(CType(wT4_J0015, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT4_J0015)).ToString("000000000000")) '連合会負担金
                    JISYFDW(118, OUTCNT) = If(CType(wT4_J0016, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT4_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT4_J0016)).ToString("000000000000")) '社保負担金
                    JISYFDW(119, OUTCNT) = If(CType(wT4_J0017, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(wT4_J0017 * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(wT4_J0017 * 100000, String))).ToString("000000000000")) '国保負担金
                    JISYFDW(120, OUTCNT) = If(CType(wT4_J0018, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT4_J0018)).ToString("000000000000")) '食事負担額
                    JISYFDW(121, OUTCNT) = If(CType(wT4_J0019, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT4_J0019)).ToString("000000000000")) '生活負担額

                    '再診料
                    JISYFDW(52, OUTCNT) = If(LenB(wT5_J0001) < 10, wT5_J0001 & New String(CChar(" "), (10 - LenB(wT5_J0001))), wT5_J0001) '件数
                    ' For k = 5 the layout gives field 52 and fields 122 to 130, from the t5
                    ' slots.
                    JISYFDW(122, OUTCNT) = If(CType(wT5_J0011, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT5_J0011)).ToString("000000000000")) '点数
                    JISYFDW(123, OUTCNT) = If(CType(wT5_J0012, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT5_J0012)).ToString("000000000000")) '費用額
                    JISYFDW(124, OUTCNT) = If(CType(wT5_J0013, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT5_J0013)).ToString("000000000000")) '決定点数
                    JISYFDW(125, OUTCNT) = If(CType(wT5_J0014, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT5_J0014)).ToString("000000000000")) '決定金額
                    JISYFDW(126, OUTCNT) = If(CType(wT5_J0015, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT5_J0015)).ToString("000000000000")) '連合会負担金
                    JISYFDW(127, OUTCNT) = If(CType(wT5_J0016, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT5_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT5_J0016)).ToString("000000000000")) '社保負担金
                    JISYFDW(128, OUTCNT) = If(CType(wT5_J0017, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(wT5_J0017 * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(wT5_J0017 * 100000, String))).ToString("000000000000")) '国保負担金
                    JISYFDW(129, OUTCNT) = If(CType(wT5_J0018, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT5_J0018)).ToString("000000000000")) '食事負担額
                    JISYFDW(130, OUTCNT) = If(CType(wT5_J0019, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT5_J0019)).ToString("000000000000")) '生活負担額

                    '初診時歯科処置
                    JISYFDW(53, OUTCNT) = If(LenB(wT6_J0001) < 10, wT6_J0001 & New String(CChar(" "), (10 - LenB(wT6_J0001))), wT6_J0001) '件数
                    ' For k = 6 the layout gives field 53 and fields 131 to 139, from the t6
                    ' slots; this is the last block written for the record before the loop moves
                    ' to the next outer row.
                    JISYFDW(131, OUTCNT) = If(CType(wT6_J0011, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT6_J0011)).ToString("000000000000")) '点数
                    JISYFDW(132, OUTCNT) = If(CType(wT6_J0012, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT6_J0012)).ToString("000000000000")) '費用額
                    JISYFDW(133, OUTCNT) = If(CType(wT6_J0013, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT6_J0013)).ToString("000000000000")) '決定点数
                    JISYFDW(134, OUTCNT) = If(CType(wT6_J0014, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT6_J0014)).ToString("000000000000")) '決定金額
                    JISYFDW(135, OUTCNT) = If(CType(wT6_J0015, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT6_J0015)).ToString("000000000000")) '連合会負担金
                    JISYFDW(136, OUTCNT) = If(CType(wT6_J0016, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT6_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT6_J0016)).ToString("000000000000")) '社保負担金
                    JISYFDW(137, OUTCNT) = If(CType(wT6_J0017, Double) >= 0, "0" & Math.Abs(Decimal.Parse(CType(wT6_J0017 * 100000, String))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CType(wT6_J0017 * 100000, String))).ToString("000000000000")) '国保負担金
                    JISYFDW(138, OUTCNT) = If(CType(wT6_J0018, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT6_J0018)).ToString("000000000000")) '食事負担額
                    JISYFDW(139, OUTCNT) = If(CType(wT6_J0019, Double) >= 0, "0" & Math.Abs(Decimal.Parse(wT6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wT6_J0019)).ToString("000000000000")) '生活負担額

                Loop
            End If

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original error as
            ' InnerException; records already appended and increments of OUTCNT made before the
            ' failure stay in place.
            Throw New Exception("DJOY07011FZ05 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; the inner reader is closed before the outer one it
            ' was opened under.
            If jDAT IsNot Nothing Then jDAT.Dispose()
            If jIDO IsNot Nothing Then jIDO.Dispose()
        End Try

        ' Reached only when the Try block finishes without an exception, including the case where
        ' the outer query matched nothing.
        DJOY07011FZ05 = True

    End Function

End Class
