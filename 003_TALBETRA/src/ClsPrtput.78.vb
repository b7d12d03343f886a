' Copies detail rows from JISY08F111 into the wide base table JISYFINP2 for the year in gﾈﾝﾄﾞ and
' the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One joined query pairs each JISYFINP2 row with its JISY08F111 rows
' whose DIV is 10 to 18. While that reader is open, each pair becomes one UPDATE of the matching
' JISYFINP2 row. DIV picks a column slot: DIV 10 writes the columns ending in 01 and DIV 18 those
' ending in 09, and the ten source fields J0010 to J0019 go to the column groups J2010xx to
' J2019xx. The shared db object and both globals must be set before this method is called.
Imports System.Data.OleDb

Partial Public Class ClsPrtput


    ''' <summary>
    ''' 受払簿１（基本情報）
    ''' </summary>
    Public Function J07032FS6() As Boolean
        ' Stays False until every joined row has been written; any failure is rethrown from the
        ' Catch, so callers in practice see either True or an exception.
        Dim rtn As Boolean = False
        ' Declared outside the Try so the Finally block can dispose the reader whether the query,
        ' a read or an update fails.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String
        ' Every selected column is aliased with a tb1_ or tb2_ prefix, so names that both tables
        ' share, such as NENDO, TCD and HCD, can be read from the reader without ambiguity.
        sql = "select "
        ' NENDO, TCD and HCD together identify one JISYFINP2 row; the loop reads them back to
        ' build the WHERE clause of that row's UPDATE.
        sql &= " tb1.NENDO as tb1_NENDO" '年度
        sql &= ",tb1.TCD as tb1_TCD" '図書等認識番号
        sql &= ",tb1.HCD as tb1_HCD" '品名等識別番号


        'JISYFINP2 基本情報
        sql &= ",tb1.J201001 as tb1_J201001"
        sql &= ",tb1.J201002 as tb1_J201002"
        sql &= ",tb1.J201003 as tb1_J201003"
        sql &= ",tb1.J201004 as tb1_J201004"
        sql &= ",tb1.J201005 as tb1_J201005"
        sql &= ",tb1.J201006 as tb1_J201006"
        sql &= ",tb1.J201007 as tb1_J201007"
        sql &= ",tb1.J201008 as tb1_J201008"
        sql &= ",tb1.J201009 as tb1_J201009"
        sql &= ",tb1.J201010 as tb1_J201010"
        sql &= ",tb1.J201011 as tb1_J201011"
        sql &= ",tb1.J201012 as tb1_J201012"
        sql &= ",tb1.J201013 as tb1_J201013"
        sql &= ",tb1.J201014 as tb1_J201014"
        sql &= ",tb1.J201015 as tb1_J201015"
        sql &= ",tb1.J201101 as tb1_J201101"
        sql &= ",tb1.J201102 as tb1_J201102"
        sql &= ",tb1.J201103 as tb1_J201103"
        sql &= ",tb1.J201104 as tb1_J201104"
        sql &= ",tb1.J201105 as tb1_J201105"
        sql &= ",tb1.J201106 as tb1_J201106"
        sql &= ",tb1.J201107 as tb1_J201107"
        sql &= ",tb1.J201108 as tb1_J201108"
        sql &= ",tb1.J201109 as tb1_J201109"
        sql &= ",tb1.J201110 as tb1_J201110"
        sql &= ",tb1.J201111 as tb1_J201111"
        sql &= ",tb1.J201112 as tb1_J201112"
        sql &= ",tb1.J201113 as tb1_J201113"
        sql &= ",tb1.J201114 as tb1_J201114"
        sql &= ",tb1.J201115 as tb1_J201115"
        sql &= ",tb1.J201201 as tb1_J201201"
        sql &= ",tb1.J201202 as tb1_J201202"
        sql &= ",tb1.J201203 as tb1_J201203"
        sql &= ",tb1.J201204 as tb1_J201204"
        sql &= ",tb1.J201205 as tb1_J201205"
        sql &= ",tb1.J201206 as tb1_J201206"
        sql &= ",tb1.J201207 as tb1_J201207"
        sql &= ",tb1.J201208 as tb1_J201208"
        sql &= ",tb1.J201209 as tb1_J201209"
        sql &= ",tb1.J201210 as tb1_J201210"
        sql &= ",tb1.J201211 as tb1_J201211"
        sql &= ",tb1.J201212 as tb1_J201212"
        sql &= ",tb1.J201213 as tb1_J201213"
        sql &= ",tb1.J201214 as tb1_J201214"
        sql &= ",tb1.J201215 as tb1_J201215"
        sql &= ",tb1.J201301 as tb1_J201301"
        sql &= ",tb1.J201302 as tb1_J201302"
        sql &= ",tb1.J201303 as tb1_J201303"
        sql &= ",tb1.J201304 as tb1_J201304"
        sql &= ",tb1.J201305 as tb1_J201305"
        sql &= ",tb1.J201306 as tb1_J201306"
        sql &= ",tb1.J201307 as tb1_J201307"
        sql &= ",tb1.J201308 as tb1_J201308"
        sql &= ",tb1.J201309 as tb1_J201309"
        sql &= ",tb1.J201310 as tb1_J201310"
        sql &= ",tb1.J201311 as tb1_J201311"
        sql &= ",tb1.J201312 as tb1_J201312"
        sql &= ",tb1.J201313 as tb1_J201313"
        sql &= ",tb1.J201314 as tb1_J201314"
        sql &= ",tb1.J201315 as tb1_J201315"
        sql &= ",tb1.J201401 as tb1_J201401"
        sql &= ",tb1.J201402 as tb1_J201402"
        sql &= ",tb1.J201403 as tb1_J201403"
        sql &= ",tb1.J201404 as tb1_J201404"
        sql &= ",tb1.J201405 as tb1_J201405"
        sql &= ",tb1.J201406 as tb1_J201406"
        sql &= ",tb1.J201407 as tb1_J201407"
        sql &= ",tb1.J201408 as tb1_J201408"
        sql &= ",tb1.J201409 as tb1_J201409"
        sql &= ",tb1.J201410 as tb1_J201410"
        sql &= ",tb1.J201411 as tb1_J201411"
        sql &= ",tb1.J201412 as tb1_J201412"
        sql &= ",tb1.J201413 as tb1_J201413"
        sql &= ",tb1.J201414 as tb1_J201414"
        sql &= ",tb1.J201415 as tb1_J201415"
        sql &= ",tb1.J201501 as tb1_J201501"
        sql &= ",tb1.J201502 as tb1_J201502"
        sql &= ",tb1.J201503 as tb1_J201503"
        sql &= ",tb1.J201504 as tb1_J201504"
        sql &= ",tb1.J201505 as tb1_J201505"
        sql &= ",tb1.J201506 as tb1_J201506"
        sql &= ",tb1.J201507 as tb1_J201507"
        sql &= ",tb1.J201508 as tb1_J201508"
        sql &= ",tb1.J201509 as tb1_J201509"
        sql &= ",tb1.J201510 as tb1_J201510"
        sql &= ",tb1.J201511 as tb1_J201511"
        sql &= ",tb1.J201512 as tb1_J201512"
        sql &= ",tb1.J201513 as tb1_J201513"
        sql &= ",tb1.J201514 as tb1_J201514"
        sql &= ",tb1.J201515 as tb1_J201515"
        sql &= ",tb1.J201601 as tb1_J201601"
        sql &= ",tb1.J201602 as tb1_J201602"
        sql &= ",tb1.J201603 as tb1_J201603"
        sql &= ",tb1.J201604 as tb1_J201604"
        sql &= ",tb1.J201605 as tb1_J201605"
        sql &= ",tb1.J201606 as tb1_J201606"
        sql &= ",tb1.J201607 as tb1_J201607"
        sql &= ",tb1.J201608 as tb1_J201608"
        sql &= ",tb1.J201609 as tb1_J201609"
        sql &= ",tb1.J201610 as tb1_J201610"
        sql &= ",tb1.J201611 as tb1_J201611"
        sql &= ",tb1.J201612 as tb1_J201612"
        sql &= ",tb1.J201613 as tb1_J201613"
        sql &= ",tb1.J201614 as tb1_J201614"
        sql &= ",tb1.J201615 as tb1_J201615"
        sql &= ",tb1.J201701 as tb1_J201701"
        sql &= ",tb1.J201702 as tb1_J201702"
        sql &= ",tb1.J201703 as tb1_J201703"
        sql &= ",tb1.J201704 as tb1_J201704"
        sql &= ",tb1.J201705 as tb1_J201705"
        sql &= ",tb1.J201706 as tb1_J201706"
        sql &= ",tb1.J201707 as tb1_J201707"
        sql &= ",tb1.J201708 as tb1_J201708"
        sql &= ",tb1.J201709 as tb1_J201709"
        sql &= ",tb1.J201710 as tb1_J201710"
        sql &= ",tb1.J201711 as tb1_J201711"
        sql &= ",tb1.J201712 as tb1_J201712"
        sql &= ",tb1.J201713 as tb1_J201713"
        sql &= ",tb1.J201714 as tb1_J201714"
        sql &= ",tb1.J201715 as tb1_J201715"
        sql &= ",tb1.J201801 as tb1_J201801"
        sql &= ",tb1.J201802 as tb1_J201802"
        sql &= ",tb1.J201803 as tb1_J201803"
        sql &= ",tb1.J201804 as tb1_J201804"
        sql &= ",tb1.J201805 as tb1_J201805"
        sql &= ",tb1.J201806 as tb1_J201806"
        sql &= ",tb1.J201807 as tb1_J201807"
        sql &= ",tb1.J201808 as tb1_J201808"
        sql &= ",tb1.J201809 as tb1_J201809"
        sql &= ",tb1.J201810 as tb1_J201810"
        sql &= ",tb1.J201811 as tb1_J201811"
        sql &= ",tb1.J201812 as tb1_J201812"
        sql &= ",tb1.J201813 as tb1_J201813"
        sql &= ",tb1.J201814 as tb1_J201814"
        sql &= ",tb1.J201815 as tb1_J201815"
        sql &= ",tb1.J201901 as tb1_J201901"
        sql &= ",tb1.J201902 as tb1_J201902"
        sql &= ",tb1.J201903 as tb1_J201903"
        sql &= ",tb1.J201904 as tb1_J201904"
        sql &= ",tb1.J201905 as tb1_J201905"
        sql &= ",tb1.J201906 as tb1_J201906"
        sql &= ",tb1.J201907 as tb1_J201907"
        sql &= ",tb1.J201908 as tb1_J201908"
        sql &= ",tb1.J201909 as tb1_J201909"
        sql &= ",tb1.J201910 as tb1_J201910"
        sql &= ",tb1.J201911 as tb1_J201911"
        sql &= ",tb1.J201912 as tb1_J201912"
        sql &= ",tb1.J201913 as tb1_J201913"
        sql &= ",tb1.J201914 as tb1_J201914"
        sql &= ",tb1.J201915 as tb1_J201915"

        ' DIV decides which slot of JISYFINP2 a JISY08F111 row fills; every If block in the loop
        ' branches on it.
        sql &= ",tb2.DIV as tb2_DIV"

        ' J0010 is the only source field written as a quoted string; J0011 to J0019 are appended
        ' to the UPDATE unquoted, so their text must already be a valid SQL literal such as a
        ' number.
        sql &= ",tb2.J0010 as tb2_J0010" '01固定    
        sql &= ",tb2.J0011 as tb2_J0011" '02備考
        sql &= ",tb2.J0012 as tb2_J0012" '03引受年月日
        sql &= ",tb2.J0013 as tb2_J0013" '04引受人
        sql &= ",tb2.J0014 as tb2_J0014" '05引渡年月日
        sql &= ",tb2.J0015 as tb2_J0015" '06引渡人
        sql &= ",tb2.J0016 as tb2_J0016" '07収入金額
        sql &= ",tb2.J0017 as tb2_J0017" '08現金処理年月日
        sql &= ",tb2.J0018 as tb2_J0018" '09振込年月日
        sql &= ",tb2.J0019 as tb2_J0019" '10金額

        ' tb1 is both the table being updated and the source of the key values that drive each
        ' update.
        sql &= " from JISYFINP2 as tb1"
        ' The join matches on all three keys, so one JISYFINP2 row yields one result row per
        ' matching JISY08F111 row, and each of those issues its own UPDATE against that same
        ' JISYFINP2 row.
        sql &= " inner join JISY08F111 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD" '見出し

        ' Because DIV is limited to 10 through 18, for an integer DIV exactly one If in each of
        ' the ten blocks below fires, so every UPDATE sets NENDO plus ten columns.
        sql &= " where tb2.DIV between 10 and 18" '項目（１０～１８）が対象

        ' gﾈﾝﾄﾞ is compared as a quoted string and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as a bare number, both inserted
        ' directly into the SQL text; HCD is not filtered, so every HCD under that TCD is
        ' processed.
        sql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows arrive in DIV order, so slot 01 is written before slot 02 and so on. Two rows with
        ' the same key and the same DIV update the same columns and the one read last wins, which
        ' this ordering does not decide.
        sql &= " order by tb2.DIV;"
        Try
            ' ExecuteSql2 on the shared db object returns an ODBC reader that the loop walks while
            ' separate UPDATEs are issued through db.ExecuteSql.
            dbReader = db.ExecuteSql2(sql, -1)
            ' When nothing matches, no row is updated and the method still returns True.
            If dbReader.HasRows = True Then

                ' Read returns False after the last row, which ends the loop; each pass handles
                ' exactly one joined row.
                Do Until dbReader.Read = False

                    ' The statement is rebuilt from scratch for every row, so no assignment from a
                    ' previous DIV carries over.
                    Dim sqlUpdate As String = "UPDATE JISYFINP2 SET " '基本情報テーブル

                    ' Setting NENDO to its own value gives the SET list a first entry, so every
                    ' slot assignment that follows can start with a comma whichever DIV fired.
                    sqlUpdate += " NENDO =  " & "'" + dbReader("tb1_NENDO") + "'"


                    ' The suffix is DIV minus 9: DIV 10 maps to 01, 11 to 02, and so on up to 18
                    ' to 09. The same mapping repeats in each of the ten blocks below.
                    If dbReader("tb2_DIV") = 10 Then
                        ' The J0010 value is quoted with each apostrophe doubled, so ab'c is
                        ' written as 'ab''c'. A null or empty value becomes '' here, not NULL,
                        ' because this part lies before nullPos.
                        sqlUpdate += ",J201001 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201002 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201003 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201004 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201005 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201006 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201007 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201008 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201009 =  " & "'" + dbReader("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If

                    ' nullPos marks where the unquoted assignments begin; the NULL pass below
                    ' scans only the text after this point, so a quoted J0010 value that happens
                    ' to contain "=  ," is never altered.
                    Dim nullPos As Integer = sqlUpdate.Length
                    '*****************以下 tb2_J0011をセット

                    If dbReader("tb2_DIV") = 10 Then
                        ' An unquoted value is appended as it is. For a null field ToString gives
                        ' an empty string, which leaves "J201101 =  " with nothing after it, and
                        ' the NULL pass below completes that.
                        sqlUpdate += ",J201101 =  " & dbReader("tb2_J0011").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201102 =  " & dbReader("tb2_J0011").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201103 =  " & dbReader("tb2_J0011").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201104 =  " & dbReader("tb2_J0011").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201105 =  " & dbReader("tb2_J0011").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201106 =  " & dbReader("tb2_J0011").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201107 =  " & dbReader("tb2_J0011").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201108 =  " & dbReader("tb2_J0011").ToString()
                    End If


                    ' The DIV 18 branch closes each block; a DIV outside 10 to 18 would add
                    ' nothing here, and the WHERE filter keeps such rows out.
                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201109 =  " & dbReader("tb2_J0011").ToString()
                    End If '*****************以下 tb2_J0012をセット

                    ' J0012 goes to the J2012xx columns by the same DIV-to-suffix rule; for DIV 10
                    ' this appends ",J201201 =  " followed by the value.
                    If dbReader("tb2_DIV") = 10 Then
                        sqlUpdate += ",J201201 =  " & dbReader("tb2_J0012").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201202 =  " & dbReader("tb2_J0012").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201203 =  " & dbReader("tb2_J0012").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201204 =  " & dbReader("tb2_J0012").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201205 =  " & dbReader("tb2_J0012").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201206 =  " & dbReader("tb2_J0012").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201207 =  " & dbReader("tb2_J0012").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201208 =  " & dbReader("tb2_J0012").ToString()
                    End If


                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201209 =  " & dbReader("tb2_J0012").ToString()
                    End If
                    '*****************以下 tb2_J0013をセット
                    If dbReader("tb2_DIV") = 10 Then
                        ' J0013 fills the J2013xx group; like the other unquoted groups, it relies
                        ' on the NULL pass to handle empty values.
                        sqlUpdate += ",J201301 =  " & dbReader("tb2_J0013").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201302 =  " & dbReader("tb2_J0013").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201303 =  " & dbReader("tb2_J0013").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201304 =  " & dbReader("tb2_J0013").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201305 =  " & dbReader("tb2_J0013").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201306 =  " & dbReader("tb2_J0013").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201307 =  " & dbReader("tb2_J0013").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201308 =  " & dbReader("tb2_J0013").ToString()
                    End If


                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201309 =  " & dbReader("tb2_J0013").ToString()
                    End If
                    '*****************以下 tb2_J0014をセット
                    If dbReader("tb2_DIV") = 10 Then
                        ' J0014 fills J2014xx; only the column for the current DIV is touched, so
                        ' the other eight slots of each group keep their stored values.
                        sqlUpdate += ",J201401 =  " & dbReader("tb2_J0014").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201402 =  " & dbReader("tb2_J0014").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201403 =  " & dbReader("tb2_J0014").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201404 =  " & dbReader("tb2_J0014").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201405 =  " & dbReader("tb2_J0014").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201406 =  " & dbReader("tb2_J0014").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201407 =  " & dbReader("tb2_J0014").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201408 =  " & dbReader("tb2_J0014").ToString()
                    End If


                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201409 =  " & dbReader("tb2_J0014").ToString()
                    End If
                    '*****************以下 tb2_J0015をセット
                    If dbReader("tb2_DIV") = 10 Then
                        ' J0015 fills J2015xx using the same slot rule.
                        sqlUpdate += ",J201501 =  " & dbReader("tb2_J0015").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201502 =  " & dbReader("tb2_J0015").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201503 =  " & dbReader("tb2_J0015").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201504 =  " & dbReader("tb2_J0015").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201505 =  " & dbReader("tb2_J0015").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201506 =  " & dbReader("tb2_J0015").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201507 =  " & dbReader("tb2_J0015").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201508 =  " & dbReader("tb2_J0015").ToString()
                    End If


                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201509 =  " & dbReader("tb2_J0015").ToString()
                    End If
                    '*****************以下 tb2_J0016をセット
                    If dbReader("tb2_DIV") = 10 Then
                        ' J0016 fills J2016xx; because the value is appended unquoted, a zero is
                        ' written as 0 while a null ends up as NULL, so the two stay distinct in
                        ' the table.
                        sqlUpdate += ",J201601 =  " & dbReader("tb2_J0016").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201602 =  " & dbReader("tb2_J0016").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201603 =  " & dbReader("tb2_J0016").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201604 =  " & dbReader("tb2_J0016").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201605 =  " & dbReader("tb2_J0016").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201606 =  " & dbReader("tb2_J0016").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201607 =  " & dbReader("tb2_J0016").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201608 =  " & dbReader("tb2_J0016").ToString()
                    End If


                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201609 =  " & dbReader("tb2_J0016").ToString()
                    End If
                    '*****************以下 tb2_J0017をセット
                    If dbReader("tb2_DIV") = 10 Then
                        ' J0017 fills J2017xx with the same per-DIV slot choice.
                        sqlUpdate += ",J201701 =  " & dbReader("tb2_J0017").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201702 =  " & dbReader("tb2_J0017").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201703 =  " & dbReader("tb2_J0017").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201704 =  " & dbReader("tb2_J0017").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201705 =  " & dbReader("tb2_J0017").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201706 =  " & dbReader("tb2_J0017").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201707 =  " & dbReader("tb2_J0017").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201708 =  " & dbReader("tb2_J0017").ToString()
                    End If


                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201709 =  " & dbReader("tb2_J0017").ToString()
                    End If
                    '*****************以下 tb2_J0018をセット
                    If dbReader("tb2_DIV") = 10 Then
                        ' J0018 fills J2018xx with the same per-DIV slot choice.
                        sqlUpdate += ",J201801 =  " & dbReader("tb2_J0018").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201802 =  " & dbReader("tb2_J0018").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201803 =  " & dbReader("tb2_J0018").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201804 =  " & dbReader("tb2_J0018").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201805 =  " & dbReader("tb2_J0018").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201806 =  " & dbReader("tb2_J0018").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201807 =  " & dbReader("tb2_J0018").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201808 =  " & dbReader("tb2_J0018").ToString()
                    End If


                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201809 =  " & dbReader("tb2_J0018").ToString()
                    End If
                    '*****************以下 tb2_J0019をセット
                    If dbReader("tb2_DIV") = 10 Then
                        ' J0019 fills J2019xx, the last group, so its assignment ends the SET
                        ' list; that is why the regex below also matches at the end of the string.
                        sqlUpdate += ",J201901 =  " & dbReader("tb2_J0019").ToString()
                    End If

                    If dbReader("tb2_DIV") = 11 Then
                        sqlUpdate += ",J201902 =  " & dbReader("tb2_J0019").ToString()
                    End If

                    If dbReader("tb2_DIV") = 12 Then
                        sqlUpdate += ",J201903 =  " & dbReader("tb2_J0019").ToString()
                    End If

                    If dbReader("tb2_DIV") = 13 Then
                        sqlUpdate += ",J201904 =  " & dbReader("tb2_J0019").ToString()
                    End If

                    If dbReader("tb2_DIV") = 14 Then
                        sqlUpdate += ",J201905 =  " & dbReader("tb2_J0019").ToString()
                    End If

                    If dbReader("tb2_DIV") = 15 Then
                        sqlUpdate += ",J201906 =  " & dbReader("tb2_J0019").ToString()
                    End If

                    If dbReader("tb2_DIV") = 16 Then
                        sqlUpdate += ",J201907 =  " & dbReader("tb2_J0019").ToString()
                    End If

                    If dbReader("tb2_DIV") = 17 Then
                        sqlUpdate += ",J201908 =  " & dbReader("tb2_J0019").ToString()
                    End If


                    ' For DIV 18 the last text appended is ",J201909 =  " plus the J0019 value, so
                    ' an empty J0019 leaves the string ending in "=  ", which the end-of-string
                    ' alternative matches.
                    If dbReader("tb2_DIV") = 18 Then
                        sqlUpdate += ",J201909 =  " & dbReader("tb2_J0019").ToString()
                    End If


                    ' A numeric assignment left with no value is written as NULL.
                    sqlUpdate = sqlUpdate.Substring(0, nullPos) & System.Text.RegularExpressions.Regex.Replace(sqlUpdate.Substring(nullPos), "=  (?=,|$)", "=  NULL")
                    ' The NULL pass must run before this WHERE clause is appended, because its
                    ' end-of-string match depends on the last assignment ending the text. For DIV
                    ' 12 with J0011 null and J0012 equal to 5, the tail ",J201103 =  ,J201203 =
                    ' 5" has become ",J201103 =  NULL,J201203 =  5". The row is found by all three
                    ' keys from tb1, with NENDO quoted and TCD and HCD bare.
                    sqlUpdate += " where NENDO = '" & dbReader("tb1_NENDO") & "'" _
                              & " and TCD = " & dbReader("tb1_TCD") _
                              & " and HCD = " & dbReader("tb1_HCD") & ";"


                    ' Each joined row's UPDATE runs at once; this method starts no transaction of
                    ' its own, so unless db does, rows written before a failure remain written.
                    db.ExecuteSql(sqlUpdate, -1)

                Loop
            End If
            ' Reached only after every row has been read and updated without an exception.
            rtn = True

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception, so callers can tell which transfer failed and still see the
            ' cause.
            Throw New Exception("J07032FS6 " & ex.Message, ex)
        Finally
            ' Disposing here releases the reader on both the normal and the failing path; a
            ' rethrown exception still propagates after this runs.
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try
        ' Returns True on completion; the initial False is never returned, because every failure
        ' leaves through the Throw above.
        Return rtn
    End Function


End Class
