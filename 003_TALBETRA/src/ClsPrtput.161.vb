' Copies category values for one fiscal year and one prefecture from JISY09F41 into the matching
' JISYFINP2 rows. The year comes from gﾈﾝﾄﾞ and the prefecture number from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, both
' read from the class when the method runs, so they must be set before J0804FS6 is called. One
' joined query is read through db.ExecuteSql2. For each row, a separate UPDATE is built as text
' and sent through db.ExecuteSql while the reader is still open. Option Strict Off is needed here:
' the reader values are Object, and the DIV comparisons and string concatenations rely on late
' binding and implicit conversion.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsPrtput


    ''' <summary>
    ''' Copies one fiscal year and prefecture of category rows (DIV 10–16) from JISY09F41 into
    ''' JISYFINP2. Value J0010..J0019 of each row goes into slot DIV-9 of groups J2010..J2019.
    ''' Returns True once every row is written, and also when no rows match. Any failure is
    ''' rethrown with the method name as a prefix.
    ''' </summary>
    Public Function J0804FS6() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader.
        ' If the query itself throws, dr stays Nothing and Dispose is skipped.
        Dim dr As OdbcDataReader = Nothing

        ' Holds the return value. The function has a single exit at the end, so the one assignment
        ' after the loop is what callers see.
        Dim results As Boolean = False

        '抽出クエリー
        Dim strSQL As String
        ' The loop reads columns by these tb1_/tb2_ aliases. Renaming an alias makes the
        ' reader lookup fail at run time.
        strSQL = "select "
        ' The three key columns are read back for each row and used again in the UPDATE's WHERE
        ' clause. NENDO is handled as quoted text, while TCD and HCD are inserted unquoted. The
        ' filter at the end of this query treats NENDO and TCD the same way.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' Each target group J2010..J2019 is selected as fifteen columns with suffixes 01 to 15.
        ' Because DIV is limited to 10..16, the slot written is always between 01 and 07.
        strSQL = strSQL & ",tb1.J201001 as tb1_J201001"
        strSQL = strSQL & ",tb1.J201002 as tb1_J201002"
        strSQL = strSQL & ",tb1.J201003 as tb1_J201003"
        strSQL = strSQL & ",tb1.J201004 as tb1_J201004"
        strSQL = strSQL & ",tb1.J201005 as tb1_J201005"
        strSQL = strSQL & ",tb1.J201006 as tb1_J201006"
        strSQL = strSQL & ",tb1.J201007 as tb1_J201007"
        strSQL = strSQL & ",tb1.J201008 as tb1_J201008"
        strSQL = strSQL & ",tb1.J201009 as tb1_J201009"
        strSQL = strSQL & ",tb1.J201010 as tb1_J201010"
        strSQL = strSQL & ",tb1.J201011 as tb1_J201011"
        strSQL = strSQL & ",tb1.J201012 as tb1_J201012"
        strSQL = strSQL & ",tb1.J201013 as tb1_J201013"
        strSQL = strSQL & ",tb1.J201014 as tb1_J201014"
        strSQL = strSQL & ",tb1.J201015 as tb1_J201015"
        strSQL = strSQL & ",tb1.J201101 as tb1_J201101"
        strSQL = strSQL & ",tb1.J201102 as tb1_J201102"
        strSQL = strSQL & ",tb1.J201103 as tb1_J201103"
        strSQL = strSQL & ",tb1.J201104 as tb1_J201104"
        strSQL = strSQL & ",tb1.J201105 as tb1_J201105"
        strSQL = strSQL & ",tb1.J201106 as tb1_J201106"
        strSQL = strSQL & ",tb1.J201107 as tb1_J201107"
        strSQL = strSQL & ",tb1.J201108 as tb1_J201108"
        strSQL = strSQL & ",tb1.J201109 as tb1_J201109"
        strSQL = strSQL & ",tb1.J201110 as tb1_J201110"
        strSQL = strSQL & ",tb1.J201111 as tb1_J201111"
        strSQL = strSQL & ",tb1.J201112 as tb1_J201112"
        strSQL = strSQL & ",tb1.J201113 as tb1_J201113"
        strSQL = strSQL & ",tb1.J201114 as tb1_J201114"
        strSQL = strSQL & ",tb1.J201115 as tb1_J201115"
        strSQL = strSQL & ",tb1.J201201 as tb1_J201201"
        strSQL = strSQL & ",tb1.J201202 as tb1_J201202"
        strSQL = strSQL & ",tb1.J201203 as tb1_J201203"
        strSQL = strSQL & ",tb1.J201204 as tb1_J201204"
        strSQL = strSQL & ",tb1.J201205 as tb1_J201205"
        strSQL = strSQL & ",tb1.J201206 as tb1_J201206"
        strSQL = strSQL & ",tb1.J201207 as tb1_J201207"
        strSQL = strSQL & ",tb1.J201208 as tb1_J201208"
        strSQL = strSQL & ",tb1.J201209 as tb1_J201209"
        strSQL = strSQL & ",tb1.J201210 as tb1_J201210"
        strSQL = strSQL & ",tb1.J201211 as tb1_J201211"
        strSQL = strSQL & ",tb1.J201212 as tb1_J201212"
        strSQL = strSQL & ",tb1.J201213 as tb1_J201213"
        strSQL = strSQL & ",tb1.J201214 as tb1_J201214"
        strSQL = strSQL & ",tb1.J201215 as tb1_J201215"
        strSQL = strSQL & ",tb1.J201301 as tb1_J201301"
        strSQL = strSQL & ",tb1.J201302 as tb1_J201302"
        strSQL = strSQL & ",tb1.J201303 as tb1_J201303"
        strSQL = strSQL & ",tb1.J201304 as tb1_J201304"
        strSQL = strSQL & ",tb1.J201305 as tb1_J201305"
        strSQL = strSQL & ",tb1.J201306 as tb1_J201306"
        strSQL = strSQL & ",tb1.J201307 as tb1_J201307"
        strSQL = strSQL & ",tb1.J201308 as tb1_J201308"
        strSQL = strSQL & ",tb1.J201309 as tb1_J201309"
        strSQL = strSQL & ",tb1.J201310 as tb1_J201310"
        strSQL = strSQL & ",tb1.J201311 as tb1_J201311"
        strSQL = strSQL & ",tb1.J201312 as tb1_J201312"
        strSQL = strSQL & ",tb1.J201313 as tb1_J201313"
        strSQL = strSQL & ",tb1.J201314 as tb1_J201314"
        strSQL = strSQL & ",tb1.J201315 as tb1_J201315"
        strSQL = strSQL & ",tb1.J201401 as tb1_J201401"
        strSQL = strSQL & ",tb1.J201402 as tb1_J201402"
        strSQL = strSQL & ",tb1.J201403 as tb1_J201403"
        strSQL = strSQL & ",tb1.J201404 as tb1_J201404"
        strSQL = strSQL & ",tb1.J201405 as tb1_J201405"
        strSQL = strSQL & ",tb1.J201406 as tb1_J201406"
        strSQL = strSQL & ",tb1.J201407 as tb1_J201407"
        strSQL = strSQL & ",tb1.J201408 as tb1_J201408"
        strSQL = strSQL & ",tb1.J201409 as tb1_J201409"
        strSQL = strSQL & ",tb1.J201410 as tb1_J201410"
        strSQL = strSQL & ",tb1.J201411 as tb1_J201411"
        strSQL = strSQL & ",tb1.J201412 as tb1_J201412"
        strSQL = strSQL & ",tb1.J201413 as tb1_J201413"
        strSQL = strSQL & ",tb1.J201414 as tb1_J201414"
        strSQL = strSQL & ",tb1.J201415 as tb1_J201415"
        strSQL = strSQL & ",tb1.J201501 as tb1_J201501"
        strSQL = strSQL & ",tb1.J201502 as tb1_J201502"
        strSQL = strSQL & ",tb1.J201503 as tb1_J201503"
        strSQL = strSQL & ",tb1.J201504 as tb1_J201504"
        strSQL = strSQL & ",tb1.J201505 as tb1_J201505"
        strSQL = strSQL & ",tb1.J201506 as tb1_J201506"
        strSQL = strSQL & ",tb1.J201507 as tb1_J201507"
        strSQL = strSQL & ",tb1.J201508 as tb1_J201508"
        strSQL = strSQL & ",tb1.J201509 as tb1_J201509"
        strSQL = strSQL & ",tb1.J201510 as tb1_J201510"
        strSQL = strSQL & ",tb1.J201511 as tb1_J201511"
        strSQL = strSQL & ",tb1.J201512 as tb1_J201512"
        strSQL = strSQL & ",tb1.J201513 as tb1_J201513"
        strSQL = strSQL & ",tb1.J201514 as tb1_J201514"
        strSQL = strSQL & ",tb1.J201515 as tb1_J201515"
        strSQL = strSQL & ",tb1.J201601 as tb1_J201601"
        strSQL = strSQL & ",tb1.J201602 as tb1_J201602"
        strSQL = strSQL & ",tb1.J201603 as tb1_J201603"
        strSQL = strSQL & ",tb1.J201604 as tb1_J201604"
        strSQL = strSQL & ",tb1.J201605 as tb1_J201605"
        strSQL = strSQL & ",tb1.J201606 as tb1_J201606"
        strSQL = strSQL & ",tb1.J201607 as tb1_J201607"
        strSQL = strSQL & ",tb1.J201608 as tb1_J201608"
        strSQL = strSQL & ",tb1.J201609 as tb1_J201609"
        strSQL = strSQL & ",tb1.J201610 as tb1_J201610"
        strSQL = strSQL & ",tb1.J201611 as tb1_J201611"
        strSQL = strSQL & ",tb1.J201612 as tb1_J201612"
        strSQL = strSQL & ",tb1.J201613 as tb1_J201613"
        strSQL = strSQL & ",tb1.J201614 as tb1_J201614"
        strSQL = strSQL & ",tb1.J201615 as tb1_J201615"
        strSQL = strSQL & ",tb1.J201701 as tb1_J201701"
        strSQL = strSQL & ",tb1.J201702 as tb1_J201702"
        strSQL = strSQL & ",tb1.J201703 as tb1_J201703"
        strSQL = strSQL & ",tb1.J201704 as tb1_J201704"
        strSQL = strSQL & ",tb1.J201705 as tb1_J201705"
        strSQL = strSQL & ",tb1.J201706 as tb1_J201706"
        strSQL = strSQL & ",tb1.J201707 as tb1_J201707"
        strSQL = strSQL & ",tb1.J201708 as tb1_J201708"
        strSQL = strSQL & ",tb1.J201709 as tb1_J201709"
        strSQL = strSQL & ",tb1.J201710 as tb1_J201710"
        strSQL = strSQL & ",tb1.J201711 as tb1_J201711"
        strSQL = strSQL & ",tb1.J201712 as tb1_J201712"
        strSQL = strSQL & ",tb1.J201713 as tb1_J201713"
        strSQL = strSQL & ",tb1.J201714 as tb1_J201714"
        strSQL = strSQL & ",tb1.J201715 as tb1_J201715"
        strSQL = strSQL & ",tb1.J201801 as tb1_J201801"
        strSQL = strSQL & ",tb1.J201802 as tb1_J201802"
        strSQL = strSQL & ",tb1.J201803 as tb1_J201803"
        strSQL = strSQL & ",tb1.J201804 as tb1_J201804"
        strSQL = strSQL & ",tb1.J201805 as tb1_J201805"
        strSQL = strSQL & ",tb1.J201806 as tb1_J201806"
        strSQL = strSQL & ",tb1.J201807 as tb1_J201807"
        strSQL = strSQL & ",tb1.J201808 as tb1_J201808"
        strSQL = strSQL & ",tb1.J201809 as tb1_J201809"
        strSQL = strSQL & ",tb1.J201810 as tb1_J201810"
        strSQL = strSQL & ",tb1.J201811 as tb1_J201811"
        strSQL = strSQL & ",tb1.J201812 as tb1_J201812"
        strSQL = strSQL & ",tb1.J201813 as tb1_J201813"
        strSQL = strSQL & ",tb1.J201814 as tb1_J201814"
        strSQL = strSQL & ",tb1.J201815 as tb1_J201815"
        strSQL = strSQL & ",tb1.J201901 as tb1_J201901"
        strSQL = strSQL & ",tb1.J201902 as tb1_J201902"
        strSQL = strSQL & ",tb1.J201903 as tb1_J201903"
        strSQL = strSQL & ",tb1.J201904 as tb1_J201904"
        strSQL = strSQL & ",tb1.J201905 as tb1_J201905"
        strSQL = strSQL & ",tb1.J201906 as tb1_J201906"
        strSQL = strSQL & ",tb1.J201907 as tb1_J201907"
        strSQL = strSQL & ",tb1.J201908 as tb1_J201908"
        strSQL = strSQL & ",tb1.J201909 as tb1_J201909"
        strSQL = strSQL & ",tb1.J201910 as tb1_J201910"
        strSQL = strSQL & ",tb1.J201911 as tb1_J201911"
        strSQL = strSQL & ",tb1.J201912 as tb1_J201912"
        strSQL = strSQL & ",tb1.J201913 as tb1_J201913"
        strSQL = strSQL & ",tb1.J201914 as tb1_J201914"
        strSQL = strSQL & ",tb1.J201915 as tb1_J201915"
        ' DIV picks the slot, and J0010..J0019 supply the values. Source column J001n always feeds
        ' group J201n, so the last digit of the source name matches the group digit of the target.
        ' Example: J0015 on a DIV 13 row goes to J201504.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        strSQL = strSQL & ",tb2.J0016 as tb2_J0016"
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"

        ' The year and prefecture filter below is applied to tb1. This selects the same rows as
        ' filtering tb2, because the join requires those keys to be equal.
        strSQL = strSQL & " from JISYFINP2 as tb1"
        ' This is an inner join, so a JISYFINP2 row with no JISY09F41 row for the same year,
        ' prefecture and district is never updated.
        strSQL = strSQL & " inner join JISY09F41 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The range is inclusive, giving seven categories that map to slots 01..07 of each
        ' target group.
        strSQL = strSQL & " where tb2.DIV between 10 and 16"

        ' Ordering by DIV fixes the order in which categories are written. Each UPDATE touches
        ' only its own DIV slot. If two source rows share a key and a DIV, the one executed
        ' last wins.
        strSQL = strSQL & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        ' The Try covers the query and every UPDATE, so a failure in either one goes through the
        ' same rethrow.
        Try
            dr = db.ExecuteSql2(strSQL, -1)
            ' With no matching rows nothing is written, but the result is still True.
            If dr.HasRows = True Then
                ' The reader stays open for the whole loop. Each db.ExecuteSql call below runs
                ' while the reader is still positioned on the current row.
                While (dr.Read())
                    ' One UPDATE is built and run per source row. The table being read is also
                    ' the one being written.
                    Dim SQL As String = "UPDATE JISYFINP2 SET "

                    'NENDO 
                    SQL += " NENDO =  " & "'" + dr("tb1_NENDO") + "'"

                    ' J0010 is the only value written as quoted text, with single quotes
                    ' doubled to keep it inside the literal. Only the line matching the row's
                    ' DIV adds anything. Example: DIV 12 writes J201003.
                    If dr("tb2_DIV") = 10 Then SQL += ",J201001 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    ' Every assignment starts with a comma. This works because the NENDO
                    ' assignment above always opens the SET list, writing the key column back with
                    ' its own value. For a whole-number DIV in the queried range, exactly one of
                    ' these seven lines adds text.
                    If dr("tb2_DIV") = 11 Then SQL += ",J201002 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 12 Then SQL += ",J201003 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 13 Then SQL += ",J201004 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 14 Then SQL += ",J201005 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 15 Then SQL += ",J201006 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If dr("tb2_DIV") = 16 Then SQL += ",J201007 =  " & "'" + dr("tb2_J0010").ToString.Replace("'", "''") + "'"

                    ' nullPos marks the end of the quoted J0010 assignment. The later NULL rewrite
                    ' only touches text after this point. So a J0010 value that contains '=  ,' is
                    ' never changed, and an empty J0010 stays as '' instead of becoming NULL.
                    Dim nullPos As Integer = SQL.Length
                    ' J0011..J0019 are written unquoted, so they must hold numeric text. A
                    ' DBNull turns into empty text, and that assignment is given NULL before
                    ' the WHERE clause is added.
                    If dr("tb2_DIV") = 10 Then SQL += ",J201101 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201102 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201103 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201104 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201105 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201106 =  " + dr("tb2_J0011").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201107 =  " + dr("tb2_J0011").ToString

                    ' The slot suffix is always DIV-9. Example: DIV 16 → J201207.
                    If dr("tb2_DIV") = 10 Then SQL += ",J201201 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201202 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201203 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201204 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201205 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201206 =  " + dr("tb2_J0012").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201207 =  " + dr("tb2_J0012").ToString

                    ' Example: a DIV 14 row writes J0013 into J201305. It leaves J201301..J201304,
                    ' J201306 and J201307 as they were, so values written earlier for other
                    ' categories of the same key stay in place.
                    If dr("tb2_DIV") = 10 Then SQL += ",J201301 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201302 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201303 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201304 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201305 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201306 =  " + dr("tb2_J0013").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201307 =  " + dr("tb2_J0013").ToString

                    ' Each group adds exactly one assignment per row. After all nine numeric
                    ' groups, the text after nullPos holds nine assignments.
                    If dr("tb2_DIV") = 10 Then SQL += ",J201401 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201402 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201403 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201404 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201405 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201406 =  " + dr("tb2_J0014").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201407 =  " + dr("tb2_J0014").ToString

                    If dr("tb2_DIV") = 10 Then SQL += ",J201501 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201502 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201503 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201504 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201505 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201506 =  " + dr("tb2_J0015").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201507 =  " + dr("tb2_J0015").ToString

                    ' Numeric values go into the statement exactly as ToString renders them. If a
                    ' value is not valid as a number literal for its column, ExecuteSql fails, the
                    ' loop stops, and the Catch rethrows with the method name.
                    If dr("tb2_DIV") = 10 Then SQL += ",J201601 =  " + dr("tb2_J0016").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201602 =  " + dr("tb2_J0016").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201603 =  " + dr("tb2_J0016").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201604 =  " + dr("tb2_J0016").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201605 =  " + dr("tb2_J0016").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201606 =  " + dr("tb2_J0016").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201607 =  " + dr("tb2_J0016").ToString

                    ' For DIV 15, only the J201706 line of this block adds text, taking its value
                    ' from J0017.
                    If dr("tb2_DIV") = 10 Then SQL += ",J201701 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201702 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201703 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201704 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201705 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201706 =  " + dr("tb2_J0017").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201707 =  " + dr("tb2_J0017").ToString

                    If dr("tb2_DIV") = 10 Then SQL += ",J201801 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201802 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201803 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201804 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201805 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201806 =  " + dr("tb2_J0018").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201807 =  " + dr("tb2_J0018").ToString

                    ' This is the last group, so the numeric part is complete here. Example for
                    ' DIV 10 with J0011 NULL and J0012 = 5: the text after nullPos begins
                    ' ',J201101 =  ,J201201 =  5'. Appending one comma makes every empty
                    ' assignment end in '=  ,', including the last one. Replace turns each of
                    ' these into '=  NULL,', and TrimEnd then removes the added comma.
                    If dr("tb2_DIV") = 10 Then SQL += ",J201901 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 11 Then SQL += ",J201902 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 12 Then SQL += ",J201903 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 13 Then SQL += ",J201904 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 14 Then SQL += ",J201905 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 15 Then SQL += ",J201906 =  " + dr("tb2_J0019").ToString
                    If dr("tb2_DIV") = 16 Then SQL += ",J201907 =  " + dr("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    SQL = SQL.Substring(0, nullPos) & (SQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    'KEY
                    SQL += " where NENDO = '" & dr("tb1_NENDO") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"

                    ' Statements run one at a time. If one fails, the loop stops and rows
                    ' after it are left unchanged. Updates already executed are not undone
                    ' here.
                    db.ExecuteSql(SQL, -1)
                End While
            End If

            ' Reached when the loop ends normally or when HasRows is False. An exception from the
            ' query or from any UPDATE jumps past this line to the Catch.
            results = True
        Catch ex As Exception
            ' Keeps the original exception as InnerException and adds the method name to the
            ' message.
            Throw New Exception("J0804FS6 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when an UPDATE
            ' throws.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' False is only left in place if an exception skips the assignment, and that path
        ' rethrows. So a caller that gets a return value always gets True.
        J0804FS6 = results
    End Function


End Class
