' Fills the numbered slots of JISYFINP3 from the category rows of JISY08F121Z, with one UPDATE for
' each joined row. One SELECT joins the two tables on NENDO, TCD and HCD. It is limited to the
' year in gﾈﾝﾄﾞ, the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and DIV 31 to 45, and sorted by DIV. The loop turns
' each row's DIV into a slot number and builds an UPDATE that writes nine source columns into the
' nine target columns for that slot, then runs it through db.ExecuteSql before reading the next
' row. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and db come from the class, so they must be set before the call.
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrtput

    '***************************************************************************************************
    '　機能：行政報告_貸借対照表_03表（1)　データ移送
    '　引数：(IN)
    '　　　：(OUT)
    '　戻値：True=処理成功、False=処理失敗
    '***************************************************************************************************
    Function J07011FZS7() As Boolean
        ' Copies the category rows 31 to 45 of JISY08F121Z into the matching slots of JISYFINP3
        ' for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The reader starts as Nothing so the Finally block can tell
        ' whether one was opened.
        Dim dataReader As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the whole read-and-update pass finishes without an exception.
        Dim returnCode As Boolean = False
        ' Holds the single SELECT that drives the loop. It is built once and is not changed after
        ' the query runs.
        Dim strSQL As String
        ' Holds the UPDATE for the current row only. It is rebuilt on every pass of the loop and
        ' sent to db.ExecuteSql.
        Dim strSQL2 As String

        ' Every selected column gets an alias with a tb1_ or tb2_ prefix, because both tables have
        ' NENDO, TCD and HCD. The loop reads fields by these alias names, so renaming an alias
        ' here means changing every matching dataReader(...) lookup below.
        strSQL = "select "
        ' tb1_NENDO, tb1_TCD and tb1_HCD are the key values that the loop copies into the WHERE
        ' clause of each UPDATE. NENDO is written quoted and the other two unquoted.
        strSQL = strSQL & " tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        ' The tb1 columns follow the pattern J30 + group + slot. The group is 10 to 15 or 17 to
        ' 19, and the slot is 01 to 15, giving nine groups of fifteen, 135 columns. There is no
        ' J3016 group, just as no J0016 column is selected from tb2.
        strSQL = strSQL & ",tb1.J301001 as tb1_J301001"
        strSQL = strSQL & ",tb1.J301002 as tb1_J301002"
        strSQL = strSQL & ",tb1.J301003 as tb1_J301003"
        strSQL = strSQL & ",tb1.J301004 as tb1_J301004"
        strSQL = strSQL & ",tb1.J301005 as tb1_J301005"
        strSQL = strSQL & ",tb1.J301006 as tb1_J301006"
        strSQL = strSQL & ",tb1.J301007 as tb1_J301007"
        strSQL = strSQL & ",tb1.J301008 as tb1_J301008"
        strSQL = strSQL & ",tb1.J301009 as tb1_J301009"
        strSQL = strSQL & ",tb1.J301010 as tb1_J301010"
        strSQL = strSQL & ",tb1.J301011 as tb1_J301011"
        strSQL = strSQL & ",tb1.J301012 as tb1_J301012"
        strSQL = strSQL & ",tb1.J301013 as tb1_J301013"
        strSQL = strSQL & ",tb1.J301014 as tb1_J301014"
        strSQL = strSQL & ",tb1.J301015 as tb1_J301015"
        ' Group 11 starts here. Slot nn of this group is the one the loop assigns from J0011 when
        ' DIV is 30 + nn, for example DIV 34 writes J301104.
        strSQL = strSQL & ",tb1.J301101 as tb1_J301101"
        strSQL = strSQL & ",tb1.J301102 as tb1_J301102"
        strSQL = strSQL & ",tb1.J301103 as tb1_J301103"
        strSQL = strSQL & ",tb1.J301104 as tb1_J301104"
        strSQL = strSQL & ",tb1.J301105 as tb1_J301105"
        strSQL = strSQL & ",tb1.J301106 as tb1_J301106"
        strSQL = strSQL & ",tb1.J301107 as tb1_J301107"
        strSQL = strSQL & ",tb1.J301108 as tb1_J301108"
        strSQL = strSQL & ",tb1.J301109 as tb1_J301109"
        strSQL = strSQL & ",tb1.J301110 as tb1_J301110"
        strSQL = strSQL & ",tb1.J301111 as tb1_J301111"
        strSQL = strSQL & ",tb1.J301112 as tb1_J301112"
        strSQL = strSQL & ",tb1.J301113 as tb1_J301113"
        strSQL = strSQL & ",tb1.J301114 as tb1_J301114"
        strSQL = strSQL & ",tb1.J301115 as tb1_J301115"
        ' Group 12 is filled from J0012. Slot 15, J301215, belongs to DIV 45, the top of the
        ' BETWEEN range.
        strSQL = strSQL & ",tb1.J301201 as tb1_J301201"
        strSQL = strSQL & ",tb1.J301202 as tb1_J301202"
        strSQL = strSQL & ",tb1.J301203 as tb1_J301203"
        strSQL = strSQL & ",tb1.J301204 as tb1_J301204"
        strSQL = strSQL & ",tb1.J301205 as tb1_J301205"
        strSQL = strSQL & ",tb1.J301206 as tb1_J301206"
        strSQL = strSQL & ",tb1.J301207 as tb1_J301207"
        strSQL = strSQL & ",tb1.J301208 as tb1_J301208"
        strSQL = strSQL & ",tb1.J301209 as tb1_J301209"
        strSQL = strSQL & ",tb1.J301210 as tb1_J301210"
        strSQL = strSQL & ",tb1.J301211 as tb1_J301211"
        strSQL = strSQL & ",tb1.J301212 as tb1_J301212"
        strSQL = strSQL & ",tb1.J301213 as tb1_J301213"
        strSQL = strSQL & ",tb1.J301214 as tb1_J301214"
        strSQL = strSQL & ",tb1.J301215 as tb1_J301215"
        ' Group 13 is filled from J0013, one slot per DIV value, with the same slot = DIV - 30
        ' rule as the other groups.
        strSQL = strSQL & ",tb1.J301301 as tb1_J301301"
        strSQL = strSQL & ",tb1.J301302 as tb1_J301302"
        strSQL = strSQL & ",tb1.J301303 as tb1_J301303"
        strSQL = strSQL & ",tb1.J301304 as tb1_J301304"
        strSQL = strSQL & ",tb1.J301305 as tb1_J301305"
        strSQL = strSQL & ",tb1.J301306 as tb1_J301306"
        strSQL = strSQL & ",tb1.J301307 as tb1_J301307"
        strSQL = strSQL & ",tb1.J301308 as tb1_J301308"
        strSQL = strSQL & ",tb1.J301309 as tb1_J301309"
        strSQL = strSQL & ",tb1.J301310 as tb1_J301310"
        strSQL = strSQL & ",tb1.J301311 as tb1_J301311"
        strSQL = strSQL & ",tb1.J301312 as tb1_J301312"
        strSQL = strSQL & ",tb1.J301313 as tb1_J301313"
        strSQL = strSQL & ",tb1.J301314 as tb1_J301314"
        strSQL = strSQL & ",tb1.J301315 as tb1_J301315"
        ' Group 14 is filled from J0014. For example, DIV 40 writes slot 10, J301410.
        strSQL = strSQL & ",tb1.J301401 as tb1_J301401"
        strSQL = strSQL & ",tb1.J301402 as tb1_J301402"
        strSQL = strSQL & ",tb1.J301403 as tb1_J301403"
        strSQL = strSQL & ",tb1.J301404 as tb1_J301404"
        strSQL = strSQL & ",tb1.J301405 as tb1_J301405"
        strSQL = strSQL & ",tb1.J301406 as tb1_J301406"
        strSQL = strSQL & ",tb1.J301407 as tb1_J301407"
        strSQL = strSQL & ",tb1.J301408 as tb1_J301408"
        strSQL = strSQL & ",tb1.J301409 as tb1_J301409"
        strSQL = strSQL & ",tb1.J301410 as tb1_J301410"
        strSQL = strSQL & ",tb1.J301411 as tb1_J301411"
        strSQL = strSQL & ",tb1.J301412 as tb1_J301412"
        strSQL = strSQL & ",tb1.J301413 as tb1_J301413"
        strSQL = strSQL & ",tb1.J301414 as tb1_J301414"
        strSQL = strSQL & ",tb1.J301415 as tb1_J301415"
        ' Group 15 is filled from J0015. The numbering then jumps to group 17, because no J3016
        ' columns are selected.
        strSQL = strSQL & ",tb1.J301501 as tb1_J301501"
        strSQL = strSQL & ",tb1.J301502 as tb1_J301502"
        strSQL = strSQL & ",tb1.J301503 as tb1_J301503"
        strSQL = strSQL & ",tb1.J301504 as tb1_J301504"
        strSQL = strSQL & ",tb1.J301505 as tb1_J301505"
        strSQL = strSQL & ",tb1.J301506 as tb1_J301506"
        strSQL = strSQL & ",tb1.J301507 as tb1_J301507"
        strSQL = strSQL & ",tb1.J301508 as tb1_J301508"
        strSQL = strSQL & ",tb1.J301509 as tb1_J301509"
        strSQL = strSQL & ",tb1.J301510 as tb1_J301510"
        strSQL = strSQL & ",tb1.J301511 as tb1_J301511"
        strSQL = strSQL & ",tb1.J301512 as tb1_J301512"
        strSQL = strSQL & ",tb1.J301513 as tb1_J301513"
        strSQL = strSQL & ",tb1.J301514 as tb1_J301514"
        strSQL = strSQL & ",tb1.J301515 as tb1_J301515"
        ' Group 17 is filled from J0017, so the gap at 16 is matched on the source side as well.
        strSQL = strSQL & ",tb1.J301701 as tb1_J301701"
        strSQL = strSQL & ",tb1.J301702 as tb1_J301702"
        strSQL = strSQL & ",tb1.J301703 as tb1_J301703"
        strSQL = strSQL & ",tb1.J301704 as tb1_J301704"
        strSQL = strSQL & ",tb1.J301705 as tb1_J301705"
        strSQL = strSQL & ",tb1.J301706 as tb1_J301706"
        strSQL = strSQL & ",tb1.J301707 as tb1_J301707"
        strSQL = strSQL & ",tb1.J301708 as tb1_J301708"
        strSQL = strSQL & ",tb1.J301709 as tb1_J301709"
        strSQL = strSQL & ",tb1.J301710 as tb1_J301710"
        strSQL = strSQL & ",tb1.J301711 as tb1_J301711"
        strSQL = strSQL & ",tb1.J301712 as tb1_J301712"
        strSQL = strSQL & ",tb1.J301713 as tb1_J301713"
        strSQL = strSQL & ",tb1.J301714 as tb1_J301714"
        strSQL = strSQL & ",tb1.J301715 as tb1_J301715"
        ' Group 18 is filled from J0018. For example, DIV 31 writes slot 01, J301801.
        strSQL = strSQL & ",tb1.J301801 as tb1_J301801"
        strSQL = strSQL & ",tb1.J301802 as tb1_J301802"
        strSQL = strSQL & ",tb1.J301803 as tb1_J301803"
        strSQL = strSQL & ",tb1.J301804 as tb1_J301804"
        strSQL = strSQL & ",tb1.J301805 as tb1_J301805"
        strSQL = strSQL & ",tb1.J301806 as tb1_J301806"
        strSQL = strSQL & ",tb1.J301807 as tb1_J301807"
        strSQL = strSQL & ",tb1.J301808 as tb1_J301808"
        strSQL = strSQL & ",tb1.J301809 as tb1_J301809"
        strSQL = strSQL & ",tb1.J301810 as tb1_J301810"
        strSQL = strSQL & ",tb1.J301811 as tb1_J301811"
        strSQL = strSQL & ",tb1.J301812 as tb1_J301812"
        strSQL = strSQL & ",tb1.J301813 as tb1_J301813"
        strSQL = strSQL & ",tb1.J301814 as tb1_J301814"
        strSQL = strSQL & ",tb1.J301815 as tb1_J301815"
        ' Group 19 is the last group and is filled from J0019. Its slot 15, J301915, is the last
        ' of the 135 target columns.
        strSQL = strSQL & ",tb1.J301901 as tb1_J301901"
        strSQL = strSQL & ",tb1.J301902 as tb1_J301902"
        strSQL = strSQL & ",tb1.J301903 as tb1_J301903"
        strSQL = strSQL & ",tb1.J301904 as tb1_J301904"
        strSQL = strSQL & ",tb1.J301905 as tb1_J301905"
        strSQL = strSQL & ",tb1.J301906 as tb1_J301906"
        strSQL = strSQL & ",tb1.J301907 as tb1_J301907"
        strSQL = strSQL & ",tb1.J301908 as tb1_J301908"
        strSQL = strSQL & ",tb1.J301909 as tb1_J301909"
        strSQL = strSQL & ",tb1.J301910 as tb1_J301910"
        strSQL = strSQL & ",tb1.J301911 as tb1_J301911"
        strSQL = strSQL & ",tb1.J301912 as tb1_J301912"
        strSQL = strSQL & ",tb1.J301913 as tb1_J301913"
        strSQL = strSQL & ",tb1.J301914 as tb1_J301914"
        strSQL = strSQL & ",tb1.J301915 as tb1_J301915"
        ' These tb2 columns are the source values. J0010 is copied as text and the others as
        ' numbers, each into the J30 group that ends in the same two digits.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        ' J0010 is the only source value that later goes into the UPDATE between quotes. A
        ' database null here therefore becomes empty text rather than NULL, because the ToString
        ' of DBNull is an empty string.
        strSQL = strSQL & ",tb2.J0010 as tb2_J0010"
        strSQL = strSQL & ",tb2.J0011 as tb2_J0011"
        strSQL = strSQL & ",tb2.J0012 as tb2_J0012"
        strSQL = strSQL & ",tb2.J0013 as tb2_J0013"
        strSQL = strSQL & ",tb2.J0014 as tb2_J0014"
        strSQL = strSQL & ",tb2.J0015 as tb2_J0015"
        ' The source columns skip from J0015 to J0017, so no J0016 value is read or written.
        strSQL = strSQL & ",tb2.J0017 as tb2_J0017"
        strSQL = strSQL & ",tb2.J0018 as tb2_J0018"
        strSQL = strSQL & ",tb2.J0019 as tb2_J0019"
        ' tb1 names JISYFINP3, the same table the loop's UPDATE writes to by name. The query only
        ' reads it to find which rows to change.
        strSQL = strSQL & " from JISYFINP3 as tb1"
        ' The join uses the full key NENDO, TCD and HCD. Only tb1 rows that have category rows in
        ' JISY08F121Z are touched; other rows keep whatever their slots held before. One tb1 row
        ' can match several categories, and each pass fills a different slot of that same row.
        strSQL = strSQL & " inner join JISY08F121Z as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' BETWEEN includes both ends, which matches the fifteen slots 01 to 15 in every group. A
        ' DIV outside the tests below would produce an UPDATE that only reassigns NENDO.
        strSQL = strSQL & " where tb2.DIV between 31 and 45"
        ' gﾈﾝﾄﾞ goes in quoted, with its single quotes doubled, so it is compared as text.
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in unquoted, so it must render as a number, or the condition changes
        ' or breaks. Sorting by DIV only fixes the order between categories. Rows that share the
        ' same DIV come back in no defined order.
        strSQL = strSQL & " and tb1.NENDO = '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " order by tb2.DIV;"

        ' All database work sits inside this Try, so a failure in the SELECT, in any read or in
        ' any UPDATE goes to the same Catch and gets the function name added to its message.
        Try
            ' The reader is kept in dataReader so the Finally block can dispose it.
            dataReader = db.ExecuteSql2(strSQL, -1)
            ' No matching rows is not an error: nothing is updated and the function still returns
            ' True.
            If dataReader.HasRows = True Then
                ' Rows arrive in DIV order, so for a given key slot 01 is written before slot 02.
                ' Because every row writes a different slot, this order only matters when two rows
                ' share a DIV.
                While dataReader.Read()
                    ' The statement is rebuilt from scratch for every row, so assignments from the
                    ' previous category never carry into the next one.
                    strSQL2 = "UPDATE JISYFINP3 SET "
                    ' NENDO is set to its own value. This changes nothing in the row, but it keeps
                    ' the SET list non-empty, so every later assignment can begin with a comma.
                    ' Without it the statement would read "SET ,J3010..." and fail. It also means
                    ' a row that matches no branch below still produces a valid UPDATE that leaves
                    ' the data as it was.
                    strSQL2 += " NENDO =  " & "'" + Replace(dataReader("tb1_NENDO").ToString(), "'", "''") + "'"
                    '決算情報明細3のデータ転送
                    If dataReader("tb2_DIV") = 31 Then
                        ' Each category fills one slot in every column group, where slot = DIV -
                        ' 30, written as two digits. A source column J00nn feeds J30nn followed by
                        ' the slot. For example, DIV 37 gives slot 07, so J0010 goes to J301007,
                        ' J0011 to J301107 and J0019 to J301907. Only J0010 is written as quoted
                        ' text, with its single quotes doubled. DIV holds one value per row, so
                        ' exactly one test in each group of fifteen matches.
                        strSQL2 += ",J301001 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    ' Every branch reads the DIV field again through the reader's indexer and
                    ' compares the Object value with an integer. DIV cannot be null here, because
                    ' the BETWEEN filter drops null DIV rows, so these comparisons always see a
                    ' number.
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301002 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    ' DIV 33 gives slot 03, so the J0010 text goes to J301003.
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301003 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301004 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301005 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    ' DIV 36 gives slot 06. Only the column name changes from branch to branch,
                    ' while the source field J0010 and the quoting stay the same.
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301006 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        strSQL2 += ",J301007 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301008 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301009 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    ' DIV 40 is the first value whose slot has a tens digit, slot 10. Branches
                    ' from here on write J301010 to J301015.
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301010 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301011 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301012 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301013 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301014 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If
                    ' DIV 45 is the upper end of the BETWEEN range and the last slot, 15. No
                    ' branch exists beyond it, so the SELECT and these tests must change together
                    ' if the range grows.
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301015 =  " & "'" + Replace(dataReader("tb2_J0010").ToString(), "'", "''") + "'"
                    End If

                    ' nullPos marks the end of the quoted J0010 assignment. The NULL substitution
                    ' after the last group only looks at text from this mark onward, so a J0010
                    ' text that happens to contain "=  ," is left exactly as read.
                    Dim nullPos As Integer = strSQL2.Length
                    ' From here on the amounts go in without quotes, so each value must render as
                    ' a plain number. A null amount renders as empty text, and that assignment is
                    ' given NULL before the WHERE clause is added.
                    If dataReader("tb2_DIV") = 31 Then
                        ' Worked case: DIV 31 with J0011 = 1500 appends ",J301101 =  1500". The
                        ' value is pasted as the reader's ToString text, so its format is whatever
                        ' that conversion yields.
                        strSQL2 += ",J301101 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301102 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301103 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301104 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301105 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301106 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        ' DIV 37 writes J301107. This is the same slot as J301007 in the text
                        ' group, so one row fills a single column slot across all nine groups.
                        strSQL2 += ",J301107 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301108 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301109 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301110 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301111 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301112 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301113 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301114 =  " & dataReader("tb2_J0011").ToString()
                    End If
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301115 =  " & dataReader("tb2_J0011").ToString()
                    End If

                    ' The J0012 group follows the same layout. For example, DIV 45 appends
                    ' ",J301215 =  " followed by the J0012 text.
                    If dataReader("tb2_DIV") = 31 Then
                        strSQL2 += ",J301201 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301202 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301203 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301204 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301205 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301206 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        strSQL2 += ",J301207 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301208 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301209 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301210 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301211 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301212 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301213 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301214 =  " & dataReader("tb2_J0012").ToString()
                    End If
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301215 =  " & dataReader("tb2_J0012").ToString()
                    End If

                    ' The J0013 group. Each assignment keeps the exact "=  " spacing, with two
                    ' spaces, that the NULL substitution below searches for.
                    If dataReader("tb2_DIV") = 31 Then
                        strSQL2 += ",J301301 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301302 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301303 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301304 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301305 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301306 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        strSQL2 += ",J301307 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301308 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301309 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301310 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301311 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301312 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301313 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301314 =  " & dataReader("tb2_J0013").ToString()
                    End If
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301315 =  " & dataReader("tb2_J0013").ToString()
                    End If

                    ' The J0014 group. For example, DIV 42 writes J301412 from J0014.
                    If dataReader("tb2_DIV") = 31 Then
                        strSQL2 += ",J301401 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301402 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301403 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301404 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301405 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301406 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        strSQL2 += ",J301407 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301408 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301409 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301410 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301411 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301412 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301413 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301414 =  " & dataReader("tb2_J0014").ToString()
                    End If
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301415 =  " & dataReader("tb2_J0014").ToString()
                    End If

                    ' The J0015 group, the last group before the numbering jumps to 17.
                    If dataReader("tb2_DIV") = 31 Then
                        strSQL2 += ",J301501 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301502 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301503 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301504 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301505 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301506 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        strSQL2 += ",J301507 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301508 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301509 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301510 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301511 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301512 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301513 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301514 =  " & dataReader("tb2_J0015").ToString()
                    End If
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301515 =  " & dataReader("tb2_J0015").ToString()
                    End If

                    ' The J0017 group. The source column and target group share the digits 17,
                    ' even though there is no group 16 in between.
                    If dataReader("tb2_DIV") = 31 Then
                        strSQL2 += ",J301701 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301702 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301703 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301704 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301705 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301706 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        strSQL2 += ",J301707 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301708 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301709 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301710 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301711 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301712 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301713 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301714 =  " & dataReader("tb2_J0017").ToString()
                    End If
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301715 =  " & dataReader("tb2_J0017").ToString()
                    End If

                    ' The J0018 group. For example, DIV 38 writes J301808.
                    If dataReader("tb2_DIV") = 31 Then
                        strSQL2 += ",J301801 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301802 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301803 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301804 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301805 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301806 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        strSQL2 += ",J301807 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301808 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301809 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301810 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301811 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301812 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301813 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301814 =  " & dataReader("tb2_J0018").ToString()
                    End If
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301815 =  " & dataReader("tb2_J0018").ToString()
                    End If

                    ' The J0019 group is the last one. Once it is added, the SET list holds NENDO,
                    ' one quoted text assignment and eight numeric assignments for the matched
                    ' slot.
                    If dataReader("tb2_DIV") = 31 Then
                        strSQL2 += ",J301901 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 32 Then
                        strSQL2 += ",J301902 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 33 Then
                        strSQL2 += ",J301903 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 34 Then
                        strSQL2 += ",J301904 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 35 Then
                        strSQL2 += ",J301905 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 36 Then
                        strSQL2 += ",J301906 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 37 Then
                        strSQL2 += ",J301907 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 38 Then
                        strSQL2 += ",J301908 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 39 Then
                        strSQL2 += ",J301909 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 40 Then
                        strSQL2 += ",J301910 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 41 Then
                        strSQL2 += ",J301911 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 42 Then
                        strSQL2 += ",J301912 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 43 Then
                        strSQL2 += ",J301913 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    If dataReader("tb2_DIV") = 44 Then
                        strSQL2 += ",J301914 =  " & dataReader("tb2_J0019").ToString()
                    End If
                    ' Trace of the null step that follows, for DIV 31 with J0013 null and J0014 =
                    ' 250: the tail reads ",J301301 =  ,J301401 =  250". A comma is added so the
                    ' last assignment also ends in "=  ," if empty, Replace turns the empty one
                    ' into "=  NULL," and TrimEnd removes only the added comma. Changing the
                    ' two-space spacing would stop empty values from becoming NULL.
                    If dataReader("tb2_DIV") = 45 Then
                        strSQL2 += ",J301915 =  " & dataReader("tb2_J0019").ToString()
                    End If

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    strSQL2 = strSQL2.Substring(0, nullPos) & (strSQL2.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    'WHERE句
                    strSQL2 += " where NENDO = " & "'" & Replace(dataReader("tb1_NENDO").ToString(), "'", "''") & "'" & " and TCD = " & dataReader("tb1_TCD") & " and HCD = " & dataReader("tb1_HCD") & ";"


                    ' The WHERE uses the key of the row just read, which is the same key the join
                    ' matched on. Each statement therefore writes back to the tb1 row that
                    ' produced it. TCD and HCD go in unquoted and must be numeric. When two source
                    ' rows share the same key and DIV, the later one overwrites the earlier slot,
                    ' and the query does not fix which one comes later.
                    db.ExecuteSql(strSQL2, -1)

                End While
            End If

            ' Reached only after every row has been read and its UPDATE has run.
            returnCode = True
        Catch ex As Exception
            ' The function name is put in front of the message, and the original is kept as the
            ' inner exception. Failures surface as this exception, not as a False return. Updates
            ' already run for earlier rows are not rolled back by this function.
            Throw New Exception("J07011FZS7 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure. The Nothing check covers a failure
            ' inside ExecuteSql2 before a reader was assigned.
            If dataReader IsNot Nothing Then
                ' Disposing the reader releases it whether the loop finished or an exception left
                ' the Try early.
                dataReader.Dispose()
            End If
        End Try

        ' This line always returns True, because every failure leaves through the Throw above.
        Return returnCode
    End Function

End Class
