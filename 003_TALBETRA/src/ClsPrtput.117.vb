' Copies values from rows of JISY08F41A into the matching JISYFINP2 rows for the year in gﾈﾝﾄﾞ and
' the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Both globals and the db object are shared with the rest of the class
' and must be set before the call. One SELECT joins the two tables on NENDO, TCD and HCD and keeps
' only DIV 10 to 18. Each joined row is then turned into one UPDATE statement, whose target column
' suffix is chosen from DIV, and run at once through db.ExecuteSql. Option Strict Off is what lets
' the loop compare reader values with integers and join them into strings through late binding.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class ClsPrtput

    ''' <summary>
    ''' 前期加算額連動更新(過去の都府県分へのセット)
    ''' </summary>
    Public Function J07045FS6() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader, even when building or running the query throws first.
        Dim RS As OdbcDataReader = Nothing
        ' Stays False until the whole loop has finished. Because the Catch block rethrows, the
        ' function never actually returns False: it either returns True or throws.
        Dim blnRet As Boolean = False
        Dim sql As String = ""

        ' Every selected column gets an alias with its table prefix (tb1_ or tb2_). Both tables
        ' have NENDO, TCD and HCD, so without the prefixes the reader would hold duplicate names
        ' and RS("...") lookups would be ambiguous.
        sql = "select "
        ' The three tb1 key columns are read back for each row to build the WHERE clause of its
        ' UPDATE.
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        ' tb1 columns follow the pattern J20 + group (10 to 19) + slot (01 to 15). For example,
        ' J201203 is group 12, slot 03. The loop below writes only slots 01 to 09, one slot per
        ' DIV value, so slots 10 to 15 are selected but never changed by this method.
        sql = sql & ",tb1.J201001 as tb1_J201001"
        sql = sql & ",tb1.J201002 as tb1_J201002"
        sql = sql & ",tb1.J201003 as tb1_J201003"
        sql = sql & ",tb1.J201004 as tb1_J201004"
        sql = sql & ",tb1.J201005 as tb1_J201005"
        sql = sql & ",tb1.J201006 as tb1_J201006"
        sql = sql & ",tb1.J201007 as tb1_J201007"
        sql = sql & ",tb1.J201008 as tb1_J201008"
        sql = sql & ",tb1.J201009 as tb1_J201009"
        sql = sql & ",tb1.J201010 as tb1_J201010"
        sql = sql & ",tb1.J201011 as tb1_J201011"
        sql = sql & ",tb1.J201012 as tb1_J201012"
        sql = sql & ",tb1.J201013 as tb1_J201013"
        sql = sql & ",tb1.J201014 as tb1_J201014"
        sql = sql & ",tb1.J201015 as tb1_J201015"
        ' Group 11 of tb1, slots 01 to 15. It is filled from tb2.J0011, as are groups 12 to 19
        ' from J0012 to J0019 further down.
        sql = sql & ",tb1.J201101 as tb1_J201101"
        sql = sql & ",tb1.J201102 as tb1_J201102"
        sql = sql & ",tb1.J201103 as tb1_J201103"
        sql = sql & ",tb1.J201104 as tb1_J201104"
        sql = sql & ",tb1.J201105 as tb1_J201105"
        sql = sql & ",tb1.J201106 as tb1_J201106"
        sql = sql & ",tb1.J201107 as tb1_J201107"
        sql = sql & ",tb1.J201108 as tb1_J201108"
        sql = sql & ",tb1.J201109 as tb1_J201109"
        sql = sql & ",tb1.J201110 as tb1_J201110"
        sql = sql & ",tb1.J201111 as tb1_J201111"
        sql = sql & ",tb1.J201112 as tb1_J201112"
        sql = sql & ",tb1.J201113 as tb1_J201113"
        sql = sql & ",tb1.J201114 as tb1_J201114"
        sql = sql & ",tb1.J201115 as tb1_J201115"
        sql = sql & ",tb1.J201201 as tb1_J201201"
        sql = sql & ",tb1.J201202 as tb1_J201202"
        sql = sql & ",tb1.J201203 as tb1_J201203"
        sql = sql & ",tb1.J201204 as tb1_J201204"
        sql = sql & ",tb1.J201205 as tb1_J201205"
        sql = sql & ",tb1.J201206 as tb1_J201206"
        sql = sql & ",tb1.J201207 as tb1_J201207"
        sql = sql & ",tb1.J201208 as tb1_J201208"
        sql = sql & ",tb1.J201209 as tb1_J201209"
        sql = sql & ",tb1.J201210 as tb1_J201210"
        sql = sql & ",tb1.J201211 as tb1_J201211"
        sql = sql & ",tb1.J201212 as tb1_J201212"
        sql = sql & ",tb1.J201213 as tb1_J201213"
        sql = sql & ",tb1.J201214 as tb1_J201214"
        sql = sql & ",tb1.J201215 as tb1_J201215"
        sql = sql & ",tb1.J201301 as tb1_J201301"
        sql = sql & ",tb1.J201302 as tb1_J201302"
        sql = sql & ",tb1.J201303 as tb1_J201303"
        sql = sql & ",tb1.J201304 as tb1_J201304"
        sql = sql & ",tb1.J201305 as tb1_J201305"
        sql = sql & ",tb1.J201306 as tb1_J201306"
        sql = sql & ",tb1.J201307 as tb1_J201307"
        sql = sql & ",tb1.J201308 as tb1_J201308"
        sql = sql & ",tb1.J201309 as tb1_J201309"
        sql = sql & ",tb1.J201310 as tb1_J201310"
        sql = sql & ",tb1.J201311 as tb1_J201311"
        sql = sql & ",tb1.J201312 as tb1_J201312"
        sql = sql & ",tb1.J201313 as tb1_J201313"
        sql = sql & ",tb1.J201314 as tb1_J201314"
        sql = sql & ",tb1.J201315 as tb1_J201315"
        sql = sql & ",tb1.J201401 as tb1_J201401"
        sql = sql & ",tb1.J201402 as tb1_J201402"
        sql = sql & ",tb1.J201403 as tb1_J201403"
        sql = sql & ",tb1.J201404 as tb1_J201404"
        sql = sql & ",tb1.J201405 as tb1_J201405"
        sql = sql & ",tb1.J201406 as tb1_J201406"
        sql = sql & ",tb1.J201407 as tb1_J201407"
        sql = sql & ",tb1.J201408 as tb1_J201408"
        sql = sql & ",tb1.J201409 as tb1_J201409"
        sql = sql & ",tb1.J201410 as tb1_J201410"
        sql = sql & ",tb1.J201411 as tb1_J201411"
        sql = sql & ",tb1.J201412 as tb1_J201412"
        sql = sql & ",tb1.J201413 as tb1_J201413"
        sql = sql & ",tb1.J201414 as tb1_J201414"
        sql = sql & ",tb1.J201415 as tb1_J201415"
        sql = sql & ",tb1.J201501 as tb1_J201501"
        sql = sql & ",tb1.J201502 as tb1_J201502"
        sql = sql & ",tb1.J201503 as tb1_J201503"
        sql = sql & ",tb1.J201504 as tb1_J201504"
        sql = sql & ",tb1.J201505 as tb1_J201505"
        sql = sql & ",tb1.J201506 as tb1_J201506"
        sql = sql & ",tb1.J201507 as tb1_J201507"
        sql = sql & ",tb1.J201508 as tb1_J201508"
        sql = sql & ",tb1.J201509 as tb1_J201509"
        sql = sql & ",tb1.J201510 as tb1_J201510"
        sql = sql & ",tb1.J201511 as tb1_J201511"
        sql = sql & ",tb1.J201512 as tb1_J201512"
        sql = sql & ",tb1.J201513 as tb1_J201513"
        sql = sql & ",tb1.J201514 as tb1_J201514"
        sql = sql & ",tb1.J201515 as tb1_J201515"
        sql = sql & ",tb1.J201601 as tb1_J201601"
        sql = sql & ",tb1.J201602 as tb1_J201602"
        sql = sql & ",tb1.J201603 as tb1_J201603"
        sql = sql & ",tb1.J201604 as tb1_J201604"
        sql = sql & ",tb1.J201605 as tb1_J201605"
        sql = sql & ",tb1.J201606 as tb1_J201606"
        sql = sql & ",tb1.J201607 as tb1_J201607"
        sql = sql & ",tb1.J201608 as tb1_J201608"
        sql = sql & ",tb1.J201609 as tb1_J201609"
        sql = sql & ",tb1.J201610 as tb1_J201610"
        sql = sql & ",tb1.J201611 as tb1_J201611"
        sql = sql & ",tb1.J201612 as tb1_J201612"
        sql = sql & ",tb1.J201613 as tb1_J201613"
        sql = sql & ",tb1.J201614 as tb1_J201614"
        sql = sql & ",tb1.J201615 as tb1_J201615"
        sql = sql & ",tb1.J201701 as tb1_J201701"
        sql = sql & ",tb1.J201702 as tb1_J201702"
        sql = sql & ",tb1.J201703 as tb1_J201703"
        sql = sql & ",tb1.J201704 as tb1_J201704"
        sql = sql & ",tb1.J201705 as tb1_J201705"
        sql = sql & ",tb1.J201706 as tb1_J201706"
        sql = sql & ",tb1.J201707 as tb1_J201707"
        sql = sql & ",tb1.J201708 as tb1_J201708"
        sql = sql & ",tb1.J201709 as tb1_J201709"
        sql = sql & ",tb1.J201710 as tb1_J201710"
        sql = sql & ",tb1.J201711 as tb1_J201711"
        sql = sql & ",tb1.J201712 as tb1_J201712"
        sql = sql & ",tb1.J201713 as tb1_J201713"
        sql = sql & ",tb1.J201714 as tb1_J201714"
        sql = sql & ",tb1.J201715 as tb1_J201715"
        sql = sql & ",tb1.J201801 as tb1_J201801"
        sql = sql & ",tb1.J201802 as tb1_J201802"
        sql = sql & ",tb1.J201803 as tb1_J201803"
        sql = sql & ",tb1.J201804 as tb1_J201804"
        sql = sql & ",tb1.J201805 as tb1_J201805"
        sql = sql & ",tb1.J201806 as tb1_J201806"
        sql = sql & ",tb1.J201807 as tb1_J201807"
        sql = sql & ",tb1.J201808 as tb1_J201808"
        sql = sql & ",tb1.J201809 as tb1_J201809"
        sql = sql & ",tb1.J201810 as tb1_J201810"
        sql = sql & ",tb1.J201811 as tb1_J201811"
        sql = sql & ",tb1.J201812 as tb1_J201812"
        sql = sql & ",tb1.J201813 as tb1_J201813"
        sql = sql & ",tb1.J201814 as tb1_J201814"
        sql = sql & ",tb1.J201815 as tb1_J201815"
        sql = sql & ",tb1.J201901 as tb1_J201901"
        sql = sql & ",tb1.J201902 as tb1_J201902"
        sql = sql & ",tb1.J201903 as tb1_J201903"
        sql = sql & ",tb1.J201904 as tb1_J201904"
        sql = sql & ",tb1.J201905 as tb1_J201905"
        sql = sql & ",tb1.J201906 as tb1_J201906"
        sql = sql & ",tb1.J201907 as tb1_J201907"
        sql = sql & ",tb1.J201908 as tb1_J201908"
        sql = sql & ",tb1.J201909 as tb1_J201909"
        sql = sql & ",tb1.J201910 as tb1_J201910"
        sql = sql & ",tb1.J201911 as tb1_J201911"
        sql = sql & ",tb1.J201912 as tb1_J201912"
        sql = sql & ",tb1.J201913 as tb1_J201913"
        sql = sql & ",tb1.J201914 as tb1_J201914"
        sql = sql & ",tb1.J201915 as tb1_J201915"
        ' DIV picks which tb1 slot every group receives. Slot = DIV − 9, so DIV 10 writes slot 01
        ' and DIV 18 writes slot 09.
        sql = sql & ",tb2.DIV as tb2_DIV"
        ' J0010 to J0019 are the source values. J001n always goes to tb1 group J201n, at the slot
        ' chosen by DIV.
        sql = sql & ",tb2.J0010 as tb2_J0010"
        sql = sql & ",tb2.J0011 as tb2_J0011"
        sql = sql & ",tb2.J0012 as tb2_J0012"
        sql = sql & ",tb2.J0013 as tb2_J0013"
        sql = sql & ",tb2.J0014 as tb2_J0014"
        sql = sql & ",tb2.J0015 as tb2_J0015"
        sql = sql & ",tb2.J0016 as tb2_J0016"
        sql = sql & ",tb2.J0017 as tb2_J0017"
        sql = sql & ",tb2.J0018 as tb2_J0018"
        sql = sql & ",tb2.J0019 as tb2_J0019"
        ' JISYFINP2 is both the source of the key columns and the table the loop later updates.
        sql = sql & " from JISYFINP2 as tb1"
        ' Because this is an inner join, a tb1 row with no tb2 row for the same key produces no
        ' result and is left untouched. The same holds for a tb2 row with no tb1 row. Equality in
        ' the join also drops rows whose key columns are NULL, so the keys read later are never
        ' NULL.
        sql = sql & " inner join JISY08F41A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN is inclusive, so exactly nine DIV values (10 to 18) get through, one for each of
        ' slots 01 to 09. A NULL DIV fails the test and is dropped, so every row the loop sees
        ' matches exactly one branch in each group below.
        sql = sql & " where tb2.DIV between 10 and 18"
        ' NENDO is compared as quoted text and TCD as an unquoted number. Sorting by DIV makes the
        ' updates for one key run in slot order 01, 02 and so on up to 09.
        sql = sql & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try

            ' Returns an open OdbcDataReader over the joined rows. It stays open while the UPDATEs
            ' below are run.
            RS = db.ExecuteSql2(sql, -1)

            ' When nothing matches, the loop is skipped and blnRet still becomes True, so an empty
            ' result counts as success.
            If RS.HasRows Then
                ' Each joined row becomes one UPDATE. A tb1 row that has several tb2 rows with
                ' different DIV values is updated once for each of them, and each update touches a
                ' different slot.
                Do While RS.Read
                    ' Rebuilt from an empty start on every row, so no assignment from an earlier
                    ' row carries over.
                    Dim sqlsetupdateSQL As String
                    ' SET starts with NENDO assigned its own value. This gives a fixed first
                    ' assignment, so every later assignment can begin with a comma whichever DIV
                    ' branch fires, and the key itself does not change.
                    sqlsetupdateSQL = "UPDATE JISYFINP2 SET "
                    ' Single quotes are doubled so that a value containing an apostrophe stays
                    ' inside the SQL string literal.
                    sqlsetupdateSQL = sqlsetupdateSQL & " NENDO =  " & "'" + RS("tb1_NENDO").ToString().Replace("'", "''") + "'"
                    ' Group 10 is the only group written as a quoted string literal. An empty
                    ' source value therefore becomes '' rather than NULL, because it sits before
                    ' nullPos and is outside the NULL replacement.
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201001 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    ' Same pattern for DIV 11: J0010 goes to slot 02, giving ",J201002 =
                    ' '<J0010>'".
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201002 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201003 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201004 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    ' For DIV 14: 14 − 9 = 5, so J0010 is written to J201005.
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201005 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201006 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201007 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201008 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    ' DIV 18 is the highest value the query lets through, so slot 09 is the last
                    ' slot this method can write.
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201009 =  " & "'" + RS("tb2_J0010").ToString().Replace("'", "''") + "'"
                    End If
                    ' Marks where the unquoted numeric assignments begin. After all groups are
                    ' added, the Substring/Replace line further down works only on the text after
                    ' this point. That tail gets an extra trailing comma so that the last
                    ' assignment also matches "=  ,", and TrimEnd then removes that comma. For
                    ' example, ",J201103 =  ,J201203 =  5" becomes ",J201103 =  NULL,J201203 =
                    ' 5". Limiting the change to the tail means a quoted J0010 value that happens
                    ' to contain "=  ," is left unchanged.
                    Dim nullPos As Integer = sqlsetupdateSQL.Length
                    ' Groups 11 to 19 are added without quotes, so their values go into the SQL as
                    ' they come from the reader. For DIV 13, this first group adds ",J201104 =
                    ' <J0011>".
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201101 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201102 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201103 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201104 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201105 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201106 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201107 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201108 =  " & RS("tb2_J0011").ToString
                    End If
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201109 =  " & RS("tb2_J0011").ToString
                    End If
                    ' Group 12 takes J0012. For example, DIV 15 adds ",J201206 =  <J0012>".
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201201 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201202 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201203 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201204 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201205 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201206 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201207 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201208 =  " & RS("tb2_J0012").ToString
                    End If
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201209 =  " & RS("tb2_J0012").ToString
                    End If
                    ' Group 13 takes J0013 at the same slot. DIV 10 adds ",J201301 =  <J0013>".
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201301 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201302 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201303 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201304 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201305 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201306 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201307 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201308 =  " & RS("tb2_J0013").ToString
                    End If
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201309 =  " & RS("tb2_J0013").ToString
                    End If
                    ' Group 14 takes J0014. DIV 17 (17 − 9 = 8) adds ",J201408 =  <J0014>".
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201401 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201402 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201403 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201404 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201405 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201406 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201407 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201408 =  " & RS("tb2_J0014").ToString
                    End If
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201409 =  " & RS("tb2_J0014").ToString
                    End If
                    ' Group 15 takes J0015, again one branch per DIV value 10 to 18.
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201501 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201502 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201503 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201504 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201505 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201506 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201507 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201508 =  " & RS("tb2_J0015").ToString
                    End If
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201509 =  " & RS("tb2_J0015").ToString
                    End If
                    ' Group 16 takes J0016. DIV 12 adds ",J201603 =  <J0016>".
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201601 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201602 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201603 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201604 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201605 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201606 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201607 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201608 =  " & RS("tb2_J0016").ToString
                    End If
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201609 =  " & RS("tb2_J0016").ToString
                    End If
                    ' Group 17 takes J0017. DIV 16 adds ",J201707 =  <J0017>".
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201701 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201702 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201703 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201704 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201705 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201706 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201707 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201708 =  " & RS("tb2_J0017").ToString
                    End If
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201709 =  " & RS("tb2_J0017").ToString
                    End If
                    ' Group 18 takes J0018. DIV 11 adds ",J201802 =  <J0018>".
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201801 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201802 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201803 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201804 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201805 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201806 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201807 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201808 =  " & RS("tb2_J0018").ToString
                    End If
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201809 =  " & RS("tb2_J0018").ToString
                    End If
                    ' Group 19 takes J0019. After this group, each statement holds eleven
                    ' assignments: NENDO, one quoted group-10 value and nine numeric values for
                    ' groups 11 to 19, all at the same slot.
                    If RS("tb2_DIV") = 10 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201901 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 11 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201902 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 12 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201903 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 13 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201904 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 14 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201905 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 15 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201906 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 16 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201907 =  " & RS("tb2_J0019").ToString
                    End If
                    If RS("tb2_DIV") = 17 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201908 =  " & RS("tb2_J0019").ToString
                    End If
                    ' With DIV 17, the full SET list is NENDO, J201008, J201108, J201208 and so on
                    ' up to J201908. Any empty numeric value among them is turned into NULL on the
                    ' next line.
                    If RS("tb2_DIV") = 18 Then
                        sqlsetupdateSQL = sqlsetupdateSQL & ",J201909 =  " & RS("tb2_J0019").ToString
                    End If
                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    sqlsetupdateSQL = sqlsetupdateSQL.Substring(0, nullPos) & (sqlsetupdateSQL.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The target row is found by the tb1 key that was read. The inner join
                    ' guarantees it equals the tb2 key, so each UPDATE hits the tb1 row that was
                    ' joined to this tb2 row.
                    sqlsetupdateSQL = sqlsetupdateSQL & " where NENDO = " & "'" & RS("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' TCD and HCD are joined in unquoted through late binding, so they go into the
                    ' SQL as numbers. The join has already ruled out NULL keys, so these never
                    ' come out as empty text.
                    sqlsetupdateSQL = sqlsetupdateSQL & " and TCD = " & RS("tb1_TCD")
                    sqlsetupdateSQL = sqlsetupdateSQL & " and HCD = " & RS("tb1_HCD") & ";"

                    ' Runs the statement at once, one row at a time, while the reader is still
                    ' open. This method opens no transaction of its own.
                    db.ExecuteSql(sqlsetupdateSQL, -1)
                Loop
            End If

            ' Reached only after every joined row has produced and run its UPDATE.
            blnRet = True
        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException. A caller therefore learns of a failure through the exception, not
            ' through a False result.
            Throw New Exception("J07045FS6 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader is always released once it
            ' exists. It is skipped only when ExecuteSql2 never returned one.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
        ' Returns True on normal completion, including when no rows matched.
        Return blnRet
    End Function
End Class
