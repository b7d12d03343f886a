' Copies the figures of JISY09F21B into slot columns of JISYFINP2 for one year, taken from gﾈﾝﾄﾞ,
' and one TCD value, taken from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single joined SELECT finds each JISYFINP2 row
' that has JISY09F21B rows with DIV 16 to 24. For each joined row, one UPDATE statement is built
' as text and run at once through db while the reader stays open. DIV chooses the slot: DIV minus
' 15 gives the last two digits of each target column, so DIV 16 fills the ...01 columns and DIV 24
' fills the ...09 columns. Option Strict Off lets the loop compare the Object returned by dr.Item
' straight against integer literals.
Option Strict Off
Option Explicit On
Imports iTextSharp.text.pdf
Imports iTextSharp.text



Partial Public Class ClsPrtput

    ' テーブル更新(Update.Insert.Delete)
    '   気付4　22年度事業から追加
    Public Function J08021FZS6() As Boolean

        ' The reader is declared outside the Try so that the Finally block can dispose it whether
        ' the query, the loop or an update fails.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' Assigning the function name sets the return value. It stays False only until the end of
        ' the Try block, and any failure leaves through the rethrow in the Catch block, so a
        ' caller sees either True or an exception.
        J08021FZS6 = False
        ' Each column in the SELECT list gets a tb1_ or tb2_ alias because both tables share
        ' NENDO, TCD and HCD. The loop reads values back by these aliases, so renaming one here
        ' means changing the matching dr.Item name too.
        Dim strSQL As String = "select "

        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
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
        ' From tb2 the loop reads DIV, which picks the slot, and J0010 to J0019, the ten values
        ' copied into that slot.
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


        ' JISYFINP2 is both the source of the key values here and the table that each UPDATE below
        ' writes to.
        strSQL &= " from JISYFINP2 as tb1"
        ' The join pairs each JISYFINP2 row with every JISY09F21B row that shares its year, TCD
        ' and HCD. One JISYFINP2 row can therefore appear up to nine times, once per DIV, or more
        ' often if a DIV repeats for the same key.
        strSQL &= " inner join JISY09F21B as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Limiting DIV to 16..24 means each of the ten If blocks below matches exactly one of its
        ' nine lines per row. It also drops rows with a NULL DIV, since NULL fails BETWEEN, so
        ' dr.Item("tb2_DIV") is never DBNull in the loop.
        strSQL &= " where tb2.DIV between 16 and 24"
        ' The year is inserted as a quoted string with its single quotes doubled, while the TCD
        ' value is appended unquoted and so must render as a number. Ordering by DIV makes the
        ' updates run slot by slot. If two rows share both key and DIV, the one updated last wins,
        ' and this ORDER BY does not fix which one that is.
        strSQL &= " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & " order by tb2.DIV" & ";"

        Try

            ' ExecuteSql2 supplies the reader that drives the loop, and ExecuteSql below runs each
            ' built UPDATE.
            dr = db.ExecuteSql2(strSQL, -1)
            ' When the query returns no rows, the loop is skipped and the function still returns
            ' True, with JISYFINP2 left untouched.
            If dr.HasRows Then
                While dr.Read()
                    ' The year and J0010 are escaped by doubling single quotes because both are
                    ' placed inside quoted SQL literals below.
                    Dim strNendo As String = Replace(dr.Item("tb1_NENDO").ToString, "'", "''")
                    ' J0010 is the only tb2 value written as text. A NULL J0010 gives an empty
                    ' ToString result, so it is stored as the empty string '' rather than NULL.
                    Dim strJ0010 As String = Replace(dr.Item("tb2_J0010").ToString, "'", "''")
                    Dim strSQLu As String = "UPDATE JISYFINP2 SET "
                    ' The WHERE clause matches the same year, so setting NENDO to its own value
                    ' changes nothing. It gives the SET list a first item, which lets every
                    ' following assignment begin with a comma.
                    strSQLu += " NENDO =  " & "'" + strNendo + "'"
                    ' Worked example: a row with DIV 18 matches only the third line of each block,
                    ' so J0010 goes to J201003, J0011 to J201103, and so on up to J0019 into
                    ' J201903. Each DIV writes its own set of columns, so several DIV rows for the
                    ' same key fill different slots without overwriting one another.
                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201001 =  " & "'" + strJ0010 + "'"
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201002 =  " & "'" + strJ0010 + "'"
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201003 =  " & "'" + strJ0010 + "'"
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201004 =  " & "'" + strJ0010 + "'"
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201005 =  " & "'" + strJ0010 + "'"
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201006 =  " & "'" + strJ0010 + "'"
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201007 =  " & "'" + strJ0010 + "'"
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201008 =  " & "'" + strJ0010 + "'"
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201009 =  " & "'" + strJ0010 + "'"

                    ' nullPos marks where the unquoted numeric assignments begin. The NULL rewrite
                    ' after the blocks scans only the text after this point, so the quoted NENDO
                    ' and J0010 values are never altered by it, whatever characters they contain.
                    Dim nullPos As Integer = strSQLu.Length
                    ' The nine figure blocks follow the same rule: tb2 column J001n goes to J201n
                    ' plus the slot. For DIV 20, the value of J0013 goes to J201305. These values
                    ' are appended without quotes or escaping, so each must render as a SQL
                    ' number literal; a null one is given NULL before the WHERE clause is added.
                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201101 =  " + dr.Item("tb2_J0011").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201102 =  " + dr.Item("tb2_J0011").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201103 =  " + dr.Item("tb2_J0011").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201104 =  " + dr.Item("tb2_J0011").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201105 =  " + dr.Item("tb2_J0011").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201106 =  " + dr.Item("tb2_J0011").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201107 =  " + dr.Item("tb2_J0011").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201108 =  " + dr.Item("tb2_J0011").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201109 =  " + dr.Item("tb2_J0011").ToString

                    ' Each block appends exactly one assignment per row. After all nine numeric
                    ' blocks, the text past nullPos holds nine assignments of the form ",J201203 =
                    ' 42", each with two spaces after the equals sign.
                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201201 =  " + dr.Item("tb2_J0012").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201202 =  " + dr.Item("tb2_J0012").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201203 =  " + dr.Item("tb2_J0012").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201204 =  " + dr.Item("tb2_J0012").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201205 =  " + dr.Item("tb2_J0012").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201206 =  " + dr.Item("tb2_J0012").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201207 =  " + dr.Item("tb2_J0012").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201208 =  " + dr.Item("tb2_J0012").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201209 =  " + dr.Item("tb2_J0012").ToString

                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201301 =  " + dr.Item("tb2_J0013").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201302 =  " + dr.Item("tb2_J0013").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201303 =  " + dr.Item("tb2_J0013").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201304 =  " + dr.Item("tb2_J0013").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201305 =  " + dr.Item("tb2_J0013").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201306 =  " + dr.Item("tb2_J0013").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201307 =  " + dr.Item("tb2_J0013").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201308 =  " + dr.Item("tb2_J0013").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201309 =  " + dr.Item("tb2_J0013").ToString

                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201401 =  " + dr.Item("tb2_J0014").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201402 =  " + dr.Item("tb2_J0014").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201403 =  " + dr.Item("tb2_J0014").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201404 =  " + dr.Item("tb2_J0014").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201405 =  " + dr.Item("tb2_J0014").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201406 =  " + dr.Item("tb2_J0014").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201407 =  " + dr.Item("tb2_J0014").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201408 =  " + dr.Item("tb2_J0014").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201409 =  " + dr.Item("tb2_J0014").ToString

                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201501 =  " + dr.Item("tb2_J0015").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201502 =  " + dr.Item("tb2_J0015").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201503 =  " + dr.Item("tb2_J0015").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201504 =  " + dr.Item("tb2_J0015").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201505 =  " + dr.Item("tb2_J0015").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201506 =  " + dr.Item("tb2_J0015").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201507 =  " + dr.Item("tb2_J0015").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201508 =  " + dr.Item("tb2_J0015").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201509 =  " + dr.Item("tb2_J0015").ToString

                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201601 =  " + dr.Item("tb2_J0016").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201602 =  " + dr.Item("tb2_J0016").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201603 =  " + dr.Item("tb2_J0016").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201604 =  " + dr.Item("tb2_J0016").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201605 =  " + dr.Item("tb2_J0016").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201606 =  " + dr.Item("tb2_J0016").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201607 =  " + dr.Item("tb2_J0016").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201608 =  " + dr.Item("tb2_J0016").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201609 =  " + dr.Item("tb2_J0016").ToString

                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201701 =  " + dr.Item("tb2_J0017").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201702 =  " + dr.Item("tb2_J0017").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201703 =  " + dr.Item("tb2_J0017").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201704 =  " + dr.Item("tb2_J0017").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201705 =  " + dr.Item("tb2_J0017").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201706 =  " + dr.Item("tb2_J0017").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201707 =  " + dr.Item("tb2_J0017").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201708 =  " + dr.Item("tb2_J0017").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201709 =  " + dr.Item("tb2_J0017").ToString

                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201801 =  " + dr.Item("tb2_J0018").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201802 =  " + dr.Item("tb2_J0018").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201803 =  " + dr.Item("tb2_J0018").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201804 =  " + dr.Item("tb2_J0018").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201805 =  " + dr.Item("tb2_J0018").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201806 =  " + dr.Item("tb2_J0018").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201807 =  " + dr.Item("tb2_J0018").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201808 =  " + dr.Item("tb2_J0018").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201809 =  " + dr.Item("tb2_J0018").ToString

                    ' The J0019 block writes the last assignment, which has no comma after it. The
                    ' rewrite that follows appends one, so every empty value appears as "=  ," and
                    ' becomes "=  NULL,", and TrimEnd then removes the added comma. For DIV 16
                    ' with J0012 NULL, a tail such as ",J201101 =  5,J201201 =  ,J201301 =  7"
                    ' becomes ",J201101 =  5,J201201 =  NULL,J201301 =  7". The match depends on
                    ' the exact two-space spacing, so changing the spacing in any assignment line
                    ' would stop the NULL substitution.
                    If dr.Item("tb2_DIV") = 16 Then strSQLu += ",J201901 =  " + dr.Item("tb2_J0019").ToString
                    If dr.Item("tb2_DIV") = 17 Then strSQLu += ",J201902 =  " + dr.Item("tb2_J0019").ToString
                    If dr.Item("tb2_DIV") = 18 Then strSQLu += ",J201903 =  " + dr.Item("tb2_J0019").ToString
                    If dr.Item("tb2_DIV") = 19 Then strSQLu += ",J201904 =  " + dr.Item("tb2_J0019").ToString
                    If dr.Item("tb2_DIV") = 20 Then strSQLu += ",J201905 =  " + dr.Item("tb2_J0019").ToString
                    If dr.Item("tb2_DIV") = 21 Then strSQLu += ",J201906 =  " + dr.Item("tb2_J0019").ToString
                    If dr.Item("tb2_DIV") = 22 Then strSQLu += ",J201907 =  " + dr.Item("tb2_J0019").ToString
                    If dr.Item("tb2_DIV") = 23 Then strSQLu += ",J201908 =  " + dr.Item("tb2_J0019").ToString
                    If dr.Item("tb2_DIV") = 24 Then strSQLu += ",J201909 =  " + dr.Item("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQLu = strSQLu.Substring(0, nullPos) & (strSQLu.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses the tb1 key values from the same reader row, so each
                    ' UPDATE targets the JISYFINP2 row that the join matched. TCD and HCD are
                    ' appended unquoted and must render as numbers.
                    strSQLu += " where NENDO = '" & strNendo & "'" _
                        & " and TCD = " & dr.Item("tb1_TCD") _
                        & " and HCD = " & dr.Item("tb1_HCD") & ";"


                    ' Each UPDATE runs while the reader is still positioned on its row, one
                    ' statement per joined row. If a statement fails, the loop ends through the
                    ' Catch block, and later rows are not processed.
                    db.ExecuteSql(strSQLu, -1)
                End While
            End If


            ' This line is reached only after every joined row has had its UPDATE run, including
            ' the case with no rows at all.
            J08021FZS6 = True
        Catch ex As Exception
            ' The rethrow puts the function name in front of the message and keeps the original
            ' exception as InnerException, so callers can tell which step failed and still see the
            ' original stack trace.
            Throw New Exception("J08021FZS6 " + ex.Message, ex)
        Finally
            ' The null check covers a failure inside ExecuteSql2 that happens before the reader is
            ' assigned.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

End Class
