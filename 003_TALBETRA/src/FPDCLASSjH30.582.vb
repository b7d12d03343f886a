' Builds fixed-width report records from JISY08F21B and appends them to the JISYFDW array, one per
' matching summary row. DJOY07026F03 first selects the DIV=10 rows for a year range, a prefecture
' and, optionally, one insurer. For each of those rows it runs a second query that joins the six
' DIV 11 to 16 rows sharing the same year, prefecture and insurer. Values from both queries go
' into a string buffer, are formatted as padded text or signed 13-character amounts, and are
' written into one new column of JISYFDW, indexed by OUTCNT. JISYFDW and OUTCNT are not local to
' the method, so each call adds to whatever earlier calls left there.
Imports TALBETRA.ModJKN

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been written. Any failure is rethrown wrapped with
    ''' the method name, so a caller never receives False. g開始年度 and g終了年度 are compared as quoted
    ''' strings against NENDO. The prefecture and insurer numbers pass through Val, so "07" becomes
    ''' 7 and non-numeric text becomes 0.
    ''' </summary>
    Function DJOY07026F03(ByVal g開始年度 As String,
                          ByVal g終了年度 As String,
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                          ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rs1 walks the summary rows. rs2 is reused for each row's detail query; it is disposed
        ' before each reuse and again in Finally, so at most one detail reader is open at a time.
        Dim rs1 As Odbc.OdbcDataReader = Nothing
        Dim rs2 As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim sql2 As String = ""
        ' Columns are later read by their tb1_ aliases. J0001 is copied as text into a padded
        ' field, and J0011 to J0019 are formatted as signed amounts.
        sql = "Select "
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.J0001 As tb1_J0001"
        sql += ", tb1.J0011 As tb1_J0011"
        sql += ", tb1.J0012 As tb1_J0012"
        sql += ", tb1.J0013 As tb1_J0013"
        sql += ", tb1.J0014 As tb1_J0014"
        sql += ", tb1.J0015 As tb1_J0015"
        sql += ", tb1.J0016 As tb1_J0016"
        sql += ", tb1.J0017 As tb1_J0017"
        sql += ", tb1.J0018 As tb1_J0018"
        sql += ", tb1.J0019 As tb1_J0019"
        sql += ", tb1.NENDO  As tb1_NENDO "
        sql += ", tb1.TCD  As tb1_TCD "
        sql += ", tb1.HCD  As tb1_HCD "
        sql += " from JISY08F21B As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; any other value
        ' restricts the rows to that one HCD. Both branches keep only DIV=10 rows whose insurer
        ' exists in 保険者マスタ under the same prefecture, whose 報告マスタ entry has J_FPD=1, and whose HCD
        ' is none of 901 to 914, compared as quoted strings.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year strings are doubled so they stay inside the SQL literals;
            ' a'b becomes 'a''b'. When 報告マスタ has no row for the insurer, the subquery yields NULL,
            ' NULL=1 is not true, and the summary row is dropped.
            sql += " where " &
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                   "  and " &
                   "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString & " " &
                   " and " &
                   "  tb1.DIV=10 and " &
                   "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                   " and " &
                   "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                   " and " &
                   "  HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' HCD is inlined as the Val result, so an insurer number of 012 is compared as 12, and
            ' a non-numeric value gives HCD=0, which selects only rows with that code.
            sql += " where " &
                   " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                   "  and " &
                   "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString & "  " &
                   " and " &
                   "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString).ToString & "  " &
                   " and " &
                   "  tb1.DIV=10 and " &
                   "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                   " and " &
                   "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                   " and " &
                   "  HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' This is set before the query runs. Because the Catch rethrows, control reaches the True
        ' assignment at the end only when the whole loop finishes without error.
        DJOY07026F03 = False
        Try
            ' ExecuteSql2 returns the reader for the summary query. The loop below writes one
            ' JISYFDW record per row it yields.
            rs1 = dbj.ExecuteSql2(sql)
            ' With no matching rows, nothing is appended and OUTCNT keeps its previous value.
            If rs1.HasRows Then
                Do While rs1.Read
                    ' NENDO is read as a Date so it can be written back into the detail query as
                    ' yyyy/MM/dd. The "/" in a custom .NET date format is replaced by the current
                    ' culture's date separator.
                    Dim tmp1 As Date = rs1.Item("tb1_NENDO")
                    sql2 = ""
                    ' sql2 is rebuilt from scratch for each summary row. The six aliases t1 to t6
                    ' refer to the same table, and each contributes J0001 and J0011 to J0019 under
                    ' its own t1_ to t6_ prefix, ten columns per alias and sixty in all.
                    sql2 = sql2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    sql2 = sql2 & " FROM JISY08F21B As t1,JISY08F21B As t2,JISY08F21B As t3,JISY08F21B As t4,JISY08F21B As t5,JISY08F21B As t6"
                    ' All six aliases are tied to t1's year, prefecture and insurer, which come
                    ' from the current summary row. As this is an inner join, a missing row for
                    ' any one of the six DIV values produces no result row at all.
                    sql2 = sql2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND  t1.NENDO='" & tmp1.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs1.Item("tb1_TCD") & " AND t1.HCD=" & rs1.Item("tb1_HCD")
                    ' 01+10 to 06+10 evaluate to DIV 11 to 16, so t1 reads DIV 11 and t6 reads DIV
                    ' 16, beside the summary's DIV 10.
                    sql2 = sql2 & " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

                    ' Closes the previous row's detail reader before a new one is opened for this
                    ' row.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(sql2)
                    ' fldBuf(60) has 61 slots, 0 to 60, and slot 60 is never filled. Slot
                    ' (n-1)*10+c holds alias tn's column c, where c=0 is J0001 and c=1 to 9 are
                    ' J0011 to J0019; for example, t3_J0014 lands in 24.
                    Dim fldBuf(60) As String
                    ' Pre-fills amount slots with "0" so they parse as zero when a column is NULL
                    ' or no detail row is found. Slots ending in 0 (J0001 text) and in 7 (J0017)
                    ' are not in this list, so in those cases they stay Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        fldBuf(k) = "0"
                    Next
                    ' Only the first detail row is read; any further rows are ignored.
                    If rs2.HasRows AndAlso rs2.Read() Then
                        ' Each non-NULL column overwrites its pre-filled slot. The value is stored
                        ' as a string whatever its database type; t1 fills slots 0 to 9.
                        If Not IsDBNull(rs2.Item("t1_J0001")) Then fldBuf(0) = rs2.Item("t1_J0001")
                        If Not IsDBNull(rs2.Item("t1_J0011")) Then fldBuf(1) = rs2.Item("t1_J0011")
                        If Not IsDBNull(rs2.Item("t1_J0012")) Then fldBuf(2) = rs2.Item("t1_J0012")
                        If Not IsDBNull(rs2.Item("t1_J0013")) Then fldBuf(3) = rs2.Item("t1_J0013")
                        If Not IsDBNull(rs2.Item("t1_J0014")) Then fldBuf(4) = rs2.Item("t1_J0014")
                        If Not IsDBNull(rs2.Item("t1_J0015")) Then fldBuf(5) = rs2.Item("t1_J0015")
                        If Not IsDBNull(rs2.Item("t1_J0016")) Then fldBuf(6) = rs2.Item("t1_J0016")
                        If Not IsDBNull(rs2.Item("t1_J0017")) Then fldBuf(7) = rs2.Item("t1_J0017")
                        If Not IsDBNull(rs2.Item("t1_J0018")) Then fldBuf(8) = rs2.Item("t1_J0018")
                        If Not IsDBNull(rs2.Item("t1_J0019")) Then fldBuf(9) = rs2.Item("t1_J0019")
                        ' t2 (DIV 12) fills slots 10 to 19.
                        If Not IsDBNull(rs2.Item("t2_J0001")) Then fldBuf(10) = rs2.Item("t2_J0001")
                        If Not IsDBNull(rs2.Item("t2_J0011")) Then fldBuf(11) = rs2.Item("t2_J0011")
                        If Not IsDBNull(rs2.Item("t2_J0012")) Then fldBuf(12) = rs2.Item("t2_J0012")
                        If Not IsDBNull(rs2.Item("t2_J0013")) Then fldBuf(13) = rs2.Item("t2_J0013")
                        If Not IsDBNull(rs2.Item("t2_J0014")) Then fldBuf(14) = rs2.Item("t2_J0014")
                        If Not IsDBNull(rs2.Item("t2_J0015")) Then fldBuf(15) = rs2.Item("t2_J0015")
                        If Not IsDBNull(rs2.Item("t2_J0016")) Then fldBuf(16) = rs2.Item("t2_J0016")
                        If Not IsDBNull(rs2.Item("t2_J0017")) Then fldBuf(17) = rs2.Item("t2_J0017")
                        If Not IsDBNull(rs2.Item("t2_J0018")) Then fldBuf(18) = rs2.Item("t2_J0018")
                        If Not IsDBNull(rs2.Item("t2_J0019")) Then fldBuf(19) = rs2.Item("t2_J0019")
                        ' t3 (DIV 13) fills slots 20 to 29.
                        If Not IsDBNull(rs2.Item("t3_J0001")) Then fldBuf(20) = rs2.Item("t3_J0001")
                        If Not IsDBNull(rs2.Item("t3_J0011")) Then fldBuf(21) = rs2.Item("t3_J0011")
                        If Not IsDBNull(rs2.Item("t3_J0012")) Then fldBuf(22) = rs2.Item("t3_J0012")
                        If Not IsDBNull(rs2.Item("t3_J0013")) Then fldBuf(23) = rs2.Item("t3_J0013")
                        If Not IsDBNull(rs2.Item("t3_J0014")) Then fldBuf(24) = rs2.Item("t3_J0014")
                        If Not IsDBNull(rs2.Item("t3_J0015")) Then fldBuf(25) = rs2.Item("t3_J0015")
                        If Not IsDBNull(rs2.Item("t3_J0016")) Then fldBuf(26) = rs2.Item("t3_J0016")
                        If Not IsDBNull(rs2.Item("t3_J0017")) Then fldBuf(27) = rs2.Item("t3_J0017")
                        If Not IsDBNull(rs2.Item("t3_J0018")) Then fldBuf(28) = rs2.Item("t3_J0018")
                        If Not IsDBNull(rs2.Item("t3_J0019")) Then fldBuf(29) = rs2.Item("t3_J0019")
                        ' t4 (DIV 14) fills slots 30 to 39.
                        If Not IsDBNull(rs2.Item("t4_J0001")) Then fldBuf(30) = rs2.Item("t4_J0001")
                        If Not IsDBNull(rs2.Item("t4_J0011")) Then fldBuf(31) = rs2.Item("t4_J0011")
                        If Not IsDBNull(rs2.Item("t4_J0012")) Then fldBuf(32) = rs2.Item("t4_J0012")
                        If Not IsDBNull(rs2.Item("t4_J0013")) Then fldBuf(33) = rs2.Item("t4_J0013")
                        If Not IsDBNull(rs2.Item("t4_J0014")) Then fldBuf(34) = rs2.Item("t4_J0014")
                        If Not IsDBNull(rs2.Item("t4_J0015")) Then fldBuf(35) = rs2.Item("t4_J0015")
                        If Not IsDBNull(rs2.Item("t4_J0016")) Then fldBuf(36) = rs2.Item("t4_J0016")
                        If Not IsDBNull(rs2.Item("t4_J0017")) Then fldBuf(37) = rs2.Item("t4_J0017")
                        If Not IsDBNull(rs2.Item("t4_J0018")) Then fldBuf(38) = rs2.Item("t4_J0018")
                        If Not IsDBNull(rs2.Item("t4_J0019")) Then fldBuf(39) = rs2.Item("t4_J0019")
                        ' t5 (DIV 15) fills slots 40 to 49.
                        If Not IsDBNull(rs2.Item("t5_J0001")) Then fldBuf(40) = rs2.Item("t5_J0001")
                        If Not IsDBNull(rs2.Item("t5_J0011")) Then fldBuf(41) = rs2.Item("t5_J0011")
                        If Not IsDBNull(rs2.Item("t5_J0012")) Then fldBuf(42) = rs2.Item("t5_J0012")
                        If Not IsDBNull(rs2.Item("t5_J0013")) Then fldBuf(43) = rs2.Item("t5_J0013")
                        If Not IsDBNull(rs2.Item("t5_J0014")) Then fldBuf(44) = rs2.Item("t5_J0014")
                        If Not IsDBNull(rs2.Item("t5_J0015")) Then fldBuf(45) = rs2.Item("t5_J0015")
                        If Not IsDBNull(rs2.Item("t5_J0016")) Then fldBuf(46) = rs2.Item("t5_J0016")
                        If Not IsDBNull(rs2.Item("t5_J0017")) Then fldBuf(47) = rs2.Item("t5_J0017")
                        If Not IsDBNull(rs2.Item("t5_J0018")) Then fldBuf(48) = rs2.Item("t5_J0018")
                        If Not IsDBNull(rs2.Item("t5_J0019")) Then fldBuf(49) = rs2.Item("t5_J0019")
                        ' t6 (DIV 16) fills slots 50 to 59.
                        If Not IsDBNull(rs2.Item("t6_J0001")) Then fldBuf(50) = rs2.Item("t6_J0001")
                        If Not IsDBNull(rs2.Item("t6_J0011")) Then fldBuf(51) = rs2.Item("t6_J0011")
                        If Not IsDBNull(rs2.Item("t6_J0012")) Then fldBuf(52) = rs2.Item("t6_J0012")
                        If Not IsDBNull(rs2.Item("t6_J0013")) Then fldBuf(53) = rs2.Item("t6_J0013")
                        If Not IsDBNull(rs2.Item("t6_J0014")) Then fldBuf(54) = rs2.Item("t6_J0014")
                        If Not IsDBNull(rs2.Item("t6_J0015")) Then fldBuf(55) = rs2.Item("t6_J0015")
                        If Not IsDBNull(rs2.Item("t6_J0016")) Then fldBuf(56) = rs2.Item("t6_J0016")
                        If Not IsDBNull(rs2.Item("t6_J0017")) Then fldBuf(57) = rs2.Item("t6_J0017")
                        If Not IsDBNull(rs2.Item("t6_J0018")) Then fldBuf(58) = rs2.Item("t6_J0018")
                        If Not IsDBNull(rs2.Item("t6_J0019")) Then fldBuf(59) = rs2.Item("t6_J0019")
                    End If
                    ' The work variables regroup the buffer by column rather than by alias, with
                    ' each run of six taking one column from t1 through t6. work00001112 + 6c +
                    ' (n-1) holds alias tn's column c; for example, work00001130 = 1112 + 6*3 + 0
                    ' is t1's J0013, fldBuf(3). This first run holds the six J0001 texts.
                    Dim work00001112 As String = fldBuf(0)
                    Dim work00001113 As String = fldBuf(10)
                    Dim work00001114 As String = fldBuf(20)
                    Dim work00001115 As String = fldBuf(30)
                    Dim work00001116 As String = fldBuf(40)
                    Dim work00001117 As String = fldBuf(50)
                    ' From here, each run of six is one amount column across t1 to t6, starting
                    ' with J0011.
                    Dim work00001118 As String = fldBuf(1)
                    Dim work00001119 As String = fldBuf(11)
                    Dim work00001120 As String = fldBuf(21)
                    Dim work00001121 As String = fldBuf(31)
                    Dim work00001122 As String = fldBuf(41)
                    Dim work00001123 As String = fldBuf(51)
                    Dim work00001124 As String = fldBuf(2)
                    Dim work00001125 As String = fldBuf(12)
                    Dim work00001126 As String = fldBuf(22)
                    Dim work00001127 As String = fldBuf(32)
                    Dim work00001128 As String = fldBuf(42)
                    Dim work00001129 As String = fldBuf(52)
                    Dim work00001130 As String = fldBuf(3)
                    Dim work00001131 As String = fldBuf(13)
                    Dim work00001132 As String = fldBuf(23)
                    Dim work00001133 As String = fldBuf(33)
                    Dim work00001134 As String = fldBuf(43)
                    Dim work00001135 As String = fldBuf(53)
                    Dim work00001136 As String = fldBuf(4)
                    Dim work00001137 As String = fldBuf(14)
                    Dim work00001138 As String = fldBuf(24)
                    Dim work00001139 As String = fldBuf(34)
                    Dim work00001140 As String = fldBuf(44)
                    Dim work00001141 As String = fldBuf(54)
                    Dim work00001142 As String = fldBuf(5)
                    Dim work00001143 As String = fldBuf(15)
                    Dim work00001144 As String = fldBuf(25)
                    Dim work00001145 As String = fldBuf(35)
                    Dim work00001146 As String = fldBuf(45)
                    Dim work00001147 As String = fldBuf(55)
                    Dim work00001148 As String = fldBuf(6)
                    Dim work00001149 As String = fldBuf(16)
                    Dim work00001150 As String = fldBuf(26)
                    Dim work00001151 As String = fldBuf(36)
                    Dim work00001152 As String = fldBuf(46)
                    Dim work00001153 As String = fldBuf(56)
                    ' This run holds J0017 from slots 7 to 57, the column later multiplied by
                    ' 100000 and the one not pre-filled with "0".
                    Dim work00001154 As String = fldBuf(7)
                    Dim work00001155 As String = fldBuf(17)
                    Dim work00001156 As String = fldBuf(27)
                    Dim work00001157 As String = fldBuf(37)
                    Dim work00001158 As String = fldBuf(47)
                    Dim work00001159 As String = fldBuf(57)
                    Dim work00001160 As String = fldBuf(8)
                    Dim work00001161 As String = fldBuf(18)
                    Dim work00001162 As String = fldBuf(28)
                    Dim work00001163 As String = fldBuf(38)
                    Dim work00001164 As String = fldBuf(48)
                    Dim work00001165 As String = fldBuf(58)
                    Dim work00001166 As String = fldBuf(9)
                    Dim work00001167 As String = fldBuf(19)
                    Dim work00001168 As String = fldBuf(29)
                    Dim work00001169 As String = fldBuf(39)
                    Dim work00001170 As String = fldBuf(49)
                    Dim work00001171 As String = fldBuf(59)
                    ' OUTCNT is advanced before the resize, so this record goes into the column
                    ' one past the previous count.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, which is why records are
                    ' indexed by the second subscript while the first stays at 201 fields, 0 to
                    ' 200. Each pass copies the whole array into the enlarged one.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed again from the reader value and cut to two year digits, so a
                    ' NENDO in year 2023 gives 23.
                    JISYFDW(0, OUTCNT) = Date.Parse(rs1.Item("tb1_NENDO")).ToString("yy")               '作成年度
                    ' Val followed by "00" zero-pads the code, so TCD 7 becomes "07". The next
                    ' line pads HCD to three digits, turning 12 into "012".
                    JISYFDW(1, OUTCNT) = Val(rs1.Item("tb1_TCD")).ToString("00")                        '都道府県コード
                    JISYFDW(2, OUTCNT) = Val(rs1.Item("tb1_HCD")).ToString("000")                       '保険者コード
                    JISYFDW(3, OUTCNT) = "03"                                                           '書類コード
                    ' This uses the day the method runs, not the data year, written as two-digit
                    ' year, month and day: six characters.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                  '作成月日
                    ' The condition passed to Refer2 filters on HCD and TCD. Val turns a non-numeric
                    ' result into 0, and format "0" always writes at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs1.Item("tb1_HCD") & " and TCD=" & rs1.Item("tb1_TCD"))).ToString("0") '地区コード
                    ' Fields 7 to 46, 54 to 76 and 140 to 200 are not assigned by this method and
                    ' keep whatever value ReDim gave the new column.
                    JISYFDW(6, OUTCNT) = Space(84)                                                      '空白
                    ' Field 47 is the summary row's J0001, right-padded with spaces until LenB
                    ' reaches 10; a LenB of 6 adds four spaces. A value whose LenB is 10 or more
                    ' is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = CStr(If(LenB(rs1.Item("tb1_J0001")) < 10, rs1.Item("tb1_J0001") & Space(10 - LenB(rs1.Item("tb1_J0001"))), rs1.Item("tb1_J0001")))
                    ' Each amount is written as a sign character followed by the absolute value
                    ' padded to 12 digits, 13 characters in all. 1234 gives "0000000001234" and
                    ' -1234 gives "-000000001234". The custom format rounds any fraction to a
                    ' whole number, and a value with more than 12 digits widens the field. Fields
                    ' 77 to 85 take J0011 to J0019 of the DIV 10 row.
                    JISYFDW(77, OUTCNT) = If(rs1.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs1.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs1.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs1.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs1.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rs1.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as digits: 0.12345 becomes 12345 and is written as "0000000012345".
                    JISYFDW(83, OUTCNT) = If(rs1.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs1.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rs1.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs1.Item("tb1_J0019"))).ToString("000000000000"))
                    ' Field 48 is t1's (DIV 11) J0001, padded like field 47. Fields 86 to 94 then
                    ' take its nine amounts in the order J0011 to J0019.
                    JISYFDW(48, OUTCNT) = If(LenB(work00001112) < 10, work00001112 & Space(10 - LenB(work00001112)), work00001112)
                    ' A NULL in a detail row leaves its fldBuf amount slot at "0", written as zero.
                    ' The same happens to every slot when the detail query returns no row.
                    JISYFDW(86, OUTCNT) = If(work00001118 >= 0, "0" & Math.Abs(Decimal.Parse(work00001118)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001118)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(work00001124 >= 0, "0" & Math.Abs(Decimal.Parse(work00001124)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001124)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(work00001130 >= 0, "0" & Math.Abs(Decimal.Parse(work00001130)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001130)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(work00001136 >= 0, "0" & Math.Abs(Decimal.Parse(work00001136)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001136)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(work00001142 >= 0, "0" & Math.Abs(Decimal.Parse(work00001142)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001142)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(work00001148 >= 0, "0" & Math.Abs(Decimal.Parse(work00001148)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001148)).ToString("000000000000"))
                    ' work00001154 is t1's J0017, scaled by 100000 just as field 83 is.
                    JISYFDW(92, OUTCNT) = If(work00001154 >= 0, "0" & Math.Abs(Decimal.Parse(work00001154 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001154 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(work00001160 >= 0, "0" & Math.Abs(Decimal.Parse(work00001160)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001160)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(work00001166 >= 0, "0" & Math.Abs(Decimal.Parse(work00001166)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001166)).ToString("000000000000"))
                    ' Each following block repeats the same layout for the next alias: a padded
                    ' J0001 at fields 49 to 53 and nine amounts starting at 95, 104, 113, 122 and
                    ' 131. Alias tn's amounts therefore begin at 86 + 9(n-1), and its text sits at
                    ' 47 + n. This block is t2 (DIV 12).
                    JISYFDW(49, OUTCNT) = If(LenB(work00001113) < 10, work00001113 & Space(10 - LenB(work00001113)), work00001113)
                    JISYFDW(95, OUTCNT) = If(work00001119 >= 0, "0" & Math.Abs(Decimal.Parse(work00001119)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001119)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(work00001125 >= 0, "0" & Math.Abs(Decimal.Parse(work00001125)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001125)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(work00001131 >= 0, "0" & Math.Abs(Decimal.Parse(work00001131)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001131)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(work00001137 >= 0, "0" & Math.Abs(Decimal.Parse(work00001137)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001137)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(work00001143 >= 0, "0" & Math.Abs(Decimal.Parse(work00001143)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001143)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(work00001149 >= 0, "0" & Math.Abs(Decimal.Parse(work00001149)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001149)).ToString("000000000000"))
                    ' t2's J0017 is scaled by 100000 into field 101, the seventh of its nine
                    ' amounts.
                    JISYFDW(101, OUTCNT) = If(work00001155 >= 0, "0" & Math.Abs(Decimal.Parse(work00001155 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001155 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(work00001161 >= 0, "0" & Math.Abs(Decimal.Parse(work00001161)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001161)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(work00001167 >= 0, "0" & Math.Abs(Decimal.Parse(work00001167)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001167)).ToString("000000000000"))
                    ' t3 (DIV 13) has its text at field 50 and its amounts at 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(work00001114) < 10, work00001114 & Space(10 - LenB(work00001114)), work00001114)
                    JISYFDW(104, OUTCNT) = If(work00001120 >= 0, "0" & Math.Abs(Decimal.Parse(work00001120)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001120)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(work00001126 >= 0, "0" & Math.Abs(Decimal.Parse(work00001126)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001126)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(work00001132 >= 0, "0" & Math.Abs(Decimal.Parse(work00001132)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001132)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(work00001138 >= 0, "0" & Math.Abs(Decimal.Parse(work00001138)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001138)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(work00001144 >= 0, "0" & Math.Abs(Decimal.Parse(work00001144)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001144)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(work00001150 >= 0, "0" & Math.Abs(Decimal.Parse(work00001150)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001150)).ToString("000000000000"))
                    ' t3's J0017 is scaled by 100000 into field 110.
                    JISYFDW(110, OUTCNT) = If(work00001156 >= 0, "0" & Math.Abs(Decimal.Parse(work00001156 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001156 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(work00001162 >= 0, "0" & Math.Abs(Decimal.Parse(work00001162)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001162)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(work00001168 >= 0, "0" & Math.Abs(Decimal.Parse(work00001168)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001168)).ToString("000000000000"))
                    ' t4 (DIV 14) has its text at field 51 and its amounts at 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(work00001115) < 10, work00001115 & Space(10 - LenB(work00001115)), work00001115)
                    JISYFDW(113, OUTCNT) = If(work00001121 >= 0, "0" & Math.Abs(Decimal.Parse(work00001121)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001121)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(work00001127 >= 0, "0" & Math.Abs(Decimal.Parse(work00001127)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001127)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(work00001133 >= 0, "0" & Math.Abs(Decimal.Parse(work00001133)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001133)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(work00001139 >= 0, "0" & Math.Abs(Decimal.Parse(work00001139)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001139)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(work00001145 >= 0, "0" & Math.Abs(Decimal.Parse(work00001145)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001145)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(work00001151 >= 0, "0" & Math.Abs(Decimal.Parse(work00001151)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001151)).ToString("000000000000"))
                    ' t4's J0017 is scaled by 100000 into field 119.
                    JISYFDW(119, OUTCNT) = If(work00001157 >= 0, "0" & Math.Abs(Decimal.Parse(work00001157 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001157 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(work00001163 >= 0, "0" & Math.Abs(Decimal.Parse(work00001163)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001163)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(work00001169 >= 0, "0" & Math.Abs(Decimal.Parse(work00001169)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001169)).ToString("000000000000"))
                    ' t5 (DIV 15) has its text at field 52 and its amounts at 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(work00001116) < 10, work00001116 & Space(10 - LenB(work00001116)), work00001116)
                    JISYFDW(122, OUTCNT) = If(work00001122 >= 0, "0" & Math.Abs(Decimal.Parse(work00001122)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001122)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(work00001128 >= 0, "0" & Math.Abs(Decimal.Parse(work00001128)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001128)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(work00001134 >= 0, "0" & Math.Abs(Decimal.Parse(work00001134)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001134)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(work00001140 >= 0, "0" & Math.Abs(Decimal.Parse(work00001140)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001140)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(work00001146 >= 0, "0" & Math.Abs(Decimal.Parse(work00001146)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001146)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(work00001152 >= 0, "0" & Math.Abs(Decimal.Parse(work00001152)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001152)).ToString("000000000000"))
                    ' t5's J0017 is scaled by 100000 into field 128.
                    JISYFDW(128, OUTCNT) = If(work00001158 >= 0, "0" & Math.Abs(Decimal.Parse(work00001158 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001158 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(work00001164 >= 0, "0" & Math.Abs(Decimal.Parse(work00001164)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001164)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(work00001170 >= 0, "0" & Math.Abs(Decimal.Parse(work00001170)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001170)).ToString("000000000000"))
                    ' t6 (DIV 16) has its text at field 53 and its amounts at 131 to 139, the last
                    ' field this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(work00001117) < 10, work00001117 & Space(10 - LenB(work00001117)), work00001117)
                    JISYFDW(131, OUTCNT) = If(work00001123 >= 0, "0" & Math.Abs(Decimal.Parse(work00001123)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001123)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(work00001129 >= 0, "0" & Math.Abs(Decimal.Parse(work00001129)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001129)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(work00001135 >= 0, "0" & Math.Abs(Decimal.Parse(work00001135)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001135)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(work00001141 >= 0, "0" & Math.Abs(Decimal.Parse(work00001141)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001141)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(work00001147 >= 0, "0" & Math.Abs(Decimal.Parse(work00001147)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001147)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(work00001153 >= 0, "0" & Math.Abs(Decimal.Parse(work00001153)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001153)).ToString("000000000000"))
                    ' t6's J0017 is scaled by 100000 into field 137.
                    JISYFDW(137, OUTCNT) = If(work00001159 >= 0, "0" & Math.Abs(Decimal.Parse(work00001159 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001159 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(work00001165 >= 0, "0" & Math.Abs(Decimal.Parse(work00001165)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001165)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(work00001171 >= 0, "0" & Math.Abs(Decimal.Parse(work00001171)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(work00001171)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' Wraps any failure with the method name and keeps the original as InnerException.
            ' Records appended before the failure stay in JISYFDW, and OUTCNT stays advanced past
            ' them.
            Throw New Exception("DJOY07026F03 " & ex.Message, ex)
        Finally
            ' Disposes the detail reader before the summary reader, whether the loop finished or
            ' threw.
            If rs2 IsNot Nothing Then rs2.Dispose()
            If rs1 IsNot Nothing Then rs1.Dispose()
        End Try
        ' Reached only when the Try block completes, including when no summary row matched and
        ' nothing was appended.
        DJOY07026F03 = True
    End Function

End Class
