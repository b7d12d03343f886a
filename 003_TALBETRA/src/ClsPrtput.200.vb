' Copies per-division figures from JISY08KF741 into the matching JISYFINP2 rows for the NENDO held
' in gﾈﾝﾄﾞ and the TCD held in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. One SELECT joins the two tables on NENDO, TCD and
' HCD. It keeps only tb2 rows whose DIV is 10 to 18 and whose KBN equals the given g区分, and it
' reads them in DIV order. Each joined row becomes one UPDATE that writes the ten tb2 values J0010
' to J0019 into the ten tb1 column groups J2010 to J2019, at the slot chosen by DIV. Empty numeric
' values are turned into NULL before each UPDATE runs, and the reader, once opened, is disposed
' whether the loop finishes or throws.
Imports System.Data.Odbc
Imports TALBETRA.ClsConst
Imports TALBETRA.ClsComFunc
Imports TALBETRA.ClsClass_Prt
Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True once every matching row has been written back, including when nothing matches.
    ''' It never returns False, because any failure is rethrown as an exception whose message starts
    ''' with the method name. Only g区分 comes in as a parameter. The NENDO filter, the TCD filter and
    ''' db are not declared in this method.
    ''' </summary>
    Public Function J070411FS6(ByVal g区分 As String) As Boolean
        ' Starts as Nothing so that the Finally block can tell whether the query ever produced a
        ' reader before it disposes it.
        Dim odr As OdbcDataReader = Nothing
        Dim flgSts As Boolean = False
        Dim strSQL As String
        ' Each selected column gets an alias with a tb1_ or tb2_ prefix, because both tables have
        ' NENDO, TCD and HCD columns. The loop reads every value by these alias names, so renaming
        ' an alias here means changing the matching odr(...) lookup below.
        strSQL = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        ' tb1 columns are named J20GGSS, where GG is the group from 10 to 19 and SS is a slot. The
        ' loop below writes slots 01 to 09 of each group, one slot per DIV value.
        strSQL &= ",tb1.J201001 as tb1_J201001"
        strSQL &= ",tb1.J201002 as tb1_J201002"
        strSQL &= ",tb1.J201003 as tb1_J201003"
        strSQL &= ",tb1.J201004 as tb1_J201004"
        strSQL &= ",tb1.J201005 as tb1_J201005"
        strSQL &= ",tb1.J201006 as tb1_J201006"
        strSQL &= ",tb1.J201007 as tb1_J201007"
        strSQL &= ",tb1.J201008 as tb1_J201008"
        strSQL &= ",tb1.J201009 as tb1_J201009"
        strSQL &= ",tb1.J201010 as tb1_J201010"
        strSQL &= ",tb1.J201011 as tb1_J201011"
        strSQL &= ",tb1.J201012 as tb1_J201012"
        strSQL &= ",tb1.J201013 as tb1_J201013"
        strSQL &= ",tb1.J201014 as tb1_J201014"
        strSQL &= ",tb1.J201015 as tb1_J201015"
        strSQL &= ",tb1.J201101 as tb1_J201101"
        strSQL &= ",tb1.J201102 as tb1_J201102"
        strSQL &= ",tb1.J201103 as tb1_J201103"
        strSQL &= ",tb1.J201104 as tb1_J201104"
        strSQL &= ",tb1.J201105 as tb1_J201105"
        strSQL &= ",tb1.J201106 as tb1_J201106"
        strSQL &= ",tb1.J201107 as tb1_J201107"
        strSQL &= ",tb1.J201108 as tb1_J201108"
        strSQL &= ",tb1.J201109 as tb1_J201109"
        strSQL &= ",tb1.J201110 as tb1_J201110"
        strSQL &= ",tb1.J201111 as tb1_J201111"
        strSQL &= ",tb1.J201112 as tb1_J201112"
        strSQL &= ",tb1.J201113 as tb1_J201113"
        strSQL &= ",tb1.J201114 as tb1_J201114"
        strSQL &= ",tb1.J201115 as tb1_J201115"
        strSQL &= ",tb1.J201201 as tb1_J201201"
        strSQL &= ",tb1.J201202 as tb1_J201202"
        strSQL &= ",tb1.J201203 as tb1_J201203"
        strSQL &= ",tb1.J201204 as tb1_J201204"
        strSQL &= ",tb1.J201205 as tb1_J201205"
        strSQL &= ",tb1.J201206 as tb1_J201206"
        strSQL &= ",tb1.J201207 as tb1_J201207"
        strSQL &= ",tb1.J201208 as tb1_J201208"
        strSQL &= ",tb1.J201209 as tb1_J201209"
        strSQL &= ",tb1.J201210 as tb1_J201210"
        strSQL &= ",tb1.J201211 as tb1_J201211"
        strSQL &= ",tb1.J201212 as tb1_J201212"
        strSQL &= ",tb1.J201213 as tb1_J201213"
        strSQL &= ",tb1.J201214 as tb1_J201214"
        strSQL &= ",tb1.J201215 as tb1_J201215"
        strSQL &= ",tb1.J201301 as tb1_J201301"
        strSQL &= ",tb1.J201302 as tb1_J201302"
        strSQL &= ",tb1.J201303 as tb1_J201303"
        strSQL &= ",tb1.J201304 as tb1_J201304"
        strSQL &= ",tb1.J201305 as tb1_J201305"
        strSQL &= ",tb1.J201306 as tb1_J201306"
        strSQL &= ",tb1.J201307 as tb1_J201307"
        strSQL &= ",tb1.J201308 as tb1_J201308"
        strSQL &= ",tb1.J201309 as tb1_J201309"
        strSQL &= ",tb1.J201310 as tb1_J201310"
        strSQL &= ",tb1.J201311 as tb1_J201311"
        strSQL &= ",tb1.J201312 as tb1_J201312"
        strSQL &= ",tb1.J201313 as tb1_J201313"
        strSQL &= ",tb1.J201314 as tb1_J201314"
        strSQL &= ",tb1.J201315 as tb1_J201315"
        strSQL &= ",tb1.J201401 as tb1_J201401"
        strSQL &= ",tb1.J201402 as tb1_J201402"
        strSQL &= ",tb1.J201403 as tb1_J201403"
        strSQL &= ",tb1.J201404 as tb1_J201404"
        strSQL &= ",tb1.J201405 as tb1_J201405"
        strSQL &= ",tb1.J201406 as tb1_J201406"
        strSQL &= ",tb1.J201407 as tb1_J201407"
        strSQL &= ",tb1.J201408 as tb1_J201408"
        strSQL &= ",tb1.J201409 as tb1_J201409"
        strSQL &= ",tb1.J201410 as tb1_J201410"
        strSQL &= ",tb1.J201411 as tb1_J201411"
        strSQL &= ",tb1.J201412 as tb1_J201412"
        strSQL &= ",tb1.J201413 as tb1_J201413"
        strSQL &= ",tb1.J201414 as tb1_J201414"
        strSQL &= ",tb1.J201415 as tb1_J201415"
        strSQL &= ",tb1.J201501 as tb1_J201501"
        strSQL &= ",tb1.J201502 as tb1_J201502"
        strSQL &= ",tb1.J201503 as tb1_J201503"
        strSQL &= ",tb1.J201504 as tb1_J201504"
        strSQL &= ",tb1.J201505 as tb1_J201505"
        strSQL &= ",tb1.J201506 as tb1_J201506"
        strSQL &= ",tb1.J201507 as tb1_J201507"
        strSQL &= ",tb1.J201508 as tb1_J201508"
        strSQL &= ",tb1.J201509 as tb1_J201509"
        strSQL &= ",tb1.J201510 as tb1_J201510"
        strSQL &= ",tb1.J201511 as tb1_J201511"
        strSQL &= ",tb1.J201512 as tb1_J201512"
        strSQL &= ",tb1.J201513 as tb1_J201513"
        strSQL &= ",tb1.J201514 as tb1_J201514"
        strSQL &= ",tb1.J201515 as tb1_J201515"
        strSQL &= ",tb1.J201601 as tb1_J201601"
        strSQL &= ",tb1.J201602 as tb1_J201602"
        strSQL &= ",tb1.J201603 as tb1_J201603"
        strSQL &= ",tb1.J201604 as tb1_J201604"
        strSQL &= ",tb1.J201605 as tb1_J201605"
        strSQL &= ",tb1.J201606 as tb1_J201606"
        strSQL &= ",tb1.J201607 as tb1_J201607"
        strSQL &= ",tb1.J201608 as tb1_J201608"
        strSQL &= ",tb1.J201609 as tb1_J201609"
        strSQL &= ",tb1.J201610 as tb1_J201610"
        strSQL &= ",tb1.J201611 as tb1_J201611"
        strSQL &= ",tb1.J201612 as tb1_J201612"
        strSQL &= ",tb1.J201613 as tb1_J201613"
        strSQL &= ",tb1.J201614 as tb1_J201614"
        strSQL &= ",tb1.J201615 as tb1_J201615"
        strSQL &= ",tb1.J201701 as tb1_J201701"
        strSQL &= ",tb1.J201702 as tb1_J201702"
        strSQL &= ",tb1.J201703 as tb1_J201703"
        strSQL &= ",tb1.J201704 as tb1_J201704"
        strSQL &= ",tb1.J201705 as tb1_J201705"
        strSQL &= ",tb1.J201706 as tb1_J201706"
        strSQL &= ",tb1.J201707 as tb1_J201707"
        strSQL &= ",tb1.J201708 as tb1_J201708"
        strSQL &= ",tb1.J201709 as tb1_J201709"
        strSQL &= ",tb1.J201710 as tb1_J201710"
        strSQL &= ",tb1.J201711 as tb1_J201711"
        strSQL &= ",tb1.J201712 as tb1_J201712"
        strSQL &= ",tb1.J201713 as tb1_J201713"
        strSQL &= ",tb1.J201714 as tb1_J201714"
        strSQL &= ",tb1.J201715 as tb1_J201715"
        strSQL &= ",tb1.J201801 as tb1_J201801"
        strSQL &= ",tb1.J201802 as tb1_J201802"
        strSQL &= ",tb1.J201803 as tb1_J201803"
        strSQL &= ",tb1.J201804 as tb1_J201804"
        strSQL &= ",tb1.J201805 as tb1_J201805"
        strSQL &= ",tb1.J201806 as tb1_J201806"
        strSQL &= ",tb1.J201807 as tb1_J201807"
        strSQL &= ",tb1.J201808 as tb1_J201808"
        strSQL &= ",tb1.J201809 as tb1_J201809"
        strSQL &= ",tb1.J201810 as tb1_J201810"
        strSQL &= ",tb1.J201811 as tb1_J201811"
        strSQL &= ",tb1.J201812 as tb1_J201812"
        strSQL &= ",tb1.J201813 as tb1_J201813"
        strSQL &= ",tb1.J201814 as tb1_J201814"
        strSQL &= ",tb1.J201815 as tb1_J201815"
        strSQL &= ",tb1.J201901 as tb1_J201901"
        strSQL &= ",tb1.J201902 as tb1_J201902"
        strSQL &= ",tb1.J201903 as tb1_J201903"
        strSQL &= ",tb1.J201904 as tb1_J201904"
        strSQL &= ",tb1.J201905 as tb1_J201905"
        strSQL &= ",tb1.J201906 as tb1_J201906"
        strSQL &= ",tb1.J201907 as tb1_J201907"
        strSQL &= ",tb1.J201908 as tb1_J201908"
        strSQL &= ",tb1.J201909 as tb1_J201909"
        strSQL &= ",tb1.J201910 as tb1_J201910"
        strSQL &= ",tb1.J201911 as tb1_J201911"
        strSQL &= ",tb1.J201912 as tb1_J201912"
        strSQL &= ",tb1.J201913 as tb1_J201913"
        strSQL &= ",tb1.J201914 as tb1_J201914"
        strSQL &= ",tb1.J201915 as tb1_J201915"
        ' DIV picks the slot. J0010 through J0019 supply the values for groups J2010 through J2019
        ' in that same order: J0010 feeds J2010xx, J0011 feeds J2011xx, and so on.
        strSQL &= ",tb2.DIV as tb2_DIV"
        strSQL &= ",tb2.J0010 as tb2_J0010"
        strSQL &= ",tb2.J0011 as tb2_J0011"
        strSQL &= ",tb2.J0012 as tb2_J0012"
        strSQL &= ",tb2.J0013 as tb2_J0013"
        strSQL &= ",tb2.J0014 as tb2_J0014"
        strSQL &= ",tb2.J0015 as tb2_J0015"
        strSQL &= ",tb2.J0016 as tb2_J0016"
        strSQL &= ",tb2.J0017 as tb2_J0017"
        strSQL &= ",tb2.J0018 as tb2_J0018"
        strSQL &= ",tb2.J0019 as tb2_J0019"
        ' Because this is an inner join, a tb1 row appears only when a tb2 row matches it on all
        ' three key columns. tb1 rows with no matching tb2 row are never updated by this method.
        strSQL &= " from JISYFINP2 as tb1"
        strSQL &= " inner join JISY08KF741 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' DIV 10 to 18 are exactly the nine values the branches below handle, and they map to
        ' slots 01 to 09. Doubling single quotes in g区分 keeps the value inside its SQL string
        ' literal.
        strSQL &= " where tb2.DIV between 10 and 18 and tb2.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' NENDO is compared as a quoted string and TCD as an unquoted number. ORDER BY DIV makes
        ' the updates run in ascending DIV order, so when two tb2 rows carry the same DIV for the
        ' same key, the later one's values overwrite the earlier one's.
        strSQL &= " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"
        Try
            ' The reader stays open in odr for the whole loop, and every UPDATE in the loop is
            ' issued through the same db object while it is open.
            odr = db.ExecuteSql2(strSQL, -1)
            ' With no rows, the loop is skipped and the method still reaches the Return True
            ' below.
            If odr.HasRows Then
                ' Each joined row produces exactly one UPDATE statement, which is built and
                ' executed before the next row is read.
                Do While odr.Read()
                    Dim updSQL As String
                    ' The SET list is rebuilt from scratch for each row, so no assignment carries
                    ' over from a previous DIV.
                    updSQL = "UPDATE JISYFINP2 SET "
                    ' Assigning NENDO its own value gives the SET list a fixed first item. Every
                    ' DIV-dependent assignment after it can then start with a comma; without it
                    ' the statement would read "SET ,J2010..". The value is the same key used in
                    ' the WHERE clause, so the row's NENDO does not change.
                    updSQL += " NENDO =  " & "'" + odr("tb1_NENDO") + "'"
                    'SQL文に追記し、その後SQL実行すること．
                    '事業者件数
                    If odr("tb2_DIV") = 10 Then
                        ' Slot number is DIV minus 9. For DIV 10 that gives J201001, and for DIV
                        ' 18 it gives J201009. This group is the only one written as a quoted
                        ' string with doubled quotes, so a NULL J0010 becomes an empty string
                        ' literal rather than NULL.
                        updSQL += ",J201001 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' Each of these tests compares the same DIV. For a whole-number DIV within 10
                    ' to 18 exactly one branch per group fires, so each group contributes one
                    ' assignment.
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201002 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201003 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201004 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201005 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201006 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201007 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201008 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    ' DIV 18 is the last slot the WHERE clause admits. A DIV outside 10 to 18
                    ' would add nothing from any group and leave only the NENDO assignment.
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201009 =  " & "'" + odr("tb2_J0010").ToString.Replace("'", "''") + "'"
                    End If
                    Dim nullPos As Integer = updSQL.Length
                    '車台数
                    If odr("tb2_DIV") = 10 Then
                        ' From this group on, values are inserted without quotes, so they must
                        ' render as numeric literals. A NULL renders as empty text and leaves "=
                        ' " with nothing after it, which the rewrite after the loop body turns
                        ' into NULL.
                        updSQL += ",J201101 =  " & odr("tb2_J0011").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201102 =  " & odr("tb2_J0011").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201103 =  " & odr("tb2_J0011").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201104 =  " & odr("tb2_J0011").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201105 =  " & odr("tb2_J0011").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201106 =  " & odr("tb2_J0011").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201107 =  " & odr("tb2_J0011").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201108 =  " & odr("tb2_J0011").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201109 =  " & odr("tb2_J0011").ToString()
                    End If
                    '実働車延日数
                    If odr("tb2_DIV") = 10 Then
                        ' Same slot rule applied to J0012: DIV 12 writes J201203. All ten
                        ' assignments for one row therefore land in the same slot of each group.
                        updSQL += ",J201201 =  " & odr("tb2_J0012").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201202 =  " & odr("tb2_J0012").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201203 =  " & odr("tb2_J0012").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201204 =  " & odr("tb2_J0012").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201205 =  " & odr("tb2_J0012").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201206 =  " & odr("tb2_J0012").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201207 =  " & odr("tb2_J0012").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201208 =  " & odr("tb2_J0012").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201209 =  " & odr("tb2_J0012").ToString()
                    End If
                    '輸送人数
                    If odr("tb2_DIV") = 10 Then
                        ' Group J2013 receives J0013 unquoted at the DIV-derived slot, so DIV 15
                        ' writes J201306.
                        updSQL += ",J201301 =  " & odr("tb2_J0013").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201302 =  " & odr("tb2_J0013").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201303 =  " & odr("tb2_J0013").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201304 =  " & odr("tb2_J0013").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201305 =  " & odr("tb2_J0013").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201306 =  " & odr("tb2_J0013").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201307 =  " & odr("tb2_J0013").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201308 =  " & odr("tb2_J0013").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201309 =  " & odr("tb2_J0013").ToString()
                    End If
                    '輸送トン数
                    If odr("tb2_DIV") = 10 Then
                        ' Group J2014 receives J0014. Like the other numeric groups, an empty
                        ' value here is caught by the NULL rewrite because it lies after nullPos.
                        updSQL += ",J201401 =  " & odr("tb2_J0014").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201402 =  " & odr("tb2_J0014").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201403 =  " & odr("tb2_J0014").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201404 =  " & odr("tb2_J0014").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201405 =  " & odr("tb2_J0014").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201406 =  " & odr("tb2_J0014").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201407 =  " & odr("tb2_J0014").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201408 =  " & odr("tb2_J0014").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201409 =  " & odr("tb2_J0014").ToString()
                    End If
                    '輸送トンキロ数
                    If odr("tb2_DIV") = 10 Then
                        ' Group J2015 receives J0015 at the same slot. DIV 16 writes J201507.
                        updSQL += ",J201501 =  " & odr("tb2_J0015").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201502 =  " & odr("tb2_J0015").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201503 =  " & odr("tb2_J0015").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201504 =  " & odr("tb2_J0015").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201505 =  " & odr("tb2_J0015").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201506 =  " & odr("tb2_J0015").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201507 =  " & odr("tb2_J0015").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201508 =  " & odr("tb2_J0015").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201509 =  " & odr("tb2_J0015").ToString()
                    End If
                    '有料走行キロ数
                    If odr("tb2_DIV") = 10 Then
                        ' Group J2016 receives J0016. The double space after "=" in every
                        ' assignment must match the "=  ," pattern used by the NULL rewrite, so
                        ' changing the spacing here would leave empty values unreplaced.
                        updSQL += ",J201601 =  " & odr("tb2_J0016").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201602 =  " & odr("tb2_J0016").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201603 =  " & odr("tb2_J0016").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201604 =  " & odr("tb2_J0016").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201605 =  " & odr("tb2_J0016").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201606 =  " & odr("tb2_J0016").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201607 =  " & odr("tb2_J0016").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201608 =  " & odr("tb2_J0016").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201609 =  " & odr("tb2_J0016").ToString()
                    End If
                    '無料走行キロ数
                    If odr("tb2_DIV") = 10 Then
                        ' Group J2017 receives J0017 at the slot picked by DIV. DIV 17 writes
                        ' J201708.
                        updSQL += ",J201701 =  " & odr("tb2_J0017").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201702 =  " & odr("tb2_J0017").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201703 =  " & odr("tb2_J0017").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201704 =  " & odr("tb2_J0017").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201705 =  " & odr("tb2_J0017").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201706 =  " & odr("tb2_J0017").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201707 =  " & odr("tb2_J0017").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201708 =  " & odr("tb2_J0017").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201709 =  " & odr("tb2_J0017").ToString()
                    End If
                    '実車走行キロ数
                    If odr("tb2_DIV") = 10 Then
                        ' Group J2018 receives J0018 at the slot picked by DIV. DIV 11 writes
                        ' J201802.
                        updSQL += ",J201801 =  " & odr("tb2_J0018").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201802 =  " & odr("tb2_J0018").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201803 =  " & odr("tb2_J0018").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201804 =  " & odr("tb2_J0018").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201805 =  " & odr("tb2_J0018").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201806 =  " & odr("tb2_J0018").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201807 =  " & odr("tb2_J0018").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201808 =  " & odr("tb2_J0018").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201809 =  " & odr("tb2_J0018").ToString()
                    End If
                    '実働車延日数２
                    If odr("tb2_DIV") = 10 Then
                        ' Group J2019 receives J0019, the tenth and last source column. If this
                        ' group is empty it is the final assignment, and the appended comma is
                        ' what lets the rewrite match it.
                        updSQL += ",J201901 =  " & odr("tb2_J0019").ToString()
                    End If
                    If odr("tb2_DIV") = 11 Then
                        updSQL += ",J201902 =  " & odr("tb2_J0019").ToString()
                    End If
                    If odr("tb2_DIV") = 12 Then
                        updSQL += ",J201903 =  " & odr("tb2_J0019").ToString()
                    End If
                    If odr("tb2_DIV") = 13 Then
                        updSQL += ",J201904 =  " & odr("tb2_J0019").ToString()
                    End If
                    If odr("tb2_DIV") = 14 Then
                        updSQL += ",J201905 =  " & odr("tb2_J0019").ToString()
                    End If
                    If odr("tb2_DIV") = 15 Then
                        updSQL += ",J201906 =  " & odr("tb2_J0019").ToString()
                    End If
                    If odr("tb2_DIV") = 16 Then
                        updSQL += ",J201907 =  " & odr("tb2_J0019").ToString()
                    End If
                    If odr("tb2_DIV") = 17 Then
                        updSQL += ",J201908 =  " & odr("tb2_J0019").ToString()
                    End If
                    If odr("tb2_DIV") = 18 Then
                        updSQL += ",J201909 =  " & odr("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    updSQL = updSQL.Substring(0, nullPos) & (updSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' Targets the single tb1 row the joined record came from, using the tb1 key
                    ' values read in the loop. NENDO is quoted while TCD and HCD are inserted
                    ' bare, so those two must render as numeric text for the statement to parse.
                    updSQL += " where NENDO = " & "'" & odr("tb1_NENDO") & "'" & " and TCD = " & odr("tb1_TCD") & " and HCD = " & odr("tb1_HCD") & ";"
                    ' Each row's UPDATE runs immediately. If one fails, the exception leaves the
                    ' loop, and updates already executed for earlier rows are not undone by this
                    ' method.
                    db.ExecuteSql(updSQL, -1)
                Loop
            End If
            ' Reached only after every row has been processed, or when no rows matched.
            flgSts = True
            Return flgSts
        Catch ex As System.Exception
            ' Wraps any failure, whether from the query, an update or a value conversion, with the
            ' method name prefixed to the message and the original kept as the inner exception.
            Throw New Exception("J070411FS6 " & ex.Message, ex)
        Finally
            ' odr is still Nothing if ExecuteSql2 threw, so the check avoids calling Dispose on
            ' nothing. Otherwise the reader is released on both the success and the failure path.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try
    End Function
End Class
