' Copies per-slot values from JISY08F121 into the matching slot columns of JISYFINP1, for the
' NENDO and TCD held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J07011FS5 first builds one SELECT that
' inner-joins the two tables on NENDO, TCD and HCD and keeps only tb2 rows whose DIV is 1 to 15.
' It then walks the result through an OdbcDataReader and builds one UPDATE per joined row. Every
' column name in that UPDATE ends in the two-digit DIV, so DIV picks which of the fifteen slots of
' the tb1 row is overwritten. Empty numeric values are rewritten to NULL before each UPDATE runs,
' and any failure is rethrown with the method name in front.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
    ''' <summary>
    '''事業所台帳データの項番が更新されない問題対応で作成追加
    ''' </summary>
    Public Function J07011FS5() As Boolean
        ' cn starts as Nothing so the Finally block can tell whether a reader was ever assigned.
        ' If building the query text or obtaining the reader fails first, there is nothing to
        ' dispose.
        Dim cn As System.Data.Odbc.OdbcDataReader = Nothing
        ' The result stays False until the whole loop has finished. Because the Catch block always
        ' throws, a caller sees either True or an exception, never a returned False.
        J07011FS5 = False
        ' WORK collects the SELECT text. Every selected column carries a tb1_ or tb2_ alias, and
        ' the loop below reads fields only through those aliases. A column renamed here must
        ' therefore be renamed in the matching cn(...) lookup as well, or the lookup fails at run
        ' time.
        Dim WORK As String = "select "
        ' NENDO, TCD and HCD from tb1 form the key that the later UPDATE uses to find the row to
        ' overwrite. They are read from tb1, and the join guarantees they equal the tb2 values.
        WORK &= " tb1.NENDO as tb1_NENDO"
        WORK &= ",tb1.TCD as tb1_TCD"
        WORK &= ",tb1.HCD as tb1_HCD"
        ' The tb1 slot columns follow one pattern: J10, then a group digit 0 to 9, then a
        ' two-digit slot number 01 to 15. For example, J101203 is group 2, slot 3. The J101001 to
        ' J101015 group is the one written as quoted text below.
        WORK &= ",tb1.J101001 as tb1_J101001"
        WORK &= ",tb1.J101002 as tb1_J101002"
        WORK &= ",tb1.J101003 as tb1_J101003"
        WORK &= ",tb1.J101004 as tb1_J101004"
        WORK &= ",tb1.J101005 as tb1_J101005"
        WORK &= ",tb1.J101006 as tb1_J101006"
        WORK &= ",tb1.J101007 as tb1_J101007"
        WORK &= ",tb1.J101008 as tb1_J101008"
        WORK &= ",tb1.J101009 as tb1_J101009"
        WORK &= ",tb1.J101010 as tb1_J101010"
        WORK &= ",tb1.J101011 as tb1_J101011"
        WORK &= ",tb1.J101012 as tb1_J101012"
        WORK &= ",tb1.J101013 as tb1_J101013"
        WORK &= ",tb1.J101014 as tb1_J101014"
        WORK &= ",tb1.J101015 as tb1_J101015"
        ' Group 1 (J1011xx) begins here with the same fifteen slot suffixes. This pattern repeats
        ' through group 9 (J1019xx).
        WORK &= ",tb1.J101101 as tb1_J101101"
        WORK &= ",tb1.J101102 as tb1_J101102"
        WORK &= ",tb1.J101103 as tb1_J101103"
        WORK &= ",tb1.J101104 as tb1_J101104"
        WORK &= ",tb1.J101105 as tb1_J101105"
        WORK &= ",tb1.J101106 as tb1_J101106"
        WORK &= ",tb1.J101107 as tb1_J101107"
        WORK &= ",tb1.J101108 as tb1_J101108"
        WORK &= ",tb1.J101109 as tb1_J101109"
        WORK &= ",tb1.J101110 as tb1_J101110"
        WORK &= ",tb1.J101111 as tb1_J101111"
        WORK &= ",tb1.J101112 as tb1_J101112"
        WORK &= ",tb1.J101113 as tb1_J101113"
        WORK &= ",tb1.J101114 as tb1_J101114"
        WORK &= ",tb1.J101115 as tb1_J101115"
        WORK &= ",tb1.J101201 as tb1_J101201"
        WORK &= ",tb1.J101202 as tb1_J101202"
        WORK &= ",tb1.J101203 as tb1_J101203"
        WORK &= ",tb1.J101204 as tb1_J101204"
        WORK &= ",tb1.J101205 as tb1_J101205"
        WORK &= ",tb1.J101206 as tb1_J101206"
        WORK &= ",tb1.J101207 as tb1_J101207"
        WORK &= ",tb1.J101208 as tb1_J101208"
        WORK &= ",tb1.J101209 as tb1_J101209"
        WORK &= ",tb1.J101210 as tb1_J101210"
        WORK &= ",tb1.J101211 as tb1_J101211"
        WORK &= ",tb1.J101212 as tb1_J101212"
        WORK &= ",tb1.J101213 as tb1_J101213"
        WORK &= ",tb1.J101214 as tb1_J101214"
        WORK &= ",tb1.J101215 as tb1_J101215"
        WORK &= ",tb1.J101301 as tb1_J101301"
        WORK &= ",tb1.J101302 as tb1_J101302"
        WORK &= ",tb1.J101303 as tb1_J101303"
        WORK &= ",tb1.J101304 as tb1_J101304"
        WORK &= ",tb1.J101305 as tb1_J101305"
        WORK &= ",tb1.J101306 as tb1_J101306"
        WORK &= ",tb1.J101307 as tb1_J101307"
        WORK &= ",tb1.J101308 as tb1_J101308"
        WORK &= ",tb1.J101309 as tb1_J101309"
        WORK &= ",tb1.J101310 as tb1_J101310"
        WORK &= ",tb1.J101311 as tb1_J101311"
        WORK &= ",tb1.J101312 as tb1_J101312"
        WORK &= ",tb1.J101313 as tb1_J101313"
        WORK &= ",tb1.J101314 as tb1_J101314"
        WORK &= ",tb1.J101315 as tb1_J101315"
        WORK &= ",tb1.J101401 as tb1_J101401"
        WORK &= ",tb1.J101402 as tb1_J101402"
        WORK &= ",tb1.J101403 as tb1_J101403"
        WORK &= ",tb1.J101404 as tb1_J101404"
        WORK &= ",tb1.J101405 as tb1_J101405"
        WORK &= ",tb1.J101406 as tb1_J101406"
        WORK &= ",tb1.J101407 as tb1_J101407"
        WORK &= ",tb1.J101408 as tb1_J101408"
        WORK &= ",tb1.J101409 as tb1_J101409"
        WORK &= ",tb1.J101410 as tb1_J101410"
        WORK &= ",tb1.J101411 as tb1_J101411"
        WORK &= ",tb1.J101412 as tb1_J101412"
        WORK &= ",tb1.J101413 as tb1_J101413"
        WORK &= ",tb1.J101414 as tb1_J101414"
        WORK &= ",tb1.J101415 as tb1_J101415"
        WORK &= ",tb1.J101501 as tb1_J101501"
        WORK &= ",tb1.J101502 as tb1_J101502"
        WORK &= ",tb1.J101503 as tb1_J101503"
        WORK &= ",tb1.J101504 as tb1_J101504"
        WORK &= ",tb1.J101505 as tb1_J101505"
        WORK &= ",tb1.J101506 as tb1_J101506"
        WORK &= ",tb1.J101507 as tb1_J101507"
        WORK &= ",tb1.J101508 as tb1_J101508"
        WORK &= ",tb1.J101509 as tb1_J101509"
        WORK &= ",tb1.J101510 as tb1_J101510"
        WORK &= ",tb1.J101511 as tb1_J101511"
        WORK &= ",tb1.J101512 as tb1_J101512"
        WORK &= ",tb1.J101513 as tb1_J101513"
        WORK &= ",tb1.J101514 as tb1_J101514"
        WORK &= ",tb1.J101515 as tb1_J101515"
        WORK &= ",tb1.J101601 as tb1_J101601"
        WORK &= ",tb1.J101602 as tb1_J101602"
        WORK &= ",tb1.J101603 as tb1_J101603"
        WORK &= ",tb1.J101604 as tb1_J101604"
        WORK &= ",tb1.J101605 as tb1_J101605"
        WORK &= ",tb1.J101606 as tb1_J101606"
        WORK &= ",tb1.J101607 as tb1_J101607"
        WORK &= ",tb1.J101608 as tb1_J101608"
        WORK &= ",tb1.J101609 as tb1_J101609"
        WORK &= ",tb1.J101610 as tb1_J101610"
        WORK &= ",tb1.J101611 as tb1_J101611"
        WORK &= ",tb1.J101612 as tb1_J101612"
        WORK &= ",tb1.J101613 as tb1_J101613"
        WORK &= ",tb1.J101614 as tb1_J101614"
        WORK &= ",tb1.J101615 as tb1_J101615"
        WORK &= ",tb1.J101701 as tb1_J101701"
        WORK &= ",tb1.J101702 as tb1_J101702"
        WORK &= ",tb1.J101703 as tb1_J101703"
        WORK &= ",tb1.J101704 as tb1_J101704"
        WORK &= ",tb1.J101705 as tb1_J101705"
        WORK &= ",tb1.J101706 as tb1_J101706"
        WORK &= ",tb1.J101707 as tb1_J101707"
        WORK &= ",tb1.J101708 as tb1_J101708"
        WORK &= ",tb1.J101709 as tb1_J101709"
        WORK &= ",tb1.J101710 as tb1_J101710"
        WORK &= ",tb1.J101711 as tb1_J101711"
        WORK &= ",tb1.J101712 as tb1_J101712"
        WORK &= ",tb1.J101713 as tb1_J101713"
        WORK &= ",tb1.J101714 as tb1_J101714"
        WORK &= ",tb1.J101715 as tb1_J101715"
        WORK &= ",tb1.J101801 as tb1_J101801"
        WORK &= ",tb1.J101802 as tb1_J101802"
        WORK &= ",tb1.J101803 as tb1_J101803"
        WORK &= ",tb1.J101804 as tb1_J101804"
        WORK &= ",tb1.J101805 as tb1_J101805"
        WORK &= ",tb1.J101806 as tb1_J101806"
        WORK &= ",tb1.J101807 as tb1_J101807"
        WORK &= ",tb1.J101808 as tb1_J101808"
        WORK &= ",tb1.J101809 as tb1_J101809"
        WORK &= ",tb1.J101810 as tb1_J101810"
        WORK &= ",tb1.J101811 as tb1_J101811"
        WORK &= ",tb1.J101812 as tb1_J101812"
        WORK &= ",tb1.J101813 as tb1_J101813"
        WORK &= ",tb1.J101814 as tb1_J101814"
        WORK &= ",tb1.J101815 as tb1_J101815"
        WORK &= ",tb1.J101901 as tb1_J101901"
        WORK &= ",tb1.J101902 as tb1_J101902"
        WORK &= ",tb1.J101903 as tb1_J101903"
        WORK &= ",tb1.J101904 as tb1_J101904"
        WORK &= ",tb1.J101905 as tb1_J101905"
        WORK &= ",tb1.J101906 as tb1_J101906"
        WORK &= ",tb1.J101907 as tb1_J101907"
        WORK &= ",tb1.J101908 as tb1_J101908"
        WORK &= ",tb1.J101909 as tb1_J101909"
        WORK &= ",tb1.J101910 as tb1_J101910"
        WORK &= ",tb1.J101911 as tb1_J101911"
        WORK &= ",tb1.J101912 as tb1_J101912"
        WORK &= ",tb1.J101913 as tb1_J101913"
        WORK &= ",tb1.J101914 as tb1_J101914"
        WORK &= ",tb1.J101915 as tb1_J101915"
        ' The J1161 columns form one more group of fifteen slots that uses the same two-digit slot
        ' suffix as the J10 groups.
        WORK &= ",tb1.J116101 as tb1_J116101"
        WORK &= ",tb1.J116102 as tb1_J116102"
        WORK &= ",tb1.J116103 as tb1_J116103"
        WORK &= ",tb1.J116104 as tb1_J116104"
        WORK &= ",tb1.J116105 as tb1_J116105"
        WORK &= ",tb1.J116106 as tb1_J116106"
        WORK &= ",tb1.J116107 as tb1_J116107"
        WORK &= ",tb1.J116108 as tb1_J116108"
        WORK &= ",tb1.J116109 as tb1_J116109"
        WORK &= ",tb1.J116110 as tb1_J116110"
        WORK &= ",tb1.J116111 as tb1_J116111"
        WORK &= ",tb1.J116112 as tb1_J116112"
        WORK &= ",tb1.J116113 as tb1_J116113"
        WORK &= ",tb1.J116114 as tb1_J116114"
        WORK &= ",tb1.J116115 as tb1_J116115"
        ' DIV from tb2 selects the slot. A tb2 row with DIV 4 feeds only the tb1 columns whose
        ' names end in 04, leaving the other fourteen slots of that tb1 row as they were.
        WORK &= ",tb2.DIV as tb2_DIV"
        ' J0010 through J0019 are the source values for the tb1 groups J1010xx through J1019xx, in
        ' that order. J0161 feeds J1161xx. One tb2 row therefore supplies one value per group, all
        ' for its own slot.
        WORK &= ",tb2.J0010 as tb2_J0010"
        WORK &= ",tb2.J0011 as tb2_J0011"
        WORK &= ",tb2.J0012 as tb2_J0012"
        WORK &= ",tb2.J0013 as tb2_J0013"
        WORK &= ",tb2.J0014 as tb2_J0014"
        WORK &= ",tb2.J0015 as tb2_J0015"
        WORK &= ",tb2.J0016 as tb2_J0016"
        WORK &= ",tb2.J0017 as tb2_J0017"
        WORK &= ",tb2.J0018 as tb2_J0018"
        WORK &= ",tb2.J0019 as tb2_J0019"
        ' J0161 is the last source column and is paired with the J1161 group, which is also the
        ' last assignment in every UPDATE built below.
        WORK &= ",tb2.J0161 as tb2_J0161"
        ' tb1 is both where the key comes from and the table the loop rewrites. When tb2 has
        ' several rows for one key with different DIV values, the join yields one result row for
        ' each, and all of them point at the same tb1 row.
        WORK &= " from JISYFINP1 as tb1"
        ' The inner join drops tb1 rows that have no tb2 partner, so their slot columns are left
        ' unchanged. A tb2 row with no tb1 partner produces no UPDATE at all.
        WORK &= " inner join JISY08F121 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Restricting DIV to 1 through 15 matches the fifteen slot columns per group. Rows with a
        ' DIV outside that range, or a NULL DIV, never reach the loop, whose If chains have no
        ' branch for them.
        WORK &= " where tb2.DIV between 1 and 15"
        ' gﾈﾝﾄﾞ is inserted inside quotes as text, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted bare, so its
        ' ToString must read as a number. Ordering by DIV runs the UPDATEs for one tb1 row from
        ' slot 1 upward. If two tb2 rows shared a key and a DIV, both would write the same slot,
        ' and whichever was read last would win.
        WORK += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        ' Everything that touches the database sits in one Try. An error in the SELECT, in reading
        ' a field, or in any UPDATE therefore lands in the same Catch and stops the remaining
        ' rows.
        Try

            ' cn receives the joined rows as an OdbcDataReader. The loop below reads it one row at
            ' a time while passing each UPDATE text to db.ExecuteSql.
            cn = db.ExecuteSql2(WORK, -1)

            ' With no matching rows, nothing is updated and the method still returns True.
            If cn.HasRows Then
                ' Each Read moves to the next joined row. All the cn("tb2_DIV") comparisons and
                ' value lookups inside the loop read from that current row.
                Do While cn.Read()
                    ' A fresh UpdSql is built for every row, so no assignment from one slot
                    ' carries over into the next statement.
                    Dim UpdSql As String = "UPDATE JISYFINP1 SET "
                    ' NENDO is set to its own value so that the SET list starts with a plain
                    ' assignment. Every following assignment can then begin with a comma,
                    ' whichever slot branch fires.
                    UpdSql += " NENDO =  " & "'" + cn("tb1_NENDO") + "'"
                    ' Each block of fifteen If statements compares DIV with 1 to 15 and appends
                    ' the column carrying that two-digit suffix. For an integral DIV in range,
                    ' exactly one branch per block runs. With DIV 3, this first block appends
                    ' ",J101003 =  " followed by the quoted value.
                    If cn("tb2_DIV") = 1 Then
                        ' J101001 to J101015 are the only columns written as text. The value is
                        ' wrapped in single quotes with each quote doubled, so ab'c becomes
                        ' 'ab''c'. A NULL source renders as '' here, which is an empty string
                        ' rather than NULL.
                        UpdSql += ",J101001 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101002 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101003 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101004 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101005 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101006 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101007 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101008 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101009 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101010 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101011 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101012 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101013 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101014 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If cn("tb2_DIV") = 15 Then
                        ' DIV 15 is the highest slot. The where clause keeps every other value
                        ' out, so one of these fifteen branches always adds the text assignment.
                        UpdSql += ",J101015 =  " & "'" + cn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' nullPos marks where the quoted text assignment ends and the unquoted numeric
                    ' assignments begin. The NULL rewrite further down only touches text from this
                    ' position on. As a result, a quoted value that happens to contain "=  ," is
                    ' never altered, and the empty '' of the text column is kept as is.
                    Dim nullPos As Integer = UpdSql.Length
                    ' From here on, values are appended without quotes, so their ToString must
                    ' read as SQL numeric literals. With DIV 7 and J0011 = 12, this block adds
                    ' ",J101107 =  12". A NULL source leaves the assignment ending in "=  ", which
                    ' the rewrite after the last block turns into NULL.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101101 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101102 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101103 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101104 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101105 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101106 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101107 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101108 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101109 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101110 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101111 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101112 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101113 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101114 =  " & cn("tb2_J0011").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101115 =  " & cn("tb2_J0011").ToString
                    End If
                    ' Group 2: J0012 goes to J1012xx for the same slot, using the same DIV rule
                    ' and the same two-space "=  " spacing that the NULL rewrite relies on.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101201 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101202 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101203 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101204 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101205 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101206 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101207 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101208 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101209 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101210 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101211 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101212 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101213 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101214 =  " & cn("tb2_J0012").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101215 =  " & cn("tb2_J0012").ToString
                    End If
                    ' Group 3: J0013 goes to J1013xx. A slot-7 row adds ",J101307 =  " followed by
                    ' J0013's text.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101301 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101302 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101303 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101304 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101305 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101306 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101307 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101308 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101309 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101310 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101311 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101312 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101313 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101314 =  " & cn("tb2_J0013").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101315 =  " & cn("tb2_J0013").ToString
                    End If
                    ' Group 4: J0014 goes to J1014xx. As in every numeric block, an empty value is
                    ' left for the NULL rewrite to fill.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101401 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101402 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101403 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101404 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101405 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101406 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101407 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101408 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101409 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101410 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101411 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101412 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101413 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101414 =  " & cn("tb2_J0014").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101415 =  " & cn("tb2_J0014").ToString
                    End If
                    ' Group 5: J0015 goes to J1015xx for the slot chosen by DIV.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101501 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101502 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101503 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101504 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101505 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101506 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101507 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101508 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101509 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101510 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101511 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101512 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101513 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101514 =  " & cn("tb2_J0015").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101515 =  " & cn("tb2_J0015").ToString
                    End If
                    ' Group 6: J0016 goes to J1016xx for the slot chosen by DIV.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101601 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101602 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101603 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101604 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101605 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101606 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101607 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101608 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101609 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101610 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101611 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101612 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101613 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101614 =  " & cn("tb2_J0016").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101615 =  " & cn("tb2_J0016").ToString
                    End If
                    ' Group 7: J0017 goes to J1017xx for the slot chosen by DIV.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101701 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101702 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101703 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101704 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101705 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101706 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101707 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101708 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101709 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101710 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101711 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101712 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101713 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101714 =  " & cn("tb2_J0017").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101715 =  " & cn("tb2_J0017").ToString
                    End If
                    ' Group 8: J0018 goes to J1018xx for the slot chosen by DIV.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101801 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101802 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101803 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101804 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101805 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101806 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101807 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101808 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101809 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101810 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101811 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101812 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101813 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101814 =  " & cn("tb2_J0018").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101815 =  " & cn("tb2_J0018").ToString
                    End If
                    ' Group 9: J0019 goes to J1019xx, the last of the J10 groups.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J101901 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J101902 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J101903 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J101904 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J101905 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J101906 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J101907 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J101908 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J101909 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J101910 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J101911 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J101912 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J101913 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J101914 =  " & cn("tb2_J0019").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J101915 =  " & cn("tb2_J0019").ToString
                    End If
                    ' The final block writes J0161 into J1161xx. Its assignment ends the SET list
                    ' with no comma after it, which is why the NULL rewrite appends a comma before
                    ' matching and trims it afterward.
                    If cn("tb2_DIV") = 1 Then
                        UpdSql += ",J116101 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 2 Then
                        UpdSql += ",J116102 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 3 Then
                        UpdSql += ",J116103 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 4 Then
                        UpdSql += ",J116104 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 5 Then
                        UpdSql += ",J116105 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 6 Then
                        UpdSql += ",J116106 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 7 Then
                        UpdSql += ",J116107 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 8 Then
                        UpdSql += ",J116108 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 9 Then
                        UpdSql += ",J116109 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 10 Then
                        UpdSql += ",J116110 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 11 Then
                        UpdSql += ",J116111 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 12 Then
                        UpdSql += ",J116112 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 13 Then
                        UpdSql += ",J116113 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 14 Then
                        UpdSql += ",J116114 =  " & cn("tb2_J0161").ToString
                    End If
                    If cn("tb2_DIV") = 15 Then
                        UpdSql += ",J116115 =  " & cn("tb2_J0161").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    UpdSql = UpdSql.Substring(0, nullPos) & (UpdSql.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE key comes from the tb1 fields of the same row, so each statement
                    ' rewrites only the tb1 row this tb2 row joined to. NENDO is quoted as text,
                    ' while TCD and HCD are inserted bare and must read as numbers.
                    UpdSql += " where NENDO = " & "'" & cn("tb1_NENDO") & "'" & " and TCD = " & cn("tb1_TCD") & " and HCD = " & cn("tb1_HCD") & ";"
                    ' One statement runs per joined row, in DIV order, while cn is still
                    ' positioned on the current SELECT row. If a statement raises an error, the
                    ' loop ends at once and later rows are not processed.
                    db.ExecuteSql(UpdSql, -1)
                Loop
            End If

            ' This line is reached only after every row has been read and its UPDATE has run
            ' without an exception.
            J07011FS5 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Callers therefore get a traceable error instead of a False
            ' result.
            Throw New Exception("J07011FS5 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. The Nothing check covers a
            ' failure that happens before cn was assigned.
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try
    End Function
End Class
