' Copies values from JISY08F11C rows into the matching JISYFINP2 rows for one NENDO and one TCD.
' Each source row's values are spread across fifteen numbered column slots, chosen by the row's
' DIV. J07013FS6 first runs a join that pairs the two tables on NENDO, TCD and HCD and keeps only
' DIV 16 to 30. It then walks the reader and, for each joined row, builds and immediately executes
' one UPDATE of the JISYFINP2 row with the same key. The selection depends on gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ holding the wanted values before the call, and both the read and every write go
' through the shared db object.
Imports System.Data.OleDb

Partial Public Class ClsPrtput
    ''' <summary>
    ''' Returns True once every joined row has been written. It never returns False, because the
    ''' Catch always rethrows; with no matching rows nothing is updated and the result is still
    ''' True. A target column's name is J20, then a group number from 10 to 19 (matching source
    ''' J0010 to J0019), then a two-digit slot equal to DIV minus 15. So DIV 16 writes slot 01, and
    ''' DIV 30 writes slot 15.
    ''' </summary>
    Public Function J07013FS6() As Boolean
        ' Declared outside the Try and set to Nothing, so the Finally block can tell whether
        ' ExecuteSql2 got as far as returning a reader before it tries to dispose it.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' Stays False until the loop ends without error. Because every failure is rethrown, this
        ' starting False is never what the caller receives.
        Dim fReturn As Boolean = False
        ' Every selected column gets a tb1_ or tb2_ alias. Both tables carry NENDO, TCD and HCD,
        ' and the reader is indexed by these alias names further down, so the aliases keep the
        ' same-named columns apart.
        Dim sSql As String = "select "
        ' The key columns come first; tb1_NENDO, tb1_TCD and tb1_HCD are what the UPDATE's SET and
        ' WHERE use to address the row this reader row came from.
        sSql += " tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        ' The JISYFINP2 columns are listed in blocks of fifteen, slot 01 to 15, one block per
        ' group J2010 to J2019. This is the same naming grid the UPDATE statements write into.
        sSql += ",tb1.J201001 as tb1_J201001"
        sSql += ",tb1.J201002 as tb1_J201002"
        sSql += ",tb1.J201003 as tb1_J201003"
        sSql += ",tb1.J201004 as tb1_J201004"
        sSql += ",tb1.J201005 as tb1_J201005"
        sSql += ",tb1.J201006 as tb1_J201006"
        sSql += ",tb1.J201007 as tb1_J201007"
        sSql += ",tb1.J201008 as tb1_J201008"
        sSql += ",tb1.J201009 as tb1_J201009"
        sSql += ",tb1.J201010 as tb1_J201010"
        sSql += ",tb1.J201011 as tb1_J201011"
        sSql += ",tb1.J201012 as tb1_J201012"
        sSql += ",tb1.J201013 as tb1_J201013"
        sSql += ",tb1.J201014 as tb1_J201014"
        sSql += ",tb1.J201015 as tb1_J201015"
        ' Group 11 starts here; its fifteen slots receive J0011 values, one slot per DIV.
        sSql += ",tb1.J201101 as tb1_J201101"
        sSql += ",tb1.J201102 as tb1_J201102"
        sSql += ",tb1.J201103 as tb1_J201103"
        sSql += ",tb1.J201104 as tb1_J201104"
        sSql += ",tb1.J201105 as tb1_J201105"
        sSql += ",tb1.J201106 as tb1_J201106"
        sSql += ",tb1.J201107 as tb1_J201107"
        sSql += ",tb1.J201108 as tb1_J201108"
        sSql += ",tb1.J201109 as tb1_J201109"
        sSql += ",tb1.J201110 as tb1_J201110"
        sSql += ",tb1.J201111 as tb1_J201111"
        sSql += ",tb1.J201112 as tb1_J201112"
        sSql += ",tb1.J201113 as tb1_J201113"
        sSql += ",tb1.J201114 as tb1_J201114"
        sSql += ",tb1.J201115 as tb1_J201115"
        ' Group 12, again slots 01 to 15, fed by J0012.
        sSql += ",tb1.J201201 as tb1_J201201"
        sSql += ",tb1.J201202 as tb1_J201202"
        sSql += ",tb1.J201203 as tb1_J201203"
        sSql += ",tb1.J201204 as tb1_J201204"
        sSql += ",tb1.J201205 as tb1_J201205"
        sSql += ",tb1.J201206 as tb1_J201206"
        sSql += ",tb1.J201207 as tb1_J201207"
        sSql += ",tb1.J201208 as tb1_J201208"
        sSql += ",tb1.J201209 as tb1_J201209"
        sSql += ",tb1.J201210 as tb1_J201210"
        sSql += ",tb1.J201211 as tb1_J201211"
        sSql += ",tb1.J201212 as tb1_J201212"
        sSql += ",tb1.J201213 as tb1_J201213"
        sSql += ",tb1.J201214 as tb1_J201214"
        sSql += ",tb1.J201215 as tb1_J201215"
        sSql += ",tb1.J201301 as tb1_J201301"
        sSql += ",tb1.J201302 as tb1_J201302"
        sSql += ",tb1.J201303 as tb1_J201303"
        sSql += ",tb1.J201304 as tb1_J201304"
        sSql += ",tb1.J201305 as tb1_J201305"
        sSql += ",tb1.J201306 as tb1_J201306"
        sSql += ",tb1.J201307 as tb1_J201307"
        sSql += ",tb1.J201308 as tb1_J201308"
        sSql += ",tb1.J201309 as tb1_J201309"
        sSql += ",tb1.J201310 as tb1_J201310"
        sSql += ",tb1.J201311 as tb1_J201311"
        sSql += ",tb1.J201312 as tb1_J201312"
        sSql += ",tb1.J201313 as tb1_J201313"
        sSql += ",tb1.J201314 as tb1_J201314"
        sSql += ",tb1.J201315 as tb1_J201315"
        sSql += ",tb1.J201401 as tb1_J201401"
        sSql += ",tb1.J201402 as tb1_J201402"
        sSql += ",tb1.J201403 as tb1_J201403"
        sSql += ",tb1.J201404 as tb1_J201404"
        sSql += ",tb1.J201405 as tb1_J201405"
        sSql += ",tb1.J201406 as tb1_J201406"
        sSql += ",tb1.J201407 as tb1_J201407"
        sSql += ",tb1.J201408 as tb1_J201408"
        sSql += ",tb1.J201409 as tb1_J201409"
        sSql += ",tb1.J201410 as tb1_J201410"
        sSql += ",tb1.J201411 as tb1_J201411"
        sSql += ",tb1.J201412 as tb1_J201412"
        sSql += ",tb1.J201413 as tb1_J201413"
        sSql += ",tb1.J201414 as tb1_J201414"
        sSql += ",tb1.J201415 as tb1_J201415"
        sSql += ",tb1.J201501 as tb1_J201501"
        sSql += ",tb1.J201502 as tb1_J201502"
        sSql += ",tb1.J201503 as tb1_J201503"
        sSql += ",tb1.J201504 as tb1_J201504"
        sSql += ",tb1.J201505 as tb1_J201505"
        sSql += ",tb1.J201506 as tb1_J201506"
        sSql += ",tb1.J201507 as tb1_J201507"
        sSql += ",tb1.J201508 as tb1_J201508"
        sSql += ",tb1.J201509 as tb1_J201509"
        sSql += ",tb1.J201510 as tb1_J201510"
        sSql += ",tb1.J201511 as tb1_J201511"
        sSql += ",tb1.J201512 as tb1_J201512"
        sSql += ",tb1.J201513 as tb1_J201513"
        sSql += ",tb1.J201514 as tb1_J201514"
        sSql += ",tb1.J201515 as tb1_J201515"
        sSql += ",tb1.J201601 as tb1_J201601"
        sSql += ",tb1.J201602 as tb1_J201602"
        sSql += ",tb1.J201603 as tb1_J201603"
        sSql += ",tb1.J201604 as tb1_J201604"
        sSql += ",tb1.J201605 as tb1_J201605"
        sSql += ",tb1.J201606 as tb1_J201606"
        sSql += ",tb1.J201607 as tb1_J201607"
        sSql += ",tb1.J201608 as tb1_J201608"
        sSql += ",tb1.J201609 as tb1_J201609"
        sSql += ",tb1.J201610 as tb1_J201610"
        sSql += ",tb1.J201611 as tb1_J201611"
        sSql += ",tb1.J201612 as tb1_J201612"
        sSql += ",tb1.J201613 as tb1_J201613"
        sSql += ",tb1.J201614 as tb1_J201614"
        sSql += ",tb1.J201615 as tb1_J201615"
        sSql += ",tb1.J201701 as tb1_J201701"
        sSql += ",tb1.J201702 as tb1_J201702"
        sSql += ",tb1.J201703 as tb1_J201703"
        sSql += ",tb1.J201704 as tb1_J201704"
        sSql += ",tb1.J201705 as tb1_J201705"
        sSql += ",tb1.J201706 as tb1_J201706"
        sSql += ",tb1.J201707 as tb1_J201707"
        sSql += ",tb1.J201708 as tb1_J201708"
        sSql += ",tb1.J201709 as tb1_J201709"
        sSql += ",tb1.J201710 as tb1_J201710"
        sSql += ",tb1.J201711 as tb1_J201711"
        sSql += ",tb1.J201712 as tb1_J201712"
        sSql += ",tb1.J201713 as tb1_J201713"
        sSql += ",tb1.J201714 as tb1_J201714"
        sSql += ",tb1.J201715 as tb1_J201715"
        sSql += ",tb1.J201801 as tb1_J201801"
        sSql += ",tb1.J201802 as tb1_J201802"
        sSql += ",tb1.J201803 as tb1_J201803"
        sSql += ",tb1.J201804 as tb1_J201804"
        sSql += ",tb1.J201805 as tb1_J201805"
        sSql += ",tb1.J201806 as tb1_J201806"
        sSql += ",tb1.J201807 as tb1_J201807"
        sSql += ",tb1.J201808 as tb1_J201808"
        sSql += ",tb1.J201809 as tb1_J201809"
        sSql += ",tb1.J201810 as tb1_J201810"
        sSql += ",tb1.J201811 as tb1_J201811"
        sSql += ",tb1.J201812 as tb1_J201812"
        sSql += ",tb1.J201813 as tb1_J201813"
        sSql += ",tb1.J201814 as tb1_J201814"
        sSql += ",tb1.J201815 as tb1_J201815"
        sSql += ",tb1.J201901 as tb1_J201901"
        sSql += ",tb1.J201902 as tb1_J201902"
        sSql += ",tb1.J201903 as tb1_J201903"
        sSql += ",tb1.J201904 as tb1_J201904"
        sSql += ",tb1.J201905 as tb1_J201905"
        sSql += ",tb1.J201906 as tb1_J201906"
        sSql += ",tb1.J201907 as tb1_J201907"
        sSql += ",tb1.J201908 as tb1_J201908"
        sSql += ",tb1.J201909 as tb1_J201909"
        sSql += ",tb1.J201910 as tb1_J201910"
        sSql += ",tb1.J201911 as tb1_J201911"
        sSql += ",tb1.J201912 as tb1_J201912"
        sSql += ",tb1.J201913 as tb1_J201913"
        sSql += ",tb1.J201914 as tb1_J201914"
        sSql += ",tb1.J201915 as tb1_J201915"
        ' DIV selects which of the fifteen slots a row's values go into. It is compared against
        ' each of 16 to 30 in every block of If tests below.
        sSql += ",tb2.DIV as tb2_DIV"
        ' J0010 to J0019 are the ten source values per row. J0010 is later written as a quoted
        ' string, while J0011 to J0019 are written as bare text.
        sSql += ",tb2.J0010 as tb2_J0010"
        sSql += ",tb2.J0011 as tb2_J0011"
        sSql += ",tb2.J0012 as tb2_J0012"
        sSql += ",tb2.J0013 as tb2_J0013"
        sSql += ",tb2.J0014 as tb2_J0014"
        sSql += ",tb2.J0015 as tb2_J0015"
        sSql += ",tb2.J0016 as tb2_J0016"
        sSql += ",tb2.J0017 as tb2_J0017"
        sSql += ",tb2.J0018 as tb2_J0018"
        sSql += ",tb2.J0019 as tb2_J0019"
        ' Because this is an inner join, a JISYFINP2 row with no JISY08F11C partner on all three
        ' key columns is never returned and so is never updated.
        sSql += " from JISYFINP2 as tb1"
        ' All three of NENDO, TCD and HCD must match. One JISYFINP2 row can pair with several
        ' JISY08F11C rows that differ only by DIV, giving one reader row, and one UPDATE, per DIV
        ' against the same target row.
        sSql += " inner join JISY08F11C as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, so both 16 and 30 are kept. This range is what makes exactly one
        ' branch in each block of fifteen If tests below apply to a row; a DIV outside it would
        ' add no column at all.
        sSql += " where tb2.DIV between 16 and 30"
        ' NENDO is compared as a quoted string, with each single quote in gﾈﾝﾄﾞ doubled so it
        ' stays inside the literal. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted unquoted, so its ToString text must
        ' be a valid numeric literal. Ordering by DIV makes the updates for a given key run from
        ' slot 01 upward.
        sSql += " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"
        Try
            ' The reader is opened on the shared db object, and that same object runs every UPDATE
            ' inside the loop while this reader is still being read.
            dr = db.ExecuteSql2(sSql, -1)
            ' When nothing matches, the loop is skipped, no UPDATE is sent, and execution still
            ' reaches fReturn = True.
            If dr.HasRows Then
                ' Each pass builds one complete UPDATE from scratch; apart from the reader
                ' position, no state carries over from one row to the next.
                While dr.Read
                    Dim sUpdate As String
                    ' Restarted for every row, so assignments from an earlier DIV never leak into
                    ' the next statement.
                    sUpdate = "UPDATE JISYFINP2 SET "
                    ' NENDO is set to its own current value. This gives the SET list a first
                    ' assignment, so every column after it can be appended with a leading comma
                    ' without special-casing the first one.
                    sUpdate += " NENDO =  " & "'" & Replace(dr("tb1_NENDO").ToString, "'", "''") & "'"
                    ' Only one of these fifteen tests is true for any row returned by the query.
                    ' Each test reads dr("tb2_DIV") again; with DIV 16 the J0010 value goes to
                    ' J201001.
                    If dr("tb2_DIV") = 16 Then
                        ' Unlike the later groups, J0010 is always wrapped in quotes with inner
                        ' quotes doubled. A NULL source therefore becomes the empty literal ''
                        ' rather than SQL NULL, and since this text lies before nullPos, the final
                        ' NULL substitution does not touch it.
                        sUpdate += ",J201001 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    ' Each step of one in DIV moves one slot along: DIV 17 writes slot 02,
                    ' J201002.
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201002 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201003 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201004 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201005 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201006 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201007 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201008 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201009 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    ' DIV 25 minus 15 gives slot 10, so J0010 lands in J201010.
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201010 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201011 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201012 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201013 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201014 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    ' DIV 30 is the last slot, 15, which ends group 10 at J201015.
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201015 =  " & "'" & Replace(dr("tb2_J0010").ToString, "'", "''") & "'"
                    End If
                    ' nullPos marks where the bare numeric assignments begin. Everything before
                    ' it, the NENDO assignment and the quoted J0010 assignment, is kept out of the
                    ' NULL substitution at the end.
                    Dim nullPos As Integer = sUpdate.Length
                    ' J0011 to J0019 are appended without quotes. So each value's ToString text must
                    ' be a valid numeric literal; a null one is given NULL. ToString follows the
                    ' current culture, so the decimal separator matters for fractional values.
                    If dr("tb2_DIV") = 16 Then
                        ' Every assignment from here on is written as "=  " followed by the raw
                        ' value text. An empty value leaves nothing between those two spaces and
                        ' the next comma, and that gap is exactly what the substitution later
                        ' looks for.
                        sUpdate += ",J201101 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201102 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201103 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201104 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        ' Worked example for DIV 20: 20 minus 15 gives slot 05. This row writes
                        ' J201005 from J0010 and J201105 through J201905 from J0011 through J0019,
                        ' which is ten columns plus NENDO.
                        sUpdate += ",J201105 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201106 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201107 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201108 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201109 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201110 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201111 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201112 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201113 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201114 =  " & dr("tb2_J0011").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201115 =  " & dr("tb2_J0011").ToString
                    End If

                    ' Group 12 follows the same pattern, with J0012 going to J2012 plus the slot,
                    ' again appended without quotes.
                    If dr("tb2_DIV") = 16 Then
                        sUpdate += ",J201201 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201202 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201203 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201204 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201205 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201206 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201207 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201208 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201209 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201210 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201211 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201212 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201213 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201214 =  " & dr("tb2_J0012").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201215 =  " & dr("tb2_J0012").ToString
                    End If

                    ' Group 13 takes J0013. The two spaces after every equals sign must stay
                    ' exactly as written, because the NULL substitution searches for the literal
                    ' text "=  ,".
                    If dr("tb2_DIV") = 16 Then
                        sUpdate += ",J201301 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201302 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201303 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201304 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201305 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201306 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201307 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201308 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201309 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201310 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201311 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201312 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201313 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201314 =  " & dr("tb2_J0013").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201315 =  " & dr("tb2_J0013").ToString
                    End If

                    ' The groups are appended in ascending order. For DIV 16 the SET list
                    ' therefore reads J201001, J201101, J201201 and so on up to J201901.
                    If dr("tb2_DIV") = 16 Then
                        sUpdate += ",J201401 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201402 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201403 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201404 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201405 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201406 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201407 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201408 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201409 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201410 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201411 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201412 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201413 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201414 =  " & dr("tb2_J0014").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201415 =  " & dr("tb2_J0014").ToString
                    End If

                    ' Group 15: the group number in the target name always matches the last two
                    ' digits of the source column, so J0015 goes to J2015 plus the slot.
                    If dr("tb2_DIV") = 16 Then
                        sUpdate += ",J201501 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201502 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201503 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201504 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201505 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201506 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201507 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201508 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201509 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201510 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201511 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201512 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201513 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201514 =  " & dr("tb2_J0015").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201515 =  " & dr("tb2_J0015").ToString
                    End If

                    ' Group 16, fed by J0016, with one slot written per DIV as before.
                    If dr("tb2_DIV") = 16 Then
                        sUpdate += ",J201601 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201602 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201603 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201604 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201605 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201606 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201607 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201608 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201609 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201610 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201611 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201612 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201613 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201614 =  " & dr("tb2_J0016").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201615 =  " & dr("tb2_J0016").ToString
                    End If

                    ' Group 17, fed by J0017; like the other bare groups, its value text goes into
                    ' the statement exactly as ToString renders it.
                    If dr("tb2_DIV") = 16 Then
                        sUpdate += ",J201701 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201702 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201703 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201704 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201705 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201706 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201707 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201708 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201709 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201710 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201711 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201712 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201713 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201714 =  " & dr("tb2_J0017").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201715 =  " & dr("tb2_J0017").ToString
                    End If

                    ' Group 18, fed by J0018.
                    If dr("tb2_DIV") = 16 Then
                        sUpdate += ",J201801 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201802 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201803 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201804 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201805 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201806 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201807 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201808 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201809 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201810 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201811 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201812 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201813 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201814 =  " & dr("tb2_J0018").ToString
                    End If
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201815 =  " & dr("tb2_J0018").ToString
                    End If

                    ' Group 19 is the last block appended, so its assignment ends the string. If
                    ' J0019 is NULL, the text ends in "=  " with no following comma, which is why
                    ' a comma is added before the substitution.
                    If dr("tb2_DIV") = 16 Then
                        sUpdate += ",J201901 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 17 Then
                        sUpdate += ",J201902 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 18 Then
                        sUpdate += ",J201903 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 19 Then
                        sUpdate += ",J201904 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 20 Then
                        sUpdate += ",J201905 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 21 Then
                        sUpdate += ",J201906 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 22 Then
                        sUpdate += ",J201907 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 23 Then
                        sUpdate += ",J201908 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 24 Then
                        sUpdate += ",J201909 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 25 Then
                        sUpdate += ",J201910 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 26 Then
                        sUpdate += ",J201911 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 27 Then
                        sUpdate += ",J201912 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 28 Then
                        sUpdate += ",J201913 =  " & dr("tb2_J0019").ToString
                    End If
                    If dr("tb2_DIV") = 29 Then
                        sUpdate += ",J201914 =  " & dr("tb2_J0019").ToString
                    End If
                    ' DIV 30 writes J201915, the final slot of the final group.
                    If dr("tb2_DIV") = 30 Then
                        sUpdate += ",J201915 =  " & dr("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sUpdate = sUpdate.Substring(0, nullPos) & (sUpdate.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause addresses the JISYFINP2 row this reader row came from,
                    ' using the same three key columns as the join. NENDO is quoted and escaped as
                    ' in the SET list. TCD and HCD are appended unquoted straight from the reader,
                    ' so their text must be numeric literals.
                    sUpdate += " where NENDO = " & "'" & Replace(dr("tb1_NENDO").ToString, "'", "''") & "'" & " and TCD = " & dr("tb1_TCD") & " and HCD = " & dr("tb1_HCD") & ";"
                    ' Each statement runs before the next Read, so updates for lower DIV values
                    ' are sent first. If one fails, the loop stops at that row and later rows are
                    ' not written by this call.
                    db.ExecuteSql(sUpdate, -1)
                End While
            End If
            ' Reached only when the loop finishes without an exception, including when no rows
            ' matched.
            fReturn = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so the caller can see which routine failed and still reach the
            ' original stack trace.
            Throw New Exception("J07013FS6 " & ex.Message, ex)
        Finally
            ' dr is still Nothing if ExecuteSql2 threw, and this test skips Dispose in that case.
            ' Otherwise the reader is released whether the loop completed or failed partway.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Assigning to the function name sets the return value. Because the Catch always throws,
        ' the value returned here can only be True.
        J07013FS6 = fReturn
    End Function
End Class
