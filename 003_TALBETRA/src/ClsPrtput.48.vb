' Copies values from rows of JISY08F21D into slots of JISYFINP2 for one year and one TCD. It sends
' one joined select and then one UPDATE for each joined row. The select text is built column by
' column, run through db.ExecuteSql2, and read forward with an OdbcDataReader. For each row, the
' DIV value chooses which slot of each of ten column groups receives the row's ten source values.
' Each UPDATE text is assembled in a fixed order: a NENDO self-assignment, the quoted J0010 value,
' the nine unquoted values, a NULL patch for empty unquoted values, and a key filter. The year,
' the TCD and the db object are shared state from outside the method, any failure is rethrown with
' the method name attached, and the reader is disposed on every path.
Option Explicit On
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrtput


    ''' <summary>
    ''' FS6テーブルのデータをD21からFINPにコピー
    ''' </summary>
    Public Function J07023FS6() As Boolean
        ' Copies the ten values J0010 to J0019 of each JISY08F21D row with DIV 10 to 18 into the
        ' JISYFINP2 row that has the same NENDO, TCD and HCD. The year comes from gﾈﾝﾄﾞ and TCD
        ' from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The method returns True or throws; the shown paths never return
        ' False.
        Dim myReader As OdbcDataReader = Nothing
        Dim Ret As Boolean = False
        ' SqlWk holds only the select text. Each update is built in its own SqlWkUpd, which is
        ' declared inside the loop so that it starts again from "UPDATE JISYFINP2 SET " for every
        ' row.
        Dim SqlWk As String = ""

        ' The select reads the key and the J2010xx to J2019xx columns from tb1 and the DIV and
        ' J0010 to J0019 columns from tb2. Every column is given an alias with a tb1_ or tb2_
        ' prefix, and the reader looks values up by those aliases.
        SqlWk = "select "
        ' The three key columns are read back in the loop to build each update's NENDO
        ' self-assignment and its where clause. Their aliases must stay in step with the Item
        ' lookups there, or the lookups fail at run time.
        SqlWk = SqlWk & " tb1.NENDO as tb1_NENDO"
        SqlWk = SqlWk & ",tb1.TCD as tb1_TCD"
        SqlWk = SqlWk & ",tb1.HCD as tb1_HCD"
        ' The target columns form a grid named J20, then a two-digit group from 10 to 19, then a
        ' two-digit slot from 01 to 15. Ten groups of fifteen slots give the 150 tb1 columns
        ' listed here, and J201407, for example, is group 14, slot 07. This first run of fifteen
        ' is group 10.
        SqlWk = SqlWk & ",tb1.J201001 as tb1_J201001"
        SqlWk = SqlWk & ",tb1.J201002 as tb1_J201002"
        SqlWk = SqlWk & ",tb1.J201003 as tb1_J201003"
        SqlWk = SqlWk & ",tb1.J201004 as tb1_J201004"
        SqlWk = SqlWk & ",tb1.J201005 as tb1_J201005"
        SqlWk = SqlWk & ",tb1.J201006 as tb1_J201006"
        SqlWk = SqlWk & ",tb1.J201007 as tb1_J201007"
        SqlWk = SqlWk & ",tb1.J201008 as tb1_J201008"
        SqlWk = SqlWk & ",tb1.J201009 as tb1_J201009"
        SqlWk = SqlWk & ",tb1.J201010 as tb1_J201010"
        SqlWk = SqlWk & ",tb1.J201011 as tb1_J201011"
        SqlWk = SqlWk & ",tb1.J201012 as tb1_J201012"
        SqlWk = SqlWk & ",tb1.J201013 as tb1_J201013"
        SqlWk = SqlWk & ",tb1.J201014 as tb1_J201014"
        SqlWk = SqlWk & ",tb1.J201015 as tb1_J201015"
        ' Group 11 starts here. Each later group repeats the same fifteen slots in the same order,
        ' and the list ends with group 19 at J201915.
        SqlWk = SqlWk & ",tb1.J201101 as tb1_J201101"
        SqlWk = SqlWk & ",tb1.J201102 as tb1_J201102"
        SqlWk = SqlWk & ",tb1.J201103 as tb1_J201103"
        SqlWk = SqlWk & ",tb1.J201104 as tb1_J201104"
        SqlWk = SqlWk & ",tb1.J201105 as tb1_J201105"
        SqlWk = SqlWk & ",tb1.J201106 as tb1_J201106"
        SqlWk = SqlWk & ",tb1.J201107 as tb1_J201107"
        SqlWk = SqlWk & ",tb1.J201108 as tb1_J201108"
        SqlWk = SqlWk & ",tb1.J201109 as tb1_J201109"
        SqlWk = SqlWk & ",tb1.J201110 as tb1_J201110"
        SqlWk = SqlWk & ",tb1.J201111 as tb1_J201111"
        SqlWk = SqlWk & ",tb1.J201112 as tb1_J201112"
        SqlWk = SqlWk & ",tb1.J201113 as tb1_J201113"
        SqlWk = SqlWk & ",tb1.J201114 as tb1_J201114"
        SqlWk = SqlWk & ",tb1.J201115 as tb1_J201115"
        SqlWk = SqlWk & ",tb1.J201201 as tb1_J201201"
        SqlWk = SqlWk & ",tb1.J201202 as tb1_J201202"
        SqlWk = SqlWk & ",tb1.J201203 as tb1_J201203"
        SqlWk = SqlWk & ",tb1.J201204 as tb1_J201204"
        SqlWk = SqlWk & ",tb1.J201205 as tb1_J201205"
        SqlWk = SqlWk & ",tb1.J201206 as tb1_J201206"
        SqlWk = SqlWk & ",tb1.J201207 as tb1_J201207"
        SqlWk = SqlWk & ",tb1.J201208 as tb1_J201208"
        SqlWk = SqlWk & ",tb1.J201209 as tb1_J201209"
        SqlWk = SqlWk & ",tb1.J201210 as tb1_J201210"
        SqlWk = SqlWk & ",tb1.J201211 as tb1_J201211"
        SqlWk = SqlWk & ",tb1.J201212 as tb1_J201212"
        SqlWk = SqlWk & ",tb1.J201213 as tb1_J201213"
        SqlWk = SqlWk & ",tb1.J201214 as tb1_J201214"
        SqlWk = SqlWk & ",tb1.J201215 as tb1_J201215"
        SqlWk = SqlWk & ",tb1.J201301 as tb1_J201301"
        SqlWk = SqlWk & ",tb1.J201302 as tb1_J201302"
        SqlWk = SqlWk & ",tb1.J201303 as tb1_J201303"
        SqlWk = SqlWk & ",tb1.J201304 as tb1_J201304"
        SqlWk = SqlWk & ",tb1.J201305 as tb1_J201305"
        SqlWk = SqlWk & ",tb1.J201306 as tb1_J201306"
        SqlWk = SqlWk & ",tb1.J201307 as tb1_J201307"
        SqlWk = SqlWk & ",tb1.J201308 as tb1_J201308"
        SqlWk = SqlWk & ",tb1.J201309 as tb1_J201309"
        SqlWk = SqlWk & ",tb1.J201310 as tb1_J201310"
        SqlWk = SqlWk & ",tb1.J201311 as tb1_J201311"
        SqlWk = SqlWk & ",tb1.J201312 as tb1_J201312"
        SqlWk = SqlWk & ",tb1.J201313 as tb1_J201313"
        SqlWk = SqlWk & ",tb1.J201314 as tb1_J201314"
        SqlWk = SqlWk & ",tb1.J201315 as tb1_J201315"
        SqlWk = SqlWk & ",tb1.J201401 as tb1_J201401"
        SqlWk = SqlWk & ",tb1.J201402 as tb1_J201402"
        SqlWk = SqlWk & ",tb1.J201403 as tb1_J201403"
        SqlWk = SqlWk & ",tb1.J201404 as tb1_J201404"
        SqlWk = SqlWk & ",tb1.J201405 as tb1_J201405"
        SqlWk = SqlWk & ",tb1.J201406 as tb1_J201406"
        SqlWk = SqlWk & ",tb1.J201407 as tb1_J201407"
        SqlWk = SqlWk & ",tb1.J201408 as tb1_J201408"
        SqlWk = SqlWk & ",tb1.J201409 as tb1_J201409"
        SqlWk = SqlWk & ",tb1.J201410 as tb1_J201410"
        SqlWk = SqlWk & ",tb1.J201411 as tb1_J201411"
        SqlWk = SqlWk & ",tb1.J201412 as tb1_J201412"
        SqlWk = SqlWk & ",tb1.J201413 as tb1_J201413"
        SqlWk = SqlWk & ",tb1.J201414 as tb1_J201414"
        SqlWk = SqlWk & ",tb1.J201415 as tb1_J201415"
        SqlWk = SqlWk & ",tb1.J201501 as tb1_J201501"
        SqlWk = SqlWk & ",tb1.J201502 as tb1_J201502"
        SqlWk = SqlWk & ",tb1.J201503 as tb1_J201503"
        SqlWk = SqlWk & ",tb1.J201504 as tb1_J201504"
        SqlWk = SqlWk & ",tb1.J201505 as tb1_J201505"
        SqlWk = SqlWk & ",tb1.J201506 as tb1_J201506"
        SqlWk = SqlWk & ",tb1.J201507 as tb1_J201507"
        SqlWk = SqlWk & ",tb1.J201508 as tb1_J201508"
        SqlWk = SqlWk & ",tb1.J201509 as tb1_J201509"
        SqlWk = SqlWk & ",tb1.J201510 as tb1_J201510"
        SqlWk = SqlWk & ",tb1.J201511 as tb1_J201511"
        SqlWk = SqlWk & ",tb1.J201512 as tb1_J201512"
        SqlWk = SqlWk & ",tb1.J201513 as tb1_J201513"
        SqlWk = SqlWk & ",tb1.J201514 as tb1_J201514"
        SqlWk = SqlWk & ",tb1.J201515 as tb1_J201515"
        SqlWk = SqlWk & ",tb1.J201601 as tb1_J201601"
        SqlWk = SqlWk & ",tb1.J201602 as tb1_J201602"
        SqlWk = SqlWk & ",tb1.J201603 as tb1_J201603"
        SqlWk = SqlWk & ",tb1.J201604 as tb1_J201604"
        SqlWk = SqlWk & ",tb1.J201605 as tb1_J201605"
        SqlWk = SqlWk & ",tb1.J201606 as tb1_J201606"
        SqlWk = SqlWk & ",tb1.J201607 as tb1_J201607"
        SqlWk = SqlWk & ",tb1.J201608 as tb1_J201608"
        SqlWk = SqlWk & ",tb1.J201609 as tb1_J201609"
        SqlWk = SqlWk & ",tb1.J201610 as tb1_J201610"
        SqlWk = SqlWk & ",tb1.J201611 as tb1_J201611"
        SqlWk = SqlWk & ",tb1.J201612 as tb1_J201612"
        SqlWk = SqlWk & ",tb1.J201613 as tb1_J201613"
        SqlWk = SqlWk & ",tb1.J201614 as tb1_J201614"
        SqlWk = SqlWk & ",tb1.J201615 as tb1_J201615"
        SqlWk = SqlWk & ",tb1.J201701 as tb1_J201701"
        SqlWk = SqlWk & ",tb1.J201702 as tb1_J201702"
        SqlWk = SqlWk & ",tb1.J201703 as tb1_J201703"
        SqlWk = SqlWk & ",tb1.J201704 as tb1_J201704"
        SqlWk = SqlWk & ",tb1.J201705 as tb1_J201705"
        SqlWk = SqlWk & ",tb1.J201706 as tb1_J201706"
        SqlWk = SqlWk & ",tb1.J201707 as tb1_J201707"
        SqlWk = SqlWk & ",tb1.J201708 as tb1_J201708"
        SqlWk = SqlWk & ",tb1.J201709 as tb1_J201709"
        SqlWk = SqlWk & ",tb1.J201710 as tb1_J201710"
        SqlWk = SqlWk & ",tb1.J201711 as tb1_J201711"
        SqlWk = SqlWk & ",tb1.J201712 as tb1_J201712"
        SqlWk = SqlWk & ",tb1.J201713 as tb1_J201713"
        SqlWk = SqlWk & ",tb1.J201714 as tb1_J201714"
        SqlWk = SqlWk & ",tb1.J201715 as tb1_J201715"
        SqlWk = SqlWk & ",tb1.J201801 as tb1_J201801"
        SqlWk = SqlWk & ",tb1.J201802 as tb1_J201802"
        SqlWk = SqlWk & ",tb1.J201803 as tb1_J201803"
        SqlWk = SqlWk & ",tb1.J201804 as tb1_J201804"
        SqlWk = SqlWk & ",tb1.J201805 as tb1_J201805"
        SqlWk = SqlWk & ",tb1.J201806 as tb1_J201806"
        SqlWk = SqlWk & ",tb1.J201807 as tb1_J201807"
        SqlWk = SqlWk & ",tb1.J201808 as tb1_J201808"
        SqlWk = SqlWk & ",tb1.J201809 as tb1_J201809"
        SqlWk = SqlWk & ",tb1.J201810 as tb1_J201810"
        SqlWk = SqlWk & ",tb1.J201811 as tb1_J201811"
        SqlWk = SqlWk & ",tb1.J201812 as tb1_J201812"
        SqlWk = SqlWk & ",tb1.J201813 as tb1_J201813"
        SqlWk = SqlWk & ",tb1.J201814 as tb1_J201814"
        SqlWk = SqlWk & ",tb1.J201815 as tb1_J201815"
        SqlWk = SqlWk & ",tb1.J201901 as tb1_J201901"
        SqlWk = SqlWk & ",tb1.J201902 as tb1_J201902"
        SqlWk = SqlWk & ",tb1.J201903 as tb1_J201903"
        SqlWk = SqlWk & ",tb1.J201904 as tb1_J201904"
        SqlWk = SqlWk & ",tb1.J201905 as tb1_J201905"
        SqlWk = SqlWk & ",tb1.J201906 as tb1_J201906"
        SqlWk = SqlWk & ",tb1.J201907 as tb1_J201907"
        SqlWk = SqlWk & ",tb1.J201908 as tb1_J201908"
        SqlWk = SqlWk & ",tb1.J201909 as tb1_J201909"
        SqlWk = SqlWk & ",tb1.J201910 as tb1_J201910"
        SqlWk = SqlWk & ",tb1.J201911 as tb1_J201911"
        SqlWk = SqlWk & ",tb1.J201912 as tb1_J201912"
        SqlWk = SqlWk & ",tb1.J201913 as tb1_J201913"
        SqlWk = SqlWk & ",tb1.J201914 as tb1_J201914"
        SqlWk = SqlWk & ",tb1.J201915 as tb1_J201915"
        ' DIV is the only source column that steers the loop. It decides which slot in every group
        ' the row's values go to, and it is never written to the target.
        SqlWk = SqlWk & ",tb2.DIV as tb2_DIV"
        ' Source column J001n feeds target group J201n for n from 0 to 9. So J0010 always lands in
        ' group 10 and J0019 in group 19, whatever the DIV; only the slot changes.
        SqlWk = SqlWk & ",tb2.J0010 as tb2_J0010"
        SqlWk = SqlWk & ",tb2.J0011 as tb2_J0011"
        SqlWk = SqlWk & ",tb2.J0012 as tb2_J0012"
        SqlWk = SqlWk & ",tb2.J0013 as tb2_J0013"
        SqlWk = SqlWk & ",tb2.J0014 as tb2_J0014"
        SqlWk = SqlWk & ",tb2.J0015 as tb2_J0015"
        SqlWk = SqlWk & ",tb2.J0016 as tb2_J0016"
        SqlWk = SqlWk & ",tb2.J0017 as tb2_J0017"
        SqlWk = SqlWk & ",tb2.J0018 as tb2_J0018"
        SqlWk = SqlWk & ",tb2.J0019 as tb2_J0019"
        ' JISYFINP2 is both the table read here and the table updated in the loop. If it held two
        ' rows with the same NENDO, TCD and HCD, the join would return each matching source row
        ' twice, and the same update would be sent twice.
        SqlWk = SqlWk & " from JISYFINP2 as tb1"
        ' The join pairs each target row with every source row that has the same NENDO, TCD and
        ' HCD. One JISYFINP2 row can therefore appear up to nine times, once per DIV, and each
        ' appearance fills a different slot.
        SqlWk = SqlWk & " inner join JISY08F21D as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Only DIV 10 to 18 have a slot mapping below. Widening this range without adding branches
        ' would send updates that set nothing but NENDO.
        SqlWk = SqlWk & " where tb2.DIV between 10 and 18"
        ' NENDO is compared as a quoted string, with single quotes doubled so the value stays one
        ' literal. TCD is placed without quotes, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a number.
        SqlWk = SqlWk & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Rows are handled in DIV order. If two source rows share the same key and DIV, both write
        ' the same slot and the one read last wins. The query does not fix the order within one
        ' DIV.
        SqlWk = SqlWk & " order by tb2.DIV;"

        ' The Try covers both the select and every update, so a failure in either one is reported
        ' the same way through the Catch below.
        Try
            ' ExecuteSql2 returns a reader over the joined rows. The loop below reads it forward
            ' only and once, and myReader is declared outside the Try so that the Finally block
            ' can reach it.
            myReader = db.ExecuteSql2(SqlWk, -1)

            ' When nothing matches, no update is sent and the method still reports success.
            If myReader.HasRows Then
                ' Read moves to the next joined row and returns False after the last one, which
                ' ends the loop. Every value used to build an update is read from the current row,
                ' so nothing carries over from one pass to the next.
                Do Until Not myReader.Read
                    ' One UPDATE is built and sent for each joined row, not one per target row. A
                    ' target row is therefore written once for each of its DIV values.
                    Dim SqlWkUpd As String = "UPDATE JISYFINP2 SET "

                    ' NENDO is set to its own value, so the row does not change, but every later
                    ' assignment can then start with a comma. The statement stays valid whichever
                    ' DIV branch runs.
                    SqlWkUpd += " NENDO =  " & "'" + Replace(myReader.Item("tb1_NENDO").ToString, "'", "''") + "'"

                    ' The DIV picks the slot, as DIV minus 9 in two digits, and the source column
                    ' number picks the group, as J20 followed by its last two digits. For example,
                    ' a DIV 12 row writes J0010 to J201003, J0011 to J201103, and so on through
                    ' J0019 to J201903. DIV 10 lands in slot 01 and DIV 18 in slot 09, so slots 10
                    ' to 15 are never written here.
                    If myReader.Item("tb2_DIV") = 10 Then
                        ' Item returns an Object, so comparing it with 10 uses late binding, which
                        ' Option Strict On would not allow. The where clause keeps DIV between 10
                        ' and 18, and that filter also drops NULL DIV rows, so these tests never
                        ' see DBNull. For a whole-number DIV, exactly one of the nine tests in
                        ' each group is true.
                        SqlWkUpd += ",J201001 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201002 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201003 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201004 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201005 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201006 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201007 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201008 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        ' The J0010 value goes through Replace, so an apostrophe inside it is
                        ' doubled and the text stays one quoted literal. A value a'b, for example,
                        ' is written as 'a''b'.
                        SqlWkUpd += ",J201009 =  " & "'" + Replace(myReader.Item("tb2_J0010").ToString, "'", "''") + "'"
                    End If

                    ' nullPos marks the end of the J0010 assignment, so the NULL patch below works
                    ' only on the nine unquoted assignments. A NULL J0010 has already become the
                    ' quoted empty text '' and is written as an empty string, not as NULL. Take a
                    ' DIV 12 row with J0013 NULL and J0014 equal to 5: it leaves ,J201303 =
                    ' ,J201403 =  5 in the tail, and the patch turns that into ,J201303 =
                    ' NULL,J201403 =  5.
                    Dim nullPos As Integer = SqlWkUpd.Length
                    ' J0011 to J0019 are written without quotes, so they must hold numeric text.
                    ' Only J0010 is quoted and has its quotes escaped.
                    If myReader.Item("tb2_DIV") = 10 Then
                        ' Group 11 receives J0011. Every assignment here uses = followed by two
                        ' spaces, and the NULL patch searches for exactly that text followed by a
                        ' comma. A branch written with other spacing would leave an empty value
                        ' unpatched and the statement incomplete. The value is the text that
                        ' ToString gives for the column's type, which for numeric types follows
                        ' the current culture's number format.
                        SqlWkUpd += ",J201101 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201102 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201103 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201104 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201105 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201106 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201107 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201108 =  " & myReader.Item("tb2_J0011").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        SqlWkUpd += ",J201109 =  " & myReader.Item("tb2_J0011").ToString
                    End If

                    ' Group 12 receives J0012, in slot DIV minus 9 like every other group. A DIV
                    ' 16 row, for instance, writes J201207.
                    If myReader.Item("tb2_DIV") = 10 Then
                        SqlWkUpd += ",J201201 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201202 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201203 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201204 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201205 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201206 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201207 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201208 =  " & myReader.Item("tb2_J0012").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        SqlWkUpd += ",J201209 =  " & myReader.Item("tb2_J0012").ToString
                    End If

                    ' Group 13 receives J0013. A DIV 10 row writes J201301, and a DIV 18 row
                    ' writes J201309, the highest slot this method reaches.
                    If myReader.Item("tb2_DIV") = 10 Then
                        SqlWkUpd += ",J201301 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201302 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201303 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201304 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201305 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201306 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201307 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201308 =  " & myReader.Item("tb2_J0013").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        SqlWkUpd += ",J201309 =  " & myReader.Item("tb2_J0013").ToString
                    End If

                    ' Group 14 receives J0014. A DIV 14 row writes J201405, because 14 minus 9
                    ' gives slot 05.
                    If myReader.Item("tb2_DIV") = 10 Then
                        SqlWkUpd += ",J201401 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201402 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201403 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201404 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201405 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201406 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201407 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201408 =  " & myReader.Item("tb2_J0014").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        SqlWkUpd += ",J201409 =  " & myReader.Item("tb2_J0014").ToString
                    End If

                    ' Group 15 receives J0015. A DIV 15 row holding 250 in J0015 adds ,J201506 =
                    ' 250 to the statement.
                    If myReader.Item("tb2_DIV") = 10 Then
                        SqlWkUpd += ",J201501 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201502 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201503 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201504 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201505 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201506 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201507 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201508 =  " & myReader.Item("tb2_J0015").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        SqlWkUpd += ",J201509 =  " & myReader.Item("tb2_J0015").ToString
                    End If

                    ' Group 16 receives J0016. A DIV 11 row writes J201602.
                    If myReader.Item("tb2_DIV") = 10 Then
                        SqlWkUpd += ",J201601 =  " & myReader.Item("tb2_J0016").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201602 =  " & myReader.Item("tb2_J0016").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201603 =  " & myReader.Item("tb2_J0016").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201604 =  " & myReader.Item("tb2_J0016").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201605 =  " & myReader.Item("tb2_J0016").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201606 =  " & myReader.Item("tb2_J0016").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201607 =  " & myReader.Item("tb2_J0016").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201608 =  " & myReader.Item("tb2_J0016").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        SqlWkUpd += ",J201609 =  " & myReader.Item("tb2_J0016").ToString
                    End If

                    ' Group 17 receives J0017. A DIV 17 row writes J201708.
                    If myReader.Item("tb2_DIV") = 10 Then
                        SqlWkUpd += ",J201701 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201702 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201703 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201704 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201705 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201706 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201707 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201708 =  " & myReader.Item("tb2_J0017").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        SqlWkUpd += ",J201709 =  " & myReader.Item("tb2_J0017").ToString
                    End If

                    ' Group 18 receives J0018. A DIV 13 row writes J201804.
                    If myReader.Item("tb2_DIV") = 10 Then
                        SqlWkUpd += ",J201801 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201802 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201803 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201804 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201805 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201806 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201807 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201808 =  " & myReader.Item("tb2_J0018").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        SqlWkUpd += ",J201809 =  " & myReader.Item("tb2_J0018").ToString
                    End If

                    ' Group 19 is the last group. After it, a whole-number DIV in range has added
                    ' exactly ten assignments, one per group, all into the same slot number, on
                    ' top of the NENDO self-assignment.
                    If myReader.Item("tb2_DIV") = 10 Then
                        SqlWkUpd += ",J201901 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 11 Then
                        SqlWkUpd += ",J201902 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 12 Then
                        SqlWkUpd += ",J201903 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 13 Then
                        SqlWkUpd += ",J201904 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 14 Then
                        SqlWkUpd += ",J201905 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 15 Then
                        SqlWkUpd += ",J201906 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 16 Then
                        SqlWkUpd += ",J201907 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 17 Then
                        SqlWkUpd += ",J201908 =  " & myReader.Item("tb2_J0019").ToString
                    End If
                    If myReader.Item("tb2_DIV") = 18 Then
                        ' Each row touches only its own slot, so the DIV rows for one key fill
                        ' slots 01 to 09 of every group through separate updates. A slot with no
                        ' matching DIV row keeps whatever the table already held there, because
                        ' this method never clears it.
                        SqlWkUpd += ",J201909 =  " & myReader.Item("tb2_J0019").ToString
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    SqlWkUpd = SqlWkUpd.Substring(0, nullPos) & (SqlWkUpd.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The target row is found by the key read from tb1, the same three columns the
                    ' join used. Every JISYFINP2 row with this NENDO, TCD and HCD gets the values.
                    SqlWkUpd += " where NENDO = '" & Replace(myReader.Item("tb1_NENDO").ToString, "'", "''") & "'"
                    ' TCD and HCD are written unquoted, the same as in the select, so they must be
                    ' numeric.
                    SqlWkUpd += " and TCD = " & myReader.Item("tb1_TCD")
                    ' The semicolon ends the statement before it is sent. The join matches on
                    ' equality, so no row with a NULL NENDO, TCD or HCD comes back, and the key
                    ' values placed here are never empty.
                    SqlWkUpd += " and HCD = " & myReader.Item("tb1_HCD") & ";"
                    ' Each update is sent on its own while the reader is still open. An exception
                    ' here stops the loop, and updates already sent for earlier rows are not
                    ' undone by this method.
                    db.ExecuteSql(SqlWkUpd, -1)
                Loop
            End If
            ' This is reached only after every row read has been updated without an exception.
            Ret = True

        Catch ex As Exception
            ' The method name is put in front of the message so the caller can tell which copy
            ' step failed. The original exception is kept as the inner exception.
            Throw New Exception("J07023FS6 " & ex.Message, ex)
        Finally
            ' Dispose runs after success and also after the Catch throws, so the reader is
            ' released before the wrapped exception reaches the caller. The Nothing check covers
            ' the case where ExecuteSql2 failed and no reader was ever assigned.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        ' This line runs only when the Try block finished without an exception, so it hands back
        ' the value set just after the loop.
        Return Ret
    End Function


End Class
