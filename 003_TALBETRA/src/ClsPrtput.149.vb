' Copies figures from JISY09F31 into JISYFINP2 for the year in gﾈﾝﾄﾞ and the TCD in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so both values and the class's db object must be set before J08031FS6 is called.
' One SELECT joins the two tables on NENDO, TCD and HCD and keeps only DIV 10 to 16. For each
' joined row, an UPDATE is built that writes that row's ten JISY09F31 values into the JISYFINP2
' columns whose slot number is chosen by DIV. Each UPDATE runs at once through db.ExecuteSql while
' the reader stays open. A normal return is True; any failure reaches the caller as a wrapped
' exception.
Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    '''J08031FS6 メソッド
    ''' </summary>
    '''
    Public Function J08031FS6() As Boolean
        '2020/04　合計・廃炉と種類別】 自動表示プログラム
        J08031FS6 = False


        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader; if the query throws first, there is nothing to dispose.
        Dim dbsn As OdbcDataReader = Nothing
        ' Becomes True only after every row has been read and updated. Because the Catch rethrows,
        ' a value returned from this function is always True.
        Dim result_bln As Boolean = False

        ' Selects ten groups of fifteen tb1 columns each, plus the tb2 DIV and ten value columns.
        ' The update loop reads only the tb1 key columns and the tb2 columns. It writes slots 01
        ' to 07 of each group, one slot per DIV value.
        Dim sql As String = "select "
        sql &= " tb1.NENDO as tb1_NENDO"                '  1 年度         :
        sql &= ",tb1.TCD as tb1_TCD"                    '  2 都道府県     :
        sql &= ",tb1.HCD as tb1_HCD"                    '  3 発電所 　　　:
        sql &= ",tb1.J201001 as tb1_J201001"            '　独立行政法人・国立大学法人　土地
        sql &= ",tb1.J201002 as tb1_J201002"            '　その他国	土地
        sql &= ",tb1.J201003 as tb1_J201003"            '　公営	土地
        sql &= ",tb1.J201004 as tb1_J201004"            '　公営企業	土地
        sql &= ",tb1.J201005 as tb1_J201005"            '　地独法、一般社団法人、財団法人 土地
        sql &= ",tb1.J201006 as tb1_J201006"            '　社会保健関係団体	土地
        sql &= ",tb1.J201007 as tb1_J201007"            '　公庫・事業団等	土地
        sql &= ",tb1.J201008 as tb1_J201008"            ' Null
        sql &= ",tb1.J201009 as tb1_J201009"            ' Null
        sql &= ",tb1.J201010 as tb1_J201010"            ' Null
        sql &= ",tb1.J201011 as tb1_J201011"            ' Null
        sql &= ",tb1.J201012 as tb1_J201012"            ' Null
        sql &= ",tb1.J201013 as tb1_J201013"            ' Null
        sql &= ",tb1.J201014 as tb1_J201014"            ' Null
        sql &= ",tb1.J201015 as tb1_J201015"            ' Null

        sql &= ",tb1.J201101 as tb1_J201101"            '　独立行政法人・国立大学法人　家屋
        sql &= ",tb1.J201102 as tb1_J201102"            '　その他国	家屋
        sql &= ",tb1.J201103 as tb1_J201103"            '　公営	家屋
        sql &= ",tb1.J201104 as tb1_J201104"            '　公営企業	家屋
        sql &= ",tb1.J201105 as tb1_J201105"            '　地独法、一般社団法人、財団法人	家屋
        sql &= ",tb1.J201106 as tb1_J201106"            '　社会保健関係団体	家屋
        sql &= ",tb1.J201107 as tb1_J201107"            '　公庫・事業団等	家屋
        sql &= ",tb1.J201108 as tb1_J201108"            ' Null
        sql &= ",tb1.J201109 as tb1_J201109"            ' Null
        sql &= ",tb1.J201110 as tb1_J201110"            ' Null
        sql &= ",tb1.J201111 as tb1_J201111"            ' Null
        sql &= ",tb1.J201112 as tb1_J201112"            ' Null
        sql &= ",tb1.J201113 as tb1_J201113"            ' Null
        sql &= ",tb1.J201114 as tb1_J201114"            ' Null
        sql &= ",tb1.J201115 as tb1_J201115"            ' Null

        sql &= ",tb1.J201201 as tb1_J201201"            '　独立行政法人・国立大学法人	償却資産
        sql &= ",tb1.J201202 as tb1_J201202"            '　その他国	償却資産
        sql &= ",tb1.J201203 as tb1_J201203"            '　公営	償却資産
        sql &= ",tb1.J201204 as tb1_J201204"            '　公営企業	償却資産
        sql &= ",tb1.J201205 as tb1_J201205"            '　地独法、一般社団法人、財団法人	償却資産
        sql &= ",tb1.J201206 as tb1_J201206"            '　社会保健関係団体	償却資産
        sql &= ",tb1.J201207 as tb1_J201207"            '　公庫・事業団等	償却資産
        sql &= ",tb1.J201208 as tb1_J201208"            ' Null
        sql &= ",tb1.J201209 as tb1_J201209"            ' Null
        sql &= ",tb1.J201210 as tb1_J201210"            ' Null
        sql &= ",tb1.J201211 as tb1_J201211"            ' Null
        sql &= ",tb1.J201212 as tb1_J201212"            ' Null
        sql &= ",tb1.J201213 as tb1_J201213"            ' Null
        sql &= ",tb1.J201214 as tb1_J201214"            ' Null
        sql &= ",tb1.J201215 as tb1_J201215"            ' Null

        sql &= ",tb1.J201301 as tb1_J201301"            '　独立行政法人・国立大学法人	計
        sql &= ",tb1.J201302 as tb1_J201302"            '　その他国	計
        sql &= ",tb1.J201303 as tb1_J201303"            '　公営	計
        sql &= ",tb1.J201304 as tb1_J201304"            '　公営企業	計
        sql &= ",tb1.J201305 as tb1_J201305"            '　地独法、一般社団法人、財団法人	計
        sql &= ",tb1.J201306 as tb1_J201306"            '　社会保健関係団体	計
        sql &= ",tb1.J201307 as tb1_J201307"            '　公庫・事業団等	        計
        sql &= ",tb1.J201308 as tb1_J201308"            ' Null
        sql &= ",tb1.J201309 as tb1_J201309"            ' Null
        sql &= ",tb1.J201310 as tb1_J201310"            ' Null
        sql &= ",tb1.J201311 as tb1_J201311"            ' Null
        sql &= ",tb1.J201312 as tb1_J201312"            ' Null
        sql &= ",tb1.J201313 as tb1_J201313"            ' Null
        sql &= ",tb1.J201314 as tb1_J201314"            ' Null
        sql &= ",tb1.J201315 as tb1_J201315"            ' Null


        sql &= ",tb1.J201401 as tb1_J201401"            '　独立行政法人・国立大学法人	廃炉	土地
        sql &= ",tb1.J201402 as tb1_J201402"            '　その他国	廃炉	土地
        sql &= ",tb1.J201403 as tb1_J201403"            '　公営	廃炉	土地
        sql &= ",tb1.J201404 as tb1_J201404"            '　公営企業	廃炉	土地
        sql &= ",tb1.J201405 as tb1_J201405"            '　地独法、一般社団法人、財団法人	廃炉	土地
        sql &= ",tb1.J201406 as tb1_J201406"            '　社会保健関係団体	廃炉	土地
        sql &= ",tb1.J201407 as tb1_J201407"            '　公庫・事業団等	廃炉	土地
        sql &= ",tb1.J201408 as tb1_J201408"            ' Null
        sql &= ",tb1.J201409 as tb1_J201409"            ' Null
        sql &= ",tb1.J201410 as tb1_J201410"            ' Null
        sql &= ",tb1.J201411 as tb1_J201411"            ' Null
        sql &= ",tb1.J201412 as tb1_J201412"            ' Null
        sql &= ",tb1.J201413 as tb1_J201413"            ' Null
        sql &= ",tb1.J201414 as tb1_J201414"            ' Null
        sql &= ",tb1.J201415 as tb1_J201415"            ' Null


        sql &= ",tb1.J201501 as tb1_J201501"            '　独立行政法人・国立大学法人	廃炉	家屋
        sql &= ",tb1.J201502 as tb1_J201502"            '　その他国	廃炉	家屋
        sql &= ",tb1.J201503 as tb1_J201503"            '　公営	廃炉	家屋
        sql &= ",tb1.J201504 as tb1_J201504"            '　公営企業	廃炉	家屋
        sql &= ",tb1.J201505 as tb1_J201505"            '　地独法、一般社団法人、財団法人	廃炉	家屋
        sql &= ",tb1.J201506 as tb1_J201506"            '　社会保健関係団体	廃炉	家屋
        sql &= ",tb1.J201507 as tb1_J201507"            '　公庫・事業団等	廃炉	家屋
        sql &= ",tb1.J201508 as tb1_J201508"            ' Null
        sql &= ",tb1.J201509 as tb1_J201509"            ' Null
        sql &= ",tb1.J201510 as tb1_J201510"            ' Null
        sql &= ",tb1.J201511 as tb1_J201511"            ' Null
        sql &= ",tb1.J201512 as tb1_J201512"            ' Null
        sql &= ",tb1.J201513 as tb1_J201513"            ' Null
        sql &= ",tb1.J201514 as tb1_J201514"            ' Null
        sql &= ",tb1.J201515 as tb1_J201515"            ' Null

        sql &= ",tb1.J201601 as tb1_J201601"            '　独立行政法人・国立大学法人	廃炉	償却資産
        sql &= ",tb1.J201602 as tb1_J201602"            '　その他国	廃炉	償却資産
        sql &= ",tb1.J201603 as tb1_J201603"            '　公営	廃炉	償却資産
        sql &= ",tb1.J201604 as tb1_J201604"            '　公営企業	廃炉	償却資産
        sql &= ",tb1.J201605 as tb1_J201605"            '　地独法、一般社団法人、財団法人	廃炉	償却資産
        sql &= ",tb1.J201606 as tb1_J201606"            '　社会保健関係団体	廃炉	償却資産
        sql &= ",tb1.J201607 as tb1_J201607"            '　公庫・事業団等	廃炉	償却資産
        sql &= ",tb1.J201608 as tb1_J201608"            ' Null
        sql &= ",tb1.J201609 as tb1_J201609"            ' Null
        sql &= ",tb1.J201610 as tb1_J201610"            ' Null
        sql &= ",tb1.J201611 as tb1_J201611"            ' Null
        sql &= ",tb1.J201612 as tb1_J201612"            ' Null
        sql &= ",tb1.J201613 as tb1_J201613"            ' Null
        sql &= ",tb1.J201614 as tb1_J201614"            ' Null
        sql &= ",tb1.J201615 as tb1_J201615"            ' Null

        sql &= ",tb1.J201701 as tb1_J201701"            '　独立行政法人・国立大学法人	廃炉	計
        sql &= ",tb1.J201702 as tb1_J201702"            '　その他国	廃炉	計
        sql &= ",tb1.J201703 as tb1_J201703"            '　公営	廃炉	計
        sql &= ",tb1.J201704 as tb1_J201704"            '　公営企業	廃炉	計
        sql &= ",tb1.J201705 as tb1_J201705"            '　地独法、一般社団法人、財団法人	廃炉	計
        sql &= ",tb1.J201706 as tb1_J201706"            '　社会保健関係団体	廃炉	計
        sql &= ",tb1.J201707 as tb1_J201707"            '　公庫・事業団等	廃炉	計
        sql &= ",tb1.J201708 as tb1_J201708"            ' Null
        sql &= ",tb1.J201709 as tb1_J201709"            ' Null
        sql &= ",tb1.J201710 as tb1_J201710"            ' Null
        sql &= ",tb1.J201711 as tb1_J201711"            ' Null
        sql &= ",tb1.J201712 as tb1_J201712"            ' Null
        sql &= ",tb1.J201713 as tb1_J201713"            ' Null
        sql &= ",tb1.J201714 as tb1_J201714"            ' Null
        sql &= ",tb1.J201715 as tb1_J201715"            ' Null

        sql &= ",tb1.J201801 as tb1_J201801"            '　独立行政法人・国立大学法人	廃炉を除く	土地
        sql &= ",tb1.J201802 as tb1_J201802"            '　その他国	廃炉を除く	土地
        sql &= ",tb1.J201803 as tb1_J201803"            '　公営	廃炉を除く	土地
        sql &= ",tb1.J201804 as tb1_J201804"            '　公営企業	廃炉を除く	土地
        sql &= ",tb1.J201805 as tb1_J201805"            '　地独法、一般社団法人、財団法人	廃炉を除く	土地
        sql &= ",tb1.J201806 as tb1_J201806"            '　社会保健関係団体	廃炉を除く	土地
        sql &= ",tb1.J201807 as tb1_J201807"            '　公庫・事業団等	廃炉を除く	土地
        sql &= ",tb1.J201808 as tb1_J201808"            ' Null
        sql &= ",tb1.J201809 as tb1_J201809"            ' Null
        sql &= ",tb1.J201810 as tb1_J201810"            ' Null
        sql &= ",tb1.J201811 as tb1_J201811"            ' Null
        sql &= ",tb1.J201812 as tb1_J201812"            ' Null
        sql &= ",tb1.J201813 as tb1_J201813"            ' Null
        sql &= ",tb1.J201814 as tb1_J201814"            ' Null
        sql &= ",tb1.J201815 as tb1_J201815"            ' Null

        sql &= ",tb1.J201901 as tb1_J201901"            '　独立行政法人・国立大学法人	廃炉を除く	家屋
        sql &= ",tb1.J201902 as tb1_J201902"            '　その他国	廃炉を除く	家屋
        sql &= ",tb1.J201903 as tb1_J201903"            '　公営	廃炉を除く	家屋
        sql &= ",tb1.J201904 as tb1_J201904"            '　公営企業	廃炉を除く	家屋
        sql &= ",tb1.J201905 as tb1_J201905"            '　地独法、一般社団法人、財団法人	廃炉を除く	家屋
        sql &= ",tb1.J201906 as tb1_J201906"            '　社会保健関係団体	廃炉を除く	家屋
        sql &= ",tb1.J201907 as tb1_J201907"            '　公庫・事業団等	廃炉を除く	家屋
        sql &= ",tb1.J201908 as tb1_J201908"            ' Null
        sql &= ",tb1.J201909 as tb1_J201909"            ' Null
        sql &= ",tb1.J201910 as tb1_J201910"            ' Null
        sql &= ",tb1.J201911 as tb1_J201911"            ' Null
        sql &= ",tb1.J201912 as tb1_J201912"            ' Null
        sql &= ",tb1.J201913 as tb1_J201913"            ' Null
        sql &= ",tb1.J201914 as tb1_J201914"            ' Null
        sql &= ",tb1.J201915 as tb1_J201915"            ' Null


        ' DIV decides which slot is written. DIV d targets slot d−9, so DIV 10 writes J2010x01
        ' through J2019x01, and DIV 16 writes the 07 slots.
        sql &= ",tb2.DIV as tb2_DIV"                    ' 10..16
        ' The ten values map in order onto the ten column groups. J0010 goes to J2010xx, J0011
        ' goes to J2011xx, and so on up to J0019, which goes to J2019xx.
        sql &= ",tb2.J0010 as tb2_J0010"                ' 土地(非課税、納付要請、課税、公共)
        sql &= ",tb2.J0011 as tb2_J0011"                ' 家屋(非課税、納付要請、課税)
        sql &= ",tb2.J0012 as tb2_J0012"                ' 償却資産(非課税、納付要請、課税)
        sql &= ",tb2.J0013 as tb2_J0013"                ' 計(非課税、納付要請、課税)
        sql &= ",tb2.J0014 as tb2_J0014"                ' 廃炉・土地(非課税、納付要請、課税)
        sql &= ",tb2.J0015 as tb2_J0015"                ' 廃炉・家屋(非課税、納付要請、課税)
        sql &= ",tb2.J0016 as tb2_J0016"                ' 廃炉・償却資産(非課税、納付要請、課税)
        sql &= ",tb2.J0017 as tb2_J0017"                ' 廃炉・計(非課税、納付要請、課税)
        sql &= ",tb2.J0018 as tb2_J0018"                ' 廃炉を除く・土地(非課税、納付要請、課税)
        sql &= ",tb2.J0019 as tb2_J0019"                ' 廃炉を除く・家屋(非課税、納付要請、課税)
        sql &= " from JISYFINP2 as tb1"
        ' Because this is an inner join, a JISYFINP2 row with no JISY09F31 row for the same NENDO,
        ' TCD and HCD is never updated. An HCD with several DIV rows produces one UPDATE per row,
        ' and each one fills a different slot.
        sql &= " inner join JISY09F31 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Keeping DIV within 10 to 16 guarantees that every row matches exactly one If in each of
        ' the ten groups. Each UPDATE therefore sets exactly ten value columns besides NENDO.
        sql &= " where tb2.DIV between 10 and 16"
        ' gﾈﾝﾄﾞ is embedded as a quoted string and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as an unquoted literal from
        ' ToString, matching how the WHERE of each UPDATE quotes NENDO but not TCD. Ordering by
        ' DIV makes the updates run in slot order, 01 before 07. Since different DIVs write
        ' different columns, the order only matters when two rows share the same HCD and DIV; then
        ' the row read later wins.
        sql &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader stays open while updates run inside the loop. It is released only in the
            ' Finally block.
            dbsn = db.ExecuteSql2(sql, -1)
            ' With no matching rows, nothing is written and the call still counts as success.
            If dbsn.HasRows Then

                Do While dbsn.Read()

                    ' The statement always begins by setting NENDO to its own value. This lets
                    ' every later assignment start with a comma without special-casing the first
                    ' one. The land group that follows quotes its value and doubles any single
                    ' quote, so the text becomes a SQL string literal. An empty land value
                    ' therefore becomes '' rather than NULL.
                    Dim upd As String = "UPDATE JISYFINP2 SET "
                    '' １（管理情報）
                    upd += " NENDO =  " & "'" + dbsn("tb1_NENDO") + "'" '  1 年度         :
                    ' 土地
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201001 =  " & "'" + dbsn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201002 =  " & "'" + dbsn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201003 =  " & "'" + dbsn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201004 =  " & "'" + dbsn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201005 =  " & "'" + dbsn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201006 =  " & "'" + dbsn("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201007 =  " & "'" + dbsn("tb2_J0010").ToString.Replace("'", "''") + "'"

                    ' Records where the unquoted assignments begin. The later NULL substitution
                    ' rewrites only the text after this position, leaving the NENDO and land
                    ' assignments untouched. Example: for DIV 12 with J0012 NULL and J0019 NULL,
                    ' the tail ends with ",J201203 =  ,…,J201903 =  ". Appending "," first lets
                    ' the final assignment also match "=  ,". Both become "=  NULL,", and TrimEnd
                    ' then removes the extra trailing comma.
                    Dim nullPos As Integer = upd.Length
                    ' 家屋
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201101 =  " & dbsn("tb2_J0011").ToString
                    ' From here on, values go in unquoted, so each non-NULL value must already be
                    ' numeric text that the database accepts. Empty values are handled after all
                    ' nine groups have been appended.
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201102 =  " & dbsn("tb2_J0011").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201103 =  " & dbsn("tb2_J0011").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201104 =  " & dbsn("tb2_J0011").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201105 =  " & dbsn("tb2_J0011").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201106 =  " & dbsn("tb2_J0011").ToString
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201107 =  " & dbsn("tb2_J0011").ToString

                    ' 償却資産
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201201 =  " & dbsn("tb2_J0012").ToString
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201202 =  " & dbsn("tb2_J0012").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201203 =  " & dbsn("tb2_J0012").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201204 =  " & dbsn("tb2_J0012").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201205 =  " & dbsn("tb2_J0012").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201206 =  " & dbsn("tb2_J0012").ToString
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201207 =  " & dbsn("tb2_J0012").ToString

                    ' 計
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201301 =  " & dbsn("tb2_J0013").ToString
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201302 =  " & dbsn("tb2_J0013").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201303 =  " & dbsn("tb2_J0013").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201304 =  " & dbsn("tb2_J0013").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201305 =  " & dbsn("tb2_J0013").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201306 =  " & dbsn("tb2_J0013").ToString
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201307 =  " & dbsn("tb2_J0013").ToString

                    ' 廃炉・土地
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201401 =  " & dbsn("tb2_J0014").ToString
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201402 =  " & dbsn("tb2_J0014").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201403 =  " & dbsn("tb2_J0014").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201404 =  " & dbsn("tb2_J0014").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201405 =  " & dbsn("tb2_J0014").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201406 =  " & dbsn("tb2_J0014").ToString
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201407 =  " & dbsn("tb2_J0014").ToString

                    ' 廃炉・家屋
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201501 =  " & dbsn("tb2_J0015").ToString
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201502 =  " & dbsn("tb2_J0015").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201503 =  " & dbsn("tb2_J0015").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201504 =  " & dbsn("tb2_J0015").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201505 =  " & dbsn("tb2_J0015").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201506 =  " & dbsn("tb2_J0015").ToString
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201507 =  " & dbsn("tb2_J0015").ToString

                    ' 廃炉・償却資産
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201601 =  " & dbsn("tb2_J0016").ToString
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201602 =  " & dbsn("tb2_J0016").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201603 =  " & dbsn("tb2_J0016").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201604 =  " & dbsn("tb2_J0016").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201605 =  " & dbsn("tb2_J0016").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201606 =  " & dbsn("tb2_J0016").ToString
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201607 =  " & dbsn("tb2_J0016").ToString

                    ' 廃炉・計
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201701 =  " & dbsn("tb2_J0017").ToString
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201702 =  " & dbsn("tb2_J0017").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201703 =  " & dbsn("tb2_J0017").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201704 =  " & dbsn("tb2_J0017").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201705 =  " & dbsn("tb2_J0017").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201706 =  " & dbsn("tb2_J0017").ToString
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201707 =  " & dbsn("tb2_J0017").ToString

                    ' 廃炉を除く・土地
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201801 =  " & dbsn("tb2_J0018").ToString
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201802 =  " & dbsn("tb2_J0018").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201803 =  " & dbsn("tb2_J0018").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201804 =  " & dbsn("tb2_J0018").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201805 =  " & dbsn("tb2_J0018").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201806 =  " & dbsn("tb2_J0018").ToString
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201807 =  " & dbsn("tb2_J0018").ToString

                    ' 廃炉を除く・家屋
                    If dbsn("tb2_DIV") = 10 Then upd += ",J201901 =  " & dbsn("tb2_J0019").ToString
                    If dbsn("tb2_DIV") = 11 Then upd += ",J201902 =  " & dbsn("tb2_J0019").ToString
                    If dbsn("tb2_DIV") = 12 Then upd += ",J201903 =  " & dbsn("tb2_J0019").ToString
                    If dbsn("tb2_DIV") = 13 Then upd += ",J201904 =  " & dbsn("tb2_J0019").ToString
                    If dbsn("tb2_DIV") = 14 Then upd += ",J201905 =  " & dbsn("tb2_J0019").ToString
                    If dbsn("tb2_DIV") = 15 Then upd += ",J201906 =  " & dbsn("tb2_J0019").ToString
                    ' After this group the SET list holds NENDO plus exactly ten assignments, all
                    ' for the same slot. For DIV 16 that slot is 07, so J201007 through J201907
                    ' are written.
                    If dbsn("tb2_DIV") = 16 Then upd += ",J201907 =  " & dbsn("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    upd = upd.Substring(0, nullPos) & (upd.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The key comes from the row just read, so each UPDATE targets exactly the
                    ' JISYFINP2 row that was joined. NENDO is quoted while TCD and HCD are not,
                    ' following the same convention as the SELECT filter.
                    upd += " where NENDO = '" & dbsn("tb1_NENDO") & "'" & " and TCD = " & dbsn("tb1_TCD") & " and HCD = " & dbsn("tb1_HCD") & ";"

                    ' One statement runs per joined row. An HCD with all seven DIV values
                    ' therefore gets seven separate updates, and each fills one slot across the
                    ' ten groups.
                    db.ExecuteSql(upd, -1)
                Loop

            End If
            ' This line is reached both when all rows were processed and when the query returned
            ' no rows. An empty result is not treated as an error.
            result_bln = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception. Callers see failures only as this exception, never as a False
            ' return.
            Throw New Exception("J08031FS6 " & ex.Message, ex)

        Finally
            ' Runs on both success and failure, so the reader is released even when an UPDATE in
            ' the middle of the loop throws. Updates already executed before that point are not
            ' undone here.
            If dbsn IsNot Nothing Then dbsn.Dispose()
        End Try

        ' Reached only when no exception escaped, so this returns True.
        Return result_bln
    End Function

End Class
